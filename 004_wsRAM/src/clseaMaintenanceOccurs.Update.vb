Imports System.Data.SqlClient

Partial Friend NotInheritable Class clseaMaintenanceOccurs

    ''' <summary>
    ''' Update the named columns (each parameter "@" + column) of one eaMaintenanceOccurs record on a
    ''' connection of its own.
    ''' </summary>
    Friend Overloads Shared Sub Update(ByVal lngMaintenanceOccursID As Long, ByVal ParamArray aspParams() As SqlParameter)
        Using scConnection As New SqlConnection(gConnectionString)
            scConnection.Open()
            Update(scConnection, lngMaintenanceOccursID, aspParams)
        End Using
    End Sub

End Class

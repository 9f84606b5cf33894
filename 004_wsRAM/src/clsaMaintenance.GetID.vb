Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsaMaintenance

    ''' <summary>
    ''' Returns the MaintenanceID of the asset's aMaintenance row with this description (for example
    ''' "Calibration"), or Guid.Empty when the asset has none. The connection must already be open.
    ''' </summary>
    Friend Shared Function GetID(ByVal SqlConnection As SqlConnection, ByVal decAssetID As Decimal, ByVal strMaintenanceDescription As String) As Guid

        Dim guidReturnID As Guid = Guid.Empty

        Dim strSQL As String = "SELECT MaintenanceID FROM aMaintenance " &
                               "WHERE (AssetID = @AssetID) AND (MaintenanceDescription = @MaintenanceDescription)"

        Using SqlCommand As New SqlCommand(strSQL, SqlConnection)
            SqlCommand.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = decAssetID
            SqlCommand.Parameters.Add("@MaintenanceDescription", SqlDbType.NVarChar).Value = strMaintenanceDescription

            Dim reader As SqlDataReader = SqlCommand.ExecuteReader()
            While reader.Read()
                guidReturnID = reader.GetGuid(0)
            End While
            reader.Close()
        End Using

        Return guidReturnID

    End Function

End Class

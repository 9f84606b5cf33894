Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsxContacts

    ''' <summary>
    ''' The ContactID of the active contact whose code is the scanned badge, 0 when there is none
    ''' (SRM check-out).
    ''' </summary>
    Friend Shared Function GetIDSRM(ByVal strContactCode As String) As Long
        Dim objID As Object = clsGeneralMethods.ReturnIDSQL("SELECT TOP 1 [ContactID] FROM [xContacts] WHERE [ContactCode] = @ContactCode AND [ContactIsActive] = 1 ORDER BY [ContactID]", _
                                                            New SqlParameter("@ContactCode", If(strContactCode, "")))
        Return If(objID Is Nothing, 0, CLng(objID))
    End Function

End Class

''' <summary>
''' Stores a database schema version under the configuration key "Database Version 2" and runs an
''' interactive upgrade inside one SQL transaction. The upgrade form gets the shared connection and
''' transaction. Its work is committed only when the dialog returns OK. Otherwise, or on any
''' exception, it is rolled back.
''' </summary>
Public Class DatabaseUpgrade

    Public Shared Function GetDatabaseVersion(ByVal scConnection As SqlClient.SqlConnection) As System.Version


        ' A blank stored value leaves the default version 0.0, and a malformed one makes
        ' Version.Parse throw.
        Dim vVersion As New Version
        Dim strVersion As String = clsxConfigurations.GetValue(scConnection, "Database Version 2")

        If Not String.IsNullOrWhiteSpace(strVersion) Then
            vVersion = Version.Parse(strVersion)
        End If


        Return vVersion

    End Function

    Public Shared Sub SetDatabaseVersion(ByVal scConnection As SqlClient.SqlConnection, ByVal vVersion As System.Version)

        Dim drMain As DataRow

        ' The row lookup means the key is inserted the first time and updated afterwards.
        drMain = clsxConfigurations.GetDataRow(scConnection, "Database Version 2")
        If drMain Is Nothing Then
            clsxConfigurations.Insert(scConnection, "Database Version 2", vVersion.ToString, "")
        Else
            clsxConfigurations.Update(scConnection, "Database Version 2", vVersion.ToString, "")
        End If

    End Sub


    Public Shared Function UpgradeDatabase(ByVal scConnection As System.Data.SqlClient.SqlConnection, strXmlResourceName As String) As Boolean

        Using sqlTx As SqlClient.SqlTransaction = scConnection.BeginTransaction
            Try
                Using frmUpgrade As New frmDatabaseUpgrade
                    frmUpgrade.Connection = scConnection
                    frmUpgrade.Transaction = sqlTx
                    ' The comparison result goes straight into the function's return variable, so
                    ' closing or cancelling the dialog counts as failure.
                    UpgradeDatabase = frmUpgrade.ShowDialog = System.Windows.Forms.DialogResult.OK
                End Using

                If UpgradeDatabase Then
                    sqlTx.Commit()
                Else
                    sqlTx.Rollback()
                End If

            Catch ex As Exception
                ' The rollback happens before the rethrow, so a failed upgrade leaves nothing
                ' partly applied.
                sqlTx.Rollback()
                Throw
            End Try
        End Using

    End Function


End Class

' Shows a readable summary of nine stored connection strings, one for the HQ and eight numbered
' remotes, and lets the user edit each through a dialog. On load, every value is read from
' clsxConfigurations by key and turned by ExtractConnectionString into a server and database
' caption. Each button opens frmDatabaseConnectionRemote modally with a slot index, the current
' value and an HQ flag. After the dialog closes, the handler reads the same key again and
' refreshes its label, so whatever is then stored under that key is shown.
Imports Infragistics.Win.Misc
Public Class frmSetSynchConnections_V2_Client

#Region "Declaration"
    Dim m_lngSiteID As Long
#End Region

    ''' <summary>
    ''' Builds the caption from the Data Source and Initial Catalog segments only. For an empty or
    ''' null input it returns an empty string. If either segment is missing, indexing element 1 of a
    ''' one-element split throws. The empty Catch then leaves the function's default Nothing as the
    ''' result, so the label shows blank text instead of raising an error.
    ''' </summary>
    Private Function ExtractConnectionString(ByVal strConnection As String) As String
        Dim intPos As Integer
        Dim strParts() As String
        Dim strKeyDataSource As String, strKeyCatalog As String, strKeyUserID As String, strKeyPassword As String
        Dim strValueDataSource() As String
        Dim strValue As String
        Dim strValueCatalog() As String
        Dim strValueUsername() As String, strValuePassword() As String
        Try
            If String.IsNullOrEmpty(strConnection) = True Then
                ExtractConnectionString = ""
            Else
                ' Segments are matched by substring, not by exact key. When several segments
                ' contain the same phrase, the last one wins. The If/ElseIf order means a segment
                ' is only ever assigned to the first phrase it contains.
                strParts = Split(strConnection, ";")
                For intPos = 0 To strParts.Length - 1
                    If InStr(strParts(intPos), "Data Source") > 0 Then
                        strKeyDataSource = strParts(intPos)
                    ElseIf InStr(strParts(intPos), "Initial Catalog") > 0 Then
                        strKeyCatalog = strParts(intPos)
                    ElseIf InStr(strParts(intPos), "User ID") > 0 Then
                        strKeyUserID = strParts(intPos)
                    ElseIf InStr(strParts(intPos), "Password") > 0 Then
                        strKeyPassword = strParts(intPos)
                    End If
                Next
                ' Element 1 is the text between the first and second "=". A value that itself
                ' contains "=" is cut short there.
                strValueDataSource = Split(strKeyDataSource, "=")
                strValueCatalog = Split(strKeyCatalog, "=")
                strValueUsername = Split(strKeyUserID, "=")
                strValuePassword = Split(strKeyPassword, "=")
                ' For example, "Data Source=SRV1;Initial Catalog=Db1;User ID=u;Password=p" yields
                ' "SQL Server : SRV1 - Database : Db1".
                strValue = "SQL Server : " & strValueDataSource(1) & " - Database : " & strValueCatalog(1)
                ExtractConnectionString = strValue
            End If
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Fills every label once when the form opens. The same keys are reused by the button handlers
    ''' to refresh single labels later.
    ''' </summary>
    Private Sub frmSetSynchConnections_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = "Client Connection Strings Configuration"
        ' The HQ value is kept under its own key, separate from the numbered ConnectionString1 to
        ' ConnectionString8 keys.
        Me.lblHQConnectionString.Text = ExtractConnectionString(clsxConfigurations.GetValue("HQConnectionString"))

        Me.lblRemote1.Text = ExtractConnectionString(clsxConfigurations.GetValue("ConnectionString1"))
        Me.lblRemote2.Text = ExtractConnectionString(clsxConfigurations.GetValue("ConnectionString2"))
        Me.lblRemote3.Text = ExtractConnectionString(clsxConfigurations.GetValue("ConnectionString3"))
        Me.lblRemote4.Text = ExtractConnectionString(clsxConfigurations.GetValue("ConnectionString4"))
        Me.lblRemote5.Text = ExtractConnectionString(clsxConfigurations.GetValue("ConnectionString5"))
        Me.lblRemote6.Text = ExtractConnectionString(clsxConfigurations.GetValue("ConnectionString6"))
        Me.lblRemote7.Text = ExtractConnectionString(clsxConfigurations.GetValue("ConnectionString7"))
        Me.lblRemote8.Text = ExtractConnectionString(clsxConfigurations.GetValue("ConnectionString8"))
        ' The instruction label returns to this idle text after each edit as well.
        Me.lblInstruction.Text = "... "

    End Sub
    Private Sub btnSetHQConnectionString_Click(sender As Object, e As EventArgs) Handles btnSetHQConnectionString.Click

        ' The handlers set this busy text first and restore the idle text last, bracketing the
        ' modal dialog.
        lblInstruction.Text = "Please wait..."
        ' Lets the label repaint before ShowDialog blocks this handler.
        Application.DoEvents()

        Dim strNewlySetSeverLogin As String
        Dim frmDatabase As frmDatabaseConnectionRemote
        strNewlySetSeverLogin = clsxConfigurations.GetValue("HQConnectionString")
        ' Index 0 with True marks the HQ slot. The remote buttons pass their number 1 to 8 with
        ' False.
        frmDatabase = New frmDatabaseConnectionRemote(0, strNewlySetSeverLogin, True)
        frmDatabase.ShowDialog()
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here.
        frmDatabase.Dispose()

        ' Re-reads the key after the dialog has closed, so the label reflects the value stored at
        ' that moment.
        Me.lblHQConnectionString.Text = ExtractConnectionString(clsxConfigurations.GetValue("HQConnectionString"))

        lblInstruction.Text = "... "
        ' Repaints the idle text right away, before the handler returns.
        Application.DoEvents()

    End Sub

    Private Sub btnRemote1_Click(sender As Object, e As EventArgs) Handles btnRemote1.Click

        lblInstruction.Text = "Please wait..."
        Application.DoEvents()

        Dim strNewlySetSeverLogin As String
        Dim frmDatabase As frmDatabaseConnectionRemote
        Dim strKey As String
        ' Concatenation gives "ConnectionString1". The same key is used both to load the value and
        ' to refresh the label, and it must stay in step with the index passed to the dialog.
        strKey = "ConnectionString" & 1
        strNewlySetSeverLogin = clsxConfigurations.GetValue(strKey)
        ' Slot 1 is opened with the non-HQ flag and its current stored value.
        frmDatabase = New frmDatabaseConnectionRemote(1, strNewlySetSeverLogin, False)
        frmDatabase.ShowDialog()
        frmDatabase.Dispose()

        ' Only this slot's label is refreshed. The other labels keep the text they were given at
        ' load or at their own last edit.
        Me.lblRemote1.Text = ExtractConnectionString(clsxConfigurations.GetValue(strKey))

        lblInstruction.Text = "... "
        Application.DoEvents()

    End Sub
    Private Sub btnRemote2_Click(sender As Object, e As EventArgs) Handles btnRemote2.Click

        lblInstruction.Text = "Please wait..."
        Application.DoEvents()

        Dim strNewlySetSeverLogin As String
        Dim frmDatabase As frmDatabaseConnectionRemote
        Dim strKey As String
        ' Key "ConnectionString2" pairs with dialog index 2 and lblRemote2.
        strKey = "ConnectionString" & 2
        strNewlySetSeverLogin = clsxConfigurations.GetValue(strKey)
        frmDatabase = New frmDatabaseConnectionRemote(2, strNewlySetSeverLogin, False)
        frmDatabase.ShowDialog()
        frmDatabase.Dispose()

        Me.lblRemote2.Text = ExtractConnectionString(clsxConfigurations.GetValue(strKey))

        lblInstruction.Text = "... "
        Application.DoEvents()

    End Sub
    Private Sub btnRemote3_Click(sender As Object, e As EventArgs) Handles btnRemote3.Click

        lblInstruction.Text = "Please wait..."
        Application.DoEvents()

        Dim strNewlySetSeverLogin As String
        Dim frmDatabase As frmDatabaseConnectionRemote
        Dim strKey As String
        ' Key "ConnectionString3" pairs with dialog index 3 and lblRemote3.
        strKey = "ConnectionString" & 3
        strNewlySetSeverLogin = clsxConfigurations.GetValue(strKey)
        frmDatabase = New frmDatabaseConnectionRemote(3, strNewlySetSeverLogin, False)
        frmDatabase.ShowDialog()
        frmDatabase.Dispose()

        Me.lblRemote3.Text = ExtractConnectionString(clsxConfigurations.GetValue(strKey))

        lblInstruction.Text = "... "
        Application.DoEvents()

    End Sub
    Private Sub btnRemote4_Click(sender As Object, e As EventArgs) Handles btnRemote4.Click

        lblInstruction.Text = "Please wait..."
        Application.DoEvents()

        Dim strNewlySetSeverLogin As String
        Dim frmDatabase As frmDatabaseConnectionRemote
        Dim strKey As String
        ' Key "ConnectionString4" pairs with dialog index 4 and lblRemote4.
        strKey = "ConnectionString" & 4
        strNewlySetSeverLogin = clsxConfigurations.GetValue(strKey)
        frmDatabase = New frmDatabaseConnectionRemote(4, strNewlySetSeverLogin, False)
        frmDatabase.ShowDialog()
        frmDatabase.Dispose()

        Me.lblRemote4.Text = ExtractConnectionString(clsxConfigurations.GetValue(strKey))

        lblInstruction.Text = "... "
        Application.DoEvents()

    End Sub
    Private Sub btnRemote5_Click(sender As Object, e As EventArgs) Handles btnRemote5.Click

        lblInstruction.Text = "Please wait..."
        Application.DoEvents()
        Dim strNewlySetSeverLogin As String
        Dim frmDatabase As frmDatabaseConnectionRemote
        Dim strKey As String
        ' Key "ConnectionString5" pairs with dialog index 5 and lblRemote5.
        strKey = "ConnectionString" & 5
        strNewlySetSeverLogin = clsxConfigurations.GetValue(strKey)
        frmDatabase = New frmDatabaseConnectionRemote(5, strNewlySetSeverLogin, False)
        frmDatabase.ShowDialog()
        frmDatabase.Dispose()

        Me.lblRemote5.Text = ExtractConnectionString(clsxConfigurations.GetValue(strKey))

        lblInstruction.Text = "... "
        Application.DoEvents()

    End Sub
    Private Sub btnRemote6_Click(sender As Object, e As EventArgs) Handles btnRemote6.Click

        lblInstruction.Text = "Please wait..."
        Application.DoEvents()

        Dim strNewlySetSeverLogin As String
        Dim frmDatabase As frmDatabaseConnectionRemote
        Dim strKey As String
        ' Key "ConnectionString6" pairs with dialog index 6 and lblRemote6.
        strKey = "ConnectionString" & 6
        strNewlySetSeverLogin = clsxConfigurations.GetValue(strKey)
        frmDatabase = New frmDatabaseConnectionRemote(6, strNewlySetSeverLogin, False)
        frmDatabase.ShowDialog()
        frmDatabase.Dispose()

        Me.lblRemote6.Text = ExtractConnectionString(clsxConfigurations.GetValue(strKey))

        lblInstruction.Text = "... "
        Application.DoEvents()

    End Sub
    Private Sub btnRemote7_Click(sender As Object, e As EventArgs) Handles btnRemote7.Click

        lblInstruction.Text = "Please wait..."
        Application.DoEvents()

        Dim strNewlySetSeverLogin As String
        Dim frmDatabase As frmDatabaseConnectionRemote
        Dim strKey As String
        ' Key "ConnectionString7" pairs with dialog index 7 and lblRemote7.
        strKey = "ConnectionString" & 7
        strNewlySetSeverLogin = clsxConfigurations.GetValue(strKey)
        frmDatabase = New frmDatabaseConnectionRemote(7, strNewlySetSeverLogin, False)
        frmDatabase.ShowDialog()
        frmDatabase.Dispose()

        Me.lblRemote7.Text = ExtractConnectionString(clsxConfigurations.GetValue(strKey))

        lblInstruction.Text = "... "
        Application.DoEvents()

    End Sub
    Private Sub btnRemote8_Click(sender As Object, e As EventArgs) Handles btnRemote8.Click

        lblInstruction.Text = "Please wait..."
        Application.DoEvents()

        Dim strNewlySetSeverLogin As String
        Dim frmDatabase As frmDatabaseConnectionRemote
        Dim strKey As String
        ' Key "ConnectionString8" is the highest numbered slot this form handles, matching index 8
        ' and lblRemote8.
        strKey = "ConnectionString" & 8
        strNewlySetSeverLogin = clsxConfigurations.GetValue(strKey)
        frmDatabase = New frmDatabaseConnectionRemote(8, strNewlySetSeverLogin, False)
        frmDatabase.ShowDialog()
        frmDatabase.Dispose()

        ' Like the other slots, an empty or unparsable stored value leaves this label blank.
        Me.lblRemote8.Text = ExtractConnectionString(clsxConfigurations.GetValue(strKey))

        lblInstruction.Text = "... "
        Application.DoEvents()

    End Sub

End Class

''' <summary>
''' A Windows Forms screen that shows and edits seventeen stored database connection settings: one
''' headquarters entry plus eight "ConnectionString" and eight "LocalConnectionString" entries, each
''' with its own label and button. On load, each value is read through clsxConfigurations.GetValue
''' and reduced by ExtractConnectionString to a short server and database summary shown in its
''' label. Each button click follows the same order: show a wait message, open
''' frmDatabaseConnectionRemote modally for that entry's key and current value, dispose it, then
''' read the key again and refresh only that entry's label. lblInstruction is shared by every
''' handler as a busy indicator and is reset to "... " when a handler finishes.
''' </summary>
Public Class frmSetSynchConnections_V2_HQ


    Private m_lngSiteID As Long

    ''' <summary>
    ''' Builds a display summary from a semicolon-separated connection string by picking out the
    ''' "Data Source" and "Initial Catalog" segments and taking the text after each one's "=". For
    ''' example, "Data Source=SRV01;Initial Catalog=Sales;User ID=u;Password=p" yields "SQL Server :
    ''' SRV01 - Database : Sales".
    ''' </summary>
    Private Function ExtractConnectionString(ByVal strConnection As String) As String

        Dim intLoop As Integer
        Dim arySplit() As String
        Dim strData As String
        Dim strDataSourceTarget As String
        Dim strInitial As String
        Dim strUser As String
        Dim strPassword As String
        Dim strDataSourceName As String
        Dim strInitialCatalog As String
        ' Any failure while parsing is swallowed by the empty Catch. The return value is assigned
        ' only on the early exit or at the final line, so a failure makes the function return
        ' Nothing and the caller's label receives that.
        Try

            ' An unset or empty configuration value gives an empty label instead of reaching the
            ' parsing below.
            If String.IsNullOrEmpty(strConnection) Then
                ExtractConnectionString = ""
                Exit Function
            End If

            ' A trailing semicolon produces an empty last element, which matches none of the keys
            ' and is skipped.
            arySplit = Split(strConnection, ";")

            ' Each segment is matched by substring with InStr, which is case-sensitive under the
            ' default binary comparison. The ElseIf order decides which key a segment counts as
            ' when it contains more than one. If a key appears in several segments, the last one
            ' wins.
            For intLoop = 0 To arySplit.Length - 1

                If InStr(arySplit(intLoop), "Data Source") > 0 Then
                    strDataSourceTarget = arySplit(intLoop)

                ElseIf InStr(arySplit(intLoop), "Initial Catalog") > 0 Then
                    strInitial = arySplit(intLoop)

                ElseIf InStr(arySplit(intLoop), "User ID") > 0 Then
                    strUser = arySplit(intLoop)

                ElseIf InStr(arySplit(intLoop), "Password") > 0 Then
                    strPassword = arySplit(intLoop)

                End If


            Next


            Dim aryDataSourceTarget() As String
            Dim aryDataSourceInitial() As String
            Dim aryDataSourceUser() As String
            Dim aryDataSourcePassword() As String

            ' If no segment matched a key, its variable is still Nothing. Split then returns a
            ' single empty element, so the index 1 read below is out of range and the Catch path
            ' is taken.
            aryDataSourceTarget = Split(strDataSourceTarget, "=")
            aryDataSourceInitial = Split(strInitial, "=")
            aryDataSourceUser = Split(strUser, "=")
            aryDataSourcePassword = Split(strPassword, "=")

            ' Index 1 is the text between the first and second "=". A value that itself contains
            ' "=" is cut there, so "Data Source=a=b" gives "a". Leading spaces after ";" stay in
            ' the key part and do not reach the value.
            strDataSourceName = aryDataSourceTarget(1)
            strInitialCatalog = aryDataSourceInitial(1)

            ' Only the server and database are shown, so credentials in the stored string never
            ' appear in a label.
            ExtractConnectionString = "SQL Server : " & strDataSourceName & " - Database : " & strInitialCatalog

        Catch ex As Exception


        End Try

    End Function

    ''' <summary>
    ''' Fills every summary label once when the form opens. The same configuration keys are used
    ''' again by the click handlers, so label and key stay paired.
    ''' </summary>
    Private Sub frmSetSynchConnections_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Text = "Connection Strings Configuration"

        ' The headquarters entry uses its own key name. The numbered entries below are built from
        ' a prefix plus a digit from 1 to 8.
        Me.lblHQConnectionString.Text = ExtractConnectionString(clsxConfigurations.GetValue("HQConnectionString"))

        ' The eight "ConnectionString" entries; their keys match the names built in
        ' btnRemote1_Click through btnRemote8_Click.
        Me.lblRemote1.Text = ExtractConnectionString(clsxConfigurations.GetValue("ConnectionString1"))
        Me.lblRemote2.Text = ExtractConnectionString(clsxConfigurations.GetValue("ConnectionString2"))
        Me.lblRemote3.Text = ExtractConnectionString(clsxConfigurations.GetValue("ConnectionString3"))
        Me.lblRemote4.Text = ExtractConnectionString(clsxConfigurations.GetValue("ConnectionString4"))
        Me.lblRemote5.Text = ExtractConnectionString(clsxConfigurations.GetValue("ConnectionString5"))
        Me.lblRemote6.Text = ExtractConnectionString(clsxConfigurations.GetValue("ConnectionString6"))
        Me.lblRemote7.Text = ExtractConnectionString(clsxConfigurations.GetValue("ConnectionString7"))
        Me.lblRemote8.Text = ExtractConnectionString(clsxConfigurations.GetValue("ConnectionString8"))

        ' The eight "LocalConnectionString" entries; their keys match the names built in
        ' btnLocal1_Click through btnLocal8_Click.
        Me.lblLocal1.Text = ExtractConnectionString(clsxConfigurations.GetValue("LocalConnectionString1"))
        Me.lblLocal2.Text = ExtractConnectionString(clsxConfigurations.GetValue("LocalConnectionString2"))
        Me.lblLocal3.Text = ExtractConnectionString(clsxConfigurations.GetValue("LocalConnectionString3"))
        Me.lblLocal4.Text = ExtractConnectionString(clsxConfigurations.GetValue("LocalConnectionString4"))
        Me.lblLocal5.Text = ExtractConnectionString(clsxConfigurations.GetValue("LocalConnectionString5"))
        Me.lblLocal6.Text = ExtractConnectionString(clsxConfigurations.GetValue("LocalConnectionString6"))
        Me.lblLocal7.Text = ExtractConnectionString(clsxConfigurations.GetValue("LocalConnectionString7"))
        Me.lblLocal8.Text = ExtractConnectionString(clsxConfigurations.GetValue("LocalConnectionString8"))

        ' "... " is the idle text that every click handler restores after its dialog closes.
        Me.lblInstruction.Text = "... "


    End Sub

#Region "HQ Connection String Configuration"
    ''' <summary>
    ''' Opens the editor dialog for the headquarters entry, then refreshes its label from the stored
    ''' value.
    ''' </summary>
    Private Sub btnSetHQConnectionString_Click(sender As Object, e As EventArgs) Handles btnSetHQConnectionString.Click
        Dim strConnectionString As String
        Dim frmDatabase As frmDatabaseConnectionRemote
        Me.lblInstruction.Text = "Please wait..."
        ' DoEvents lets the form repaint the wait message before the modal dialog blocks this
        ' handler.
        System.Windows.Forms.Application.DoEvents()

        strConnectionString = clsxConfigurations.GetValue("HQConnectionString")
        ' This is the only call that passes True as the third argument. Every numbered entry
        ' passes False.
        frmDatabase = New frmDatabaseConnectionRemote("HQConnectionString", strConnectionString, True)

        ' ShowDialog blocks until the editor closes. A modal form is not disposed when it closes,
        ' so Dispose is called explicitly right after.
        frmDatabase.ShowDialog()
        frmDatabase.Dispose()
        frmDatabase = Nothing

        ' The value is read again, not reused from before the dialog, so the label shows whatever
        ' is stored after the dialog closes, whether or not it changed.
        Me.lblHQConnectionString.Text = ExtractConnectionString(clsxConfigurations.GetValue("HQConnectionString"))
        Me.lblInstruction.Text = "... "
        System.Windows.Forms.Application.DoEvents()


    End Sub
#End Region

#Region "Remote"

    ''' <summary>
    ''' Same sequence as the headquarters handler but for remote entry 1. The key is built from a
    ''' prefix and a number, and False is passed to the dialog.
    ''' </summary>
    Private Sub btnRemote1_Click(sender As Object, e As EventArgs) Handles btnRemote1.Click
        Dim strConnectionStringName As String
        Dim strConnectionString As String
        Dim frmDatabase As frmDatabaseConnectionRemote
        Me.lblInstruction.Text = "Please wait..."
        System.Windows.Forms.Application.DoEvents()

        ' Concatenation gives "ConnectionString1", the same key the Load handler reads for
        ' lblRemote1.
        strConnectionStringName = "ConnectionString" & 1
        strConnectionString = clsxConfigurations.GetValue(strConnectionStringName)
        frmDatabase = New frmDatabaseConnectionRemote(strConnectionStringName, strConnectionString, False)

        frmDatabase.ShowDialog()
        frmDatabase.Dispose()
        frmDatabase = Nothing

        ' Only this entry's label is refreshed. The other labels keep the text they got at load or
        ' from their own last edit.
        Me.lblRemote1.Text = ExtractConnectionString(clsxConfigurations.GetValue(strConnectionStringName))
        Me.lblInstruction.Text = "... "
        System.Windows.Forms.Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Remote entry 2: key "ConnectionString2", result shown in lblRemote2.
    ''' </summary>
    Private Sub btnRemote2_Click(sender As Object, e As EventArgs) Handles btnRemote2.Click
        Dim strConnectionStringName As String
        Dim strConnectionString As String
        Dim frmDatabase As frmDatabaseConnectionRemote
        Me.lblInstruction.Text = "Please wait..."
        System.Windows.Forms.Application.DoEvents()

        strConnectionStringName = "ConnectionString" & 2
        strConnectionString = clsxConfigurations.GetValue(strConnectionStringName)
        frmDatabase = New frmDatabaseConnectionRemote(strConnectionStringName, strConnectionString, False)

        frmDatabase.ShowDialog()
        frmDatabase.Dispose()
        frmDatabase = Nothing

        Me.lblRemote2.Text = ExtractConnectionString(clsxConfigurations.GetValue(strConnectionStringName))
        Me.lblInstruction.Text = "... "
        System.Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Remote entry 3: key "ConnectionString3", result shown in lblRemote3.
    ''' </summary>
    Private Sub btnRemote3_Click(sender As Object, e As EventArgs) Handles btnRemote3.Click
        Dim strConnectionStringName As String
        Dim strConnectionString As String
        Dim frmDatabase As frmDatabaseConnectionRemote
        Me.lblInstruction.Text = "Please wait..."
        System.Windows.Forms.Application.DoEvents()

        strConnectionStringName = "ConnectionString" & 3
        strConnectionString = clsxConfigurations.GetValue(strConnectionStringName)
        frmDatabase = New frmDatabaseConnectionRemote(strConnectionStringName, strConnectionString, False)

        frmDatabase.ShowDialog()
        frmDatabase.Dispose()
        frmDatabase = Nothing

        Me.lblRemote3.Text = ExtractConnectionString(clsxConfigurations.GetValue(strConnectionStringName))
        Me.lblInstruction.Text = "... "
        System.Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Remote entry 4: key "ConnectionString4", result shown in lblRemote4.
    ''' </summary>
    Private Sub btnRemote4_Click(sender As Object, e As EventArgs) Handles btnRemote4.Click
        Dim strConnectionStringName As String
        Dim strConnectionString As String
        Dim frmDatabase As frmDatabaseConnectionRemote
        Me.lblInstruction.Text = "Please wait..."
        System.Windows.Forms.Application.DoEvents()

        strConnectionStringName = "ConnectionString" & 4
        strConnectionString = clsxConfigurations.GetValue(strConnectionStringName)
        frmDatabase = New frmDatabaseConnectionRemote(strConnectionStringName, strConnectionString, False)

        frmDatabase.ShowDialog()
        frmDatabase.Dispose()
        frmDatabase = Nothing

        Me.lblRemote4.Text = ExtractConnectionString(clsxConfigurations.GetValue(strConnectionStringName))
        Me.lblInstruction.Text = "... "
        System.Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Remote entry 5: key "ConnectionString5", result shown in lblRemote5.
    ''' </summary>
    Private Sub btnRemote5_Click(sender As Object, e As EventArgs) Handles btnRemote5.Click
        Dim strConnectionStringName As String
        Dim strConnectionString As String
        Dim frmDatabase As frmDatabaseConnectionRemote
        Me.lblInstruction.Text = "Please wait..."
        System.Windows.Forms.Application.DoEvents()

        strConnectionStringName = "ConnectionString" & 5
        strConnectionString = clsxConfigurations.GetValue(strConnectionStringName)
        frmDatabase = New frmDatabaseConnectionRemote(strConnectionStringName, strConnectionString, False)

        frmDatabase.ShowDialog()
        frmDatabase.Dispose()
        frmDatabase = Nothing

        Me.lblRemote5.Text = ExtractConnectionString(clsxConfigurations.GetValue(strConnectionStringName))
        Me.lblInstruction.Text = "... "
        System.Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Remote entry 6: key "ConnectionString6", result shown in lblRemote6.
    ''' </summary>
    Private Sub btnRemote6_Click(sender As Object, e As EventArgs) Handles btnRemote6.Click
        Dim strConnectionStringName As String
        Dim strConnectionString As String
        Dim frmDatabase As frmDatabaseConnectionRemote
        Me.lblInstruction.Text = "Please wait..."
        System.Windows.Forms.Application.DoEvents()

        strConnectionStringName = "ConnectionString" & 6
        strConnectionString = clsxConfigurations.GetValue(strConnectionStringName)
        frmDatabase = New frmDatabaseConnectionRemote(strConnectionStringName, strConnectionString, False)

        frmDatabase.ShowDialog()
        frmDatabase.Dispose()
        frmDatabase = Nothing

        Me.lblRemote6.Text = ExtractConnectionString(clsxConfigurations.GetValue(strConnectionStringName))
        Me.lblInstruction.Text = "... "
        System.Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Remote entry 7: key "ConnectionString7", result shown in lblRemote7.
    ''' </summary>
    Private Sub btnRemote7_Click(sender As Object, e As EventArgs) Handles btnRemote7.Click
        Dim strConnectionStringName As String
        Dim strConnectionString As String
        Dim frmDatabase As frmDatabaseConnectionRemote
        Me.lblInstruction.Text = "Please wait..."
        System.Windows.Forms.Application.DoEvents()

        strConnectionStringName = "ConnectionString" & 7
        strConnectionString = clsxConfigurations.GetValue(strConnectionStringName)
        frmDatabase = New frmDatabaseConnectionRemote(strConnectionStringName, strConnectionString, False)

        frmDatabase.ShowDialog()
        frmDatabase.Dispose()
        frmDatabase = Nothing

        Me.lblRemote7.Text = ExtractConnectionString(clsxConfigurations.GetValue(strConnectionStringName))
        Me.lblInstruction.Text = "... "
        System.Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Remote entry 8: key "ConnectionString8", result shown in lblRemote8. Changing the number in
    ''' the built name without changing the label would pair a label with another entry's value.
    ''' </summary>
    Private Sub btnRemote8_Click(sender As Object, e As EventArgs) Handles btnRemote8.Click
        Dim strConnectionStringName As String
        Dim strConnectionString As String
        Dim frmDatabase As frmDatabaseConnectionRemote
        Me.lblInstruction.Text = "Please wait..."
        System.Windows.Forms.Application.DoEvents()

        strConnectionStringName = "ConnectionString" & 8
        strConnectionString = clsxConfigurations.GetValue(strConnectionStringName)
        frmDatabase = New frmDatabaseConnectionRemote(strConnectionStringName, strConnectionString, False)

        frmDatabase.ShowDialog()
        frmDatabase.Dispose()
        frmDatabase = Nothing

        Me.lblRemote8.Text = ExtractConnectionString(clsxConfigurations.GetValue(strConnectionStringName))
        Me.lblInstruction.Text = "... "
        System.Windows.Forms.Application.DoEvents()
    End Sub

#End Region

#Region "Local"

    ''' <summary>
    ''' Local entry 1 uses the same dialog class and the same False flag as the remote entries. Only
    ''' the key prefix differs.
    ''' </summary>
    Private Sub btnLocal1_Click(sender As Object, e As EventArgs) Handles btnLocal1.Click
        Dim strConnectionStringName As String
        Dim strConnectionString As String
        Dim frmDatabase As frmDatabaseConnectionRemote
        Me.lblInstruction.Text = "Please wait..."
        System.Windows.Forms.Application.DoEvents()

        ' Concatenation gives "LocalConnectionString1", matching the key the Load handler reads
        ' for lblLocal1.
        strConnectionStringName = "LocalConnectionString" & 1
        strConnectionString = clsxConfigurations.GetValue(strConnectionStringName)
        frmDatabase = New frmDatabaseConnectionRemote(strConnectionStringName, strConnectionString, False)

        frmDatabase.ShowDialog()
        frmDatabase.Dispose()
        frmDatabase = Nothing

        ' The value is re-read after the dialog so the label reflects the stored value for this
        ' key.
        Me.lblLocal1.Text = ExtractConnectionString(clsxConfigurations.GetValue(strConnectionStringName))
        Me.lblInstruction.Text = "... "
        System.Windows.Forms.Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Local entry 2: key "LocalConnectionString2", result shown in lblLocal2.
    ''' </summary>
    Private Sub btnLocal2_Click(sender As Object, e As EventArgs) Handles btnLocal2.Click
        Dim strConnectionStringName As String
        Dim strConnectionString As String
        Dim frmDatabase As frmDatabaseConnectionRemote
        Me.lblInstruction.Text = "Please wait..."
        System.Windows.Forms.Application.DoEvents()

        strConnectionStringName = "LocalConnectionString" & 2
        strConnectionString = clsxConfigurations.GetValue(strConnectionStringName)
        frmDatabase = New frmDatabaseConnectionRemote(strConnectionStringName, strConnectionString, False)

        frmDatabase.ShowDialog()
        frmDatabase.Dispose()
        frmDatabase = Nothing

        Me.lblLocal2.Text = ExtractConnectionString(clsxConfigurations.GetValue(strConnectionStringName))
        Me.lblInstruction.Text = "... "
        System.Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Local entry 3: key "LocalConnectionString3", result shown in lblLocal3.
    ''' </summary>
    Private Sub btnLocal3_Click(sender As Object, e As EventArgs) Handles btnLocal3.Click
        Dim strConnectionStringName As String
        Dim strConnectionString As String
        Dim frmDatabase As frmDatabaseConnectionRemote
        Me.lblInstruction.Text = "Please wait..."
        System.Windows.Forms.Application.DoEvents()

        strConnectionStringName = "LocalConnectionString" & 3
        strConnectionString = clsxConfigurations.GetValue(strConnectionStringName)
        frmDatabase = New frmDatabaseConnectionRemote(strConnectionStringName, strConnectionString, False)

        frmDatabase.ShowDialog()
        frmDatabase.Dispose()
        frmDatabase = Nothing

        Me.lblLocal3.Text = ExtractConnectionString(clsxConfigurations.GetValue(strConnectionStringName))
        Me.lblInstruction.Text = "... "
        System.Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Local entry 4: key "LocalConnectionString4", result shown in lblLocal4.
    ''' </summary>
    Private Sub btnLocal4_Click(sender As Object, e As EventArgs) Handles btnLocal4.Click
        Dim strConnectionStringName As String
        Dim strConnectionString As String
        Dim frmDatabase As frmDatabaseConnectionRemote
        Me.lblInstruction.Text = "Please wait..."
        System.Windows.Forms.Application.DoEvents()

        strConnectionStringName = "LocalConnectionString" & 4
        strConnectionString = clsxConfigurations.GetValue(strConnectionStringName)
        frmDatabase = New frmDatabaseConnectionRemote(strConnectionStringName, strConnectionString, False)

        frmDatabase.ShowDialog()
        frmDatabase.Dispose()
        frmDatabase = Nothing

        Me.lblLocal4.Text = ExtractConnectionString(clsxConfigurations.GetValue(strConnectionStringName))
        Me.lblInstruction.Text = "... "
        System.Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Local entry 5: key "LocalConnectionString5", result shown in lblLocal5.
    ''' </summary>
    Private Sub btnLocal5_Click(sender As Object, e As EventArgs) Handles btnLocal5.Click
        Dim strConnectionStringName As String
        Dim strConnectionString As String
        Dim frmDatabase As frmDatabaseConnectionRemote
        Me.lblInstruction.Text = "Please wait..."
        System.Windows.Forms.Application.DoEvents()

        strConnectionStringName = "LocalConnectionString" & 5
        strConnectionString = clsxConfigurations.GetValue(strConnectionStringName)
        frmDatabase = New frmDatabaseConnectionRemote(strConnectionStringName, strConnectionString, False)

        frmDatabase.ShowDialog()
        frmDatabase.Dispose()
        frmDatabase = Nothing

        Me.lblLocal5.Text = ExtractConnectionString(clsxConfigurations.GetValue(strConnectionStringName))
        Me.lblInstruction.Text = "... "
        System.Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Local entry 6: key "LocalConnectionString6", result shown in lblLocal6.
    ''' </summary>
    Private Sub btnLocal6_Click(sender As Object, e As EventArgs) Handles btnLocal6.Click
        Dim strConnectionStringName As String
        Dim strConnectionString As String
        Dim frmDatabase As frmDatabaseConnectionRemote
        Me.lblInstruction.Text = "Please wait..."
        System.Windows.Forms.Application.DoEvents()

        strConnectionStringName = "LocalConnectionString" & 6
        strConnectionString = clsxConfigurations.GetValue(strConnectionStringName)
        frmDatabase = New frmDatabaseConnectionRemote(strConnectionStringName, strConnectionString, False)

        frmDatabase.ShowDialog()
        frmDatabase.Dispose()
        frmDatabase = Nothing

        Me.lblLocal6.Text = ExtractConnectionString(clsxConfigurations.GetValue(strConnectionStringName))
        Me.lblInstruction.Text = "... "
        System.Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Local entry 7: key "LocalConnectionString7", result shown in lblLocal7.
    ''' </summary>
    Private Sub btnLocal7_Click(sender As Object, e As EventArgs) Handles btnLocal7.Click
        Dim strConnectionStringName As String
        Dim strConnectionString As String
        Dim frmDatabase As frmDatabaseConnectionRemote
        Me.lblInstruction.Text = "Please wait..."
        System.Windows.Forms.Application.DoEvents()

        strConnectionStringName = "LocalConnectionString" & 7
        strConnectionString = clsxConfigurations.GetValue(strConnectionStringName)
        frmDatabase = New frmDatabaseConnectionRemote(strConnectionStringName, strConnectionString, False)

        frmDatabase.ShowDialog()
        frmDatabase.Dispose()
        frmDatabase = Nothing

        Me.lblLocal7.Text = ExtractConnectionString(clsxConfigurations.GetValue(strConnectionStringName))
        Me.lblInstruction.Text = "... "
        System.Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Local entry 8: key "LocalConnectionString8", result shown in lblLocal8.
    ''' </summary>
    Private Sub btnLocal8_Click(sender As Object, e As EventArgs) Handles btnLocal8.Click
        Dim strConnectionStringName As String
        Dim strConnectionString As String
        Dim frmDatabase As frmDatabaseConnectionRemote
        Me.lblInstruction.Text = "Please wait..."
        System.Windows.Forms.Application.DoEvents()

        strConnectionStringName = "LocalConnectionString" & 8
        strConnectionString = clsxConfigurations.GetValue(strConnectionStringName)
        frmDatabase = New frmDatabaseConnectionRemote(strConnectionStringName, strConnectionString, False)

        frmDatabase.ShowDialog()
        frmDatabase.Dispose()
        frmDatabase = Nothing

        Me.lblLocal8.Text = ExtractConnectionString(clsxConfigurations.GetValue(strConnectionStringName))
        Me.lblInstruction.Text = "... "
        ' The final DoEvents repaints the restored idle text and the refreshed label before the
        ' handler returns.
        System.Windows.Forms.Application.DoEvents()
    End Sub

#End Region

End Class

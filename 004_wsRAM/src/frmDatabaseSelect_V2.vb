' Lists the site database records in a grid and edits them through a row edit template. Load calls
' Populate_dg, which binds the records sorted by site name, and the grid's layout event then hides
' the ID and sets the captions. While the template is open, the browse and connection buttons
' write their results into the cells of the grid's active row and refresh the matching proxies.
' The connection dialogs hand their result back through the shared g_strKeyboardData, which is
' read after the modal dialog closes. OK validates the fields and saves through clsxDatabase, then
' commits the template; Cancel discards it.
Imports ZenlaRixBusinessFramework

Public Class frmDatabaseSelect_V2
    ''' <summary>
    ''' Splits the string on ";" and keeps the last segment holding each key, then returns the text
    ''' after the first "=" of the server or database segment. For example, "Data
    ''' Source=SRV1;Initial Catalog=Db1" with blnserver True gives "SRV1". Any exception is
    ''' swallowed, and strData then returns Nothing.
    ''' </summary>
    Private Function ExtractConnectionString(ByVal strConnection As String, ByVal blnserver As Boolean) As String
        Dim i As Integer
        Dim strData, strServer, strDatabase, strUserID, strPassword As String
        Dim strSplit, strServerSplit, strDatabaseSplit, strUserIDSplit, strPasswordSplit As String()

        Try
            ' An empty or null input returns "" before any splitting.
            If String.IsNullOrEmpty(strConnection) Then Return ""
            strSplit = Split(strConnection, ";")
            For i = 0 To strSplit.Length - 1
                If InStr(strSplit(i), "Data Source") > 0 Then
                    strServer = strSplit(i)
                ElseIf InStr(strSplit(i), "Initial Catalog") > 0 Then
                    strDatabase = strSplit(i)
                ElseIf InStr(strSplit(i), "User ID") > 0 Then
                    strUserID = strSplit(i)
                ElseIf InStr(strSplit(i), "Password") > 0 Then
                    strPassword = strSplit(i)
                End If
            Next
            strServerSplit = Split(strServer, "=")
            strDatabaseSplit = Split(strDatabase, "=")
            strUserIDSplit = Split(strUserID, "=")
            strPasswordSplit = Split(strPassword, "=")
            If blnserver Then
                ' Only element 1 is returned, so a value that itself contains "=" is cut at that
                ' sign.
                strData = strServerSplit(1)
            Else
                strData = strDatabaseSplit(1)
            End If
        Catch ex As Exception
        End Try
        Return strData
    End Function
    Private Sub Populate_dg()

        ' The rows come back sorted by DatabaseSiteName, which sets the grid's initial order.
        Dim dsT As DataSet = clsxDatabase.GetDataSetSort("DatabaseSiteName")
        dg.DataSource = dsT
        dg.DataBind()
        ' No row is active after binding, so the template opens only when the user picks or adds a
        ' row.
        dg.ActiveRow = Nothing
        ' The template is attached to the only band and placed at the top left, at 0, 0.
        dg.DisplayLayout.Bands(0).RowEditTemplate = dgEdit
        dg.DisplayLayout.Bands(0).RowEditTemplate.Left = 0
        dg.DisplayLayout.Bands(0).RowEditTemplate.Top = 0
    End Sub

    Private Sub dg_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dg.InitializeLayout
        dg.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched
        dg.DisplayLayout.AddNewBox.Prompt = ""
        dg.DisplayLayout.AddNewBox.ButtonStyle = Infragistics.Win.UIElementButtonStyle.ButtonSoft
        dg.DisplayLayout.AddNewBox.Style = Infragistics.Win.UltraWinGrid.AddNewBoxStyle.Compact
        dg.DisplayLayout.Bands(0).AddButtonCaption = "New Remote Site"
        dg.DisplayLayout.Bands(0).AddButtonToolTipText = "Click to add new remote site."

        ' DatabaseID stays in the data but is hidden, because the save step reads it through its
        ' proxy to choose between insert and update.
        dg.DisplayLayout.Bands(0).Columns("DatabaseID").Hidden = True
        dg.DisplayLayout.Bands(0).Columns("DatabaseSiteName").PerformAutoResize()
        dg.DisplayLayout.Bands(0).Columns("DatabaseSiteName").Header.Caption = "Site Name"
        dg.DisplayLayout.Bands(0).Columns("DatabaseLocalConnectionString").PerformAutoResize()
        dg.DisplayLayout.Bands(0).Columns("DatabaseLocalConnectionString").Header.Caption = "Local Connection String"
        dg.DisplayLayout.Bands(0).Columns("DatabaseRemoteConnectionString").PerformAutoResize()
        dg.DisplayLayout.Bands(0).Columns("DatabaseRemoteConnectionString").Header.Caption = "Remote Connection String"
        dg.DisplayLayout.Bands(0).Columns("DatabaseName").PerformAutoResize()
        dg.DisplayLayout.Bands(0).Columns("DatabaseName").Header.Caption = "DB Backup Name"
        dg.DisplayLayout.Bands(0).Columns("DatabaseSharedFolder").PerformAutoResize()
        dg.DisplayLayout.Bands(0).Columns("DatabaseSharedFolder").Header.Caption = "Shared Folder"
    End Sub


    Private Sub btnTemplateCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTemplateCancel.Click
        ' False closes the template without saving its edits to the row.
        dgEdit.Close(False)
    End Sub

    Private Sub btnTemplateOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTemplateOk.Click

        Try
            ' gID starts as the empty Guid and is replaced by the insert result or by the parsed
            ' ID.
            Dim gID = New Guid

            Dim DatabaseSiteName As String = ugcpDatabaseSiteName.Text
            Dim DatabaseName As String = ugcpDatabaseName.Text
            Dim DatabaseLocalConnectionString As String = ugcpDatabaseLocalConnectionString.Text
            Dim DatabaseRemoteConnectionString As String = ugcpDatabaseRemoteConnectionString.Text
            Dim DatabaseSharedFolder As String = ugcpDatabaseSharedFolder.Text


            ' The four checks run in order, and the first empty field shows its message and leaves
            ' the template open. DatabaseName is not checked.
            If String.IsNullOrEmpty(DatabaseSiteName) Then
                MessageBox.Show("Site name is empty, it is a required field...", "Required Field", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                Exit Sub
            End If

            If String.IsNullOrEmpty(DatabaseLocalConnectionString) Then
                MessageBox.Show("Local connection string is empty, it is a required field...", "Required Field", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                Exit Sub
            End If

            If String.IsNullOrEmpty(DatabaseRemoteConnectionString) Then
                MessageBox.Show("Remote connection string is empty, it is a required field...", "Required Field", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                Exit Sub
            End If

            If String.IsNullOrEmpty(DatabaseSharedFolder) Then
                MessageBox.Show("Shared folder is empty, it is a required field...", "Required Field", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                Exit Sub
            End If

            ' An empty hidden ID marks a row added through the template. The insert gives the
            ' new Guid, which is written into the row and its proxy.
            If String.IsNullOrEmpty(ugcpDatabaseID.Text) Then
                'IMPORTANT: This record is not update dirty record
                gID = clsxDatabase.Insert(DatabaseSiteName, DatabaseName, DatabaseLocalConnectionString, DatabaseRemoteConnectionString, DatabaseSharedFolder)
                ' The returned Guid is written into the hidden cell, so a second OK on the same
                ' row runs Update rather than a second Insert.
                dg.ActiveRow.Cells("DatabaseID").Value = gID
                ugcpDatabaseID.Update()

            Else
                ' A hidden ID that is not a valid Guid throws here, and the catch below shows the
                ' message.
                gID = New Guid(ugcpDatabaseID.Text)
                ' Any casing of "head quarter" is saved as "Head Quarter".
                If LCase(DatabaseSiteName) = "head quarter" Then
                    clsxDatabase.Update(gID, "Head Quarter", DatabaseName, DatabaseLocalConnectionString, DatabaseRemoteConnectionString, DatabaseSharedFolder)
                Else
                    clsxDatabase.Update(gID, DatabaseSiteName, DatabaseName, DatabaseLocalConnectionString, DatabaseRemoteConnectionString, DatabaseSharedFolder)
                End If

            End If


            ' True commits the template values to the row, and this happens only after the save
            ' succeeded.
            dgEdit.Close(True)

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try

    End Sub
    Private Sub btnBrowseFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseFolder.Click

        Dim Fbd As New FolderBrowserDialog()
        Dim result As DialogResult


        Fbd.Description = "Shared folder to save file backup file to..."

        result = Fbd.ShowDialog()

        ' Nothing is written when no folder was chosen.
        If Not String.IsNullOrEmpty(Fbd.SelectedPath) Then
            Dim g_strMyCompanyFolder As String
            g_strMyCompanyFolder = Fbd.SelectedPath
            ' Each doubled backslash becomes a single one, e.g. C:\\Backup becomes C:\Backup,
            ' except the leading one of a network share path.
            If g_strMyCompanyFolder.StartsWith("\\") Then
                ' For example, \\srv\\bak keeps its first backslash, and the rest becomes
                ' \srv\bak, which gives \\srv\bak.
                g_strMyCompanyFolder = "\" & Replace(Mid(g_strMyCompanyFolder, 2), "\\", "\")
            Else
                g_strMyCompanyFolder = Replace(g_strMyCompanyFolder, "\\", "\")
            End If
            ' The path goes into the active row's cell, and the proxy is then refreshed from it.
            dg.ActiveRow.Cells("DatabaseSharedFolder").Value = g_strMyCompanyFolder
            ugcpDatabaseSharedFolder.Update()
        End If
    End Sub

    Private Sub btnLocalConnection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLocalConnection.Click
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        ' The dialog is seeded with the current local string. Its result is read from
        ' g_strKeyboardData only after ShowDialog returns.
        Dim frmconnect As New frmDatabaseConnectionRemote(ugcpDatabaseLocalConnectionString.Text, True)
        frmconnect.ShowDialog()
        frmconnect.Dispose()
        Dim strDB As String
        ' strDB is passed along with the returned string, and its value is then stored as the
        ' backup name in DatabaseName.
        clsGeneralMethods.ExtractConnectionString(g_strKeyboardData, strDB)
        dg.ActiveRow.Cells("DatabaseName").Value = strDB
        ugcpDatabaseName.Update()
        ' The connection string cell is set after the name, and each proxy is refreshed after its
        ' own cell.
        dg.ActiveRow.Cells("DatabaseLocalConnectionString").Value = g_strKeyboardData
        ugcpDatabaseLocalConnectionString.Update()
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    Private Sub btnRemoteConnection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoteConnection.Click
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        ' This works the same way as the local button, but the remote result fills only the remote
        ' connection cell, and DatabaseName is left unchanged.
        Dim frmconnect As New frmDatabaseConnectionRemote(ugcpDatabaseRemoteConnectionString.Text, True)
        frmconnect.ShowDialog()
        frmconnect.Dispose()
        dg.ActiveRow.Cells("DatabaseRemoteConnectionString").Value = g_strKeyboardData
        ugcpDatabaseRemoteConnectionString.Update()
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub


    Private Sub frmDatabaseSelect_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The grid is filled once when the form loads.
        Populate_dg()
    End Sub

    ''' <summary>
    ''' This handler is bound to btnClose and simply closes the form.
    ''' </summary>
    Private Sub btnSelect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class

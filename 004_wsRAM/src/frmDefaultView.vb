''' <summary>
''' Lists the default records in a grid sorted by DefaultKey, and lets the user add, edit or delete
''' them. The editor dialog gets the chosen row's key through the shared gDefaultID, where 0 means a
''' new record. The grid is reloaded after each dialog or delete so that changes show. Load copies
''' the parent form's maximized state, so the parent must be passed through the constructor that
''' takes a form.
''' </summary>
Public Class frmDefaultView
    Dim FormParent As Form = Nothing
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub
    Public Sub New(frm As Form)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        FormParent = frm

    End Sub
    ''' <summary>
    ''' Rebuilds the whole grid from a fresh sorted DataSet; errors are shown in a message box
    ''' rather than raised.
    ''' </summary>
    Private Sub PopulateDG()
        Try
            Dim dsDefaults As DataSet = clsxDefaults.GetDataSetSort("DefaultKey")
            dg.DataSource = dsDefaults
            dg.DataBind()
        Catch ex As Exception
            MessageBox.Show("Error Populate DG" + ex.Message)
        End Try
    End Sub
    Private Sub dg_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dg.InitializeLayout
        dg.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.FixedSingle
        ' The hidden first column holds the record key, which the edit and delete handlers read
        ' through Cells(0).
        dg.DisplayLayout.Bands(0).Columns(0).Hidden = True 'Key
    End Sub
    Private Sub frmDefaultView_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        If FormParent.WindowState = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Maximized
        Else
            Me.WindowState = FormWindowState.Normal
        End If

        PopulateDG()

    End Sub

    Private Sub dg_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles dg.MouseDoubleClick
        If dg.ActiveRow Is Nothing Then Exit Sub
        Dim filename As Object
        filename = dg.ActiveRow.Cells(0).Value
        Try
            ' A key that cannot convert to Long falls back to 0, so the editor opens as if adding.
            gDefaultID = CType(filename, Long)
        Catch ex As Exception
            gDefaultID = 0
        End Try

        Dim vt As New frmDefaultEdit
        vt.ShowDialog()
        vt.Dispose()
        PopulateDG()
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(sender As Object, e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try


            ' Actions are chosen by the item's caption text, so renaming an item loses its action.
            Select Case e.Item.Text
                Case "Add"
                    gDefaultID = 0
                    Dim frm As New frmDefaultEdit
                    frm.ShowDialog()
                    frm.Dispose()
                Case "Edit"
                    Dim filename As Object
                    ' ActiveRow is not checked here; with no row selected, the outer Catch reports
                    ' the error.
                    filename = dg.ActiveRow.Cells(0).Value
                    Try
                        gDefaultID = CType(filename, Long)
                    Catch ex As Exception
                        gDefaultID = 0
                    End Try
                    Dim vt As New frmDefaultEdit
                    vt.ShowDialog()
                    vt.Dispose()
                Case "Delete"
                    If MsgBox("Are you sure you want to delete Defaults?", vbOKCancel, "Deleting Defaults") = MsgBoxResult.Ok Then
                        Dim filename As Object
                        filename = dg.ActiveRow.Cells(0).Value
                        clsxDefaults.Delete(CLng(filename))
                    End If
            End Select
            ' Runs after every case, including a cancelled delete or an unmatched item.
            PopulateDG()
        Catch ex As Exception
            MessageBox.Show("Error Action Bar " + ex.Message)
        End Try
    End Sub
End Class

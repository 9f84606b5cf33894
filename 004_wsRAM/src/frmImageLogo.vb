' Shows the defaults records in a grid and routes Add, Edit and Delete actions to an edit dialog
' or a delete call. PopulateDG fills the grid on load and again after each dialog or delete, so
' the grid reflects any changes. The selected record's ID reaches frmDefaultEdit only through the
' shared gDefaultID, where 0 is used both for a new record and for an ID that cannot be read.
Imports Infragistics.Win.UltraWinGrid

Public Class frmImageLogo

    Private FormParent As Form = Nothing

    Public Sub New(ByVal frm As Form)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        FormParent = frm
    End Sub


    Private Sub PopulateDG()
        Try
            Dim ds As DataSet = clsxDefaults.GetDataSetSort("DefaultKey")
            dg.DataSource = ds
            dg.DataBind()
        Catch ex As Exception
            MessageBox.Show("Error Populate DG" & ex.Message)
        End Try
    End Sub

    Private Sub dg_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dg.InitializeLayout
        With dg.DisplayLayout
            .BorderStyle = 11
            ' The first column holds the record ID that the double-click, Edit and Delete handlers
            ' read as Cells(0), so it is hidden but must stay at index 0.
            .Bands(0).Columns(0).Hidden = True

        End With
    End Sub

    Private Sub frmDefaultView_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The form copies the parent form's maximized state and otherwise opens in the normal
        ' state.
        If FormParent.WindowState = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Maximized
        Else
            Me.WindowState = FormWindowState.Normal
        End If
        Call PopulateDG()
    End Sub

    Private Sub dg_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dg.MouseDoubleClick
        Dim ID As Object
        ' Double-clicking with no row selected opens nothing.
        If dg.ActiveRow Is Nothing Then Exit Sub
        ID = dg.ActiveRow.Cells(0).Value
        Try
            ' An ID that cannot convert to Long falls back to 0, the same value Add uses.
            gDefaultID = CLng(ID)
        Catch Ex As Exception
            gDefaultID = 0
        End Try
        Dim frm As New frmDefaultEdit
        frm.ShowDialog()
        frm.Dispose()
        Call PopulateDG()
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            Dim Result As Object
            Dim ID As Object

            ' Items are matched by their displayed text, so renaming an item in the bar stops its
            ' case from running.
            Select Case e.Item.Text
                Case "Add"
                    gDefaultID = 0
                    Dim frm As New frmDefaultEdit
                    frm.ShowDialog()
                    frm.Dispose()
                Case "Edit"
                    ' With no active row, the exception is caught by the outer handler, shown as a
                    ' message, and the grid refresh is skipped.
                    ID = dg.ActiveRow.Cells(0).Value
                    Try
                        gDefaultID = CLng(ID)
                    Catch Ex As Exception
                        gDefaultID = 0
                    End Try
                    Dim frm As New frmDefaultEdit
                    frm.ShowDialog()
                    frm.Dispose()
                Case "Delete"
                    Result = MsgBox("Are you sure you want to delete Defaults?", MsgBoxStyle.OkCancel, "Deleting Defaults")
                    If Result = MsgBoxResult.Ok Then
                        ID = dg.ActiveRow.Cells(0).Value
                        clsxDefaults.Delete(CLng(ID))
                    End If
            End Select
            ' Runs for every item, including a cancelled delete.
            Call PopulateDG()
        Catch ex As Exception
            MessageBox.Show("Error Action Bar " & ex.Message)
        End Try
    End Sub


End Class

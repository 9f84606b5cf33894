''' <summary>
''' Lists departments in an Infragistics grid filtered by a partial name match, and opens
''' frmDepartmentEdit to add or change one, handing over the chosen ID through the shared
''' gDepartmentID value. After each dialog, delete or search, PopulateDG reloads the grid using the
''' text in txtDepartmentCode. The load handler reads FormParent, which only the constructor taking
''' a form sets, to copy its maximized state.
''' </summary>
Public Class frmDepartmentView
    Private FormParent As Form = Nothing

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Public Sub New(ByVal frm As Form)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        FormParent = frm

    End Sub

    Private Sub PopulateDG(ByVal strDepartmentName As String)

        Try
            ' Wrapping the text in % wildcards lets a LIKE match find it anywhere in the name; an
            ' empty string gives "%%", which matches every department, as the load handler uses.
            Dim ds As DataSet = clsxDepartment.GetDataSetLikeSort("DepartmentName", New SqlClient.SqlParameter() {New SqlClient.SqlParameter("@DepartmentName", "%" + strDepartmentName + "%")})
            dg.DataSource = ds
            dg.DataBind()
        Catch ex As Exception
            MessageBox.Show("Error Populate DG " + ex.Message)
        End Try
    End Sub

    Private Sub dg_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dg.InitializeLayout
        e.Layout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched
        ' Hiding the column keeps its value in each row, so it can still be read from the active
        ' row.
        e.Layout.Bands(0).Columns("DepartmentID").Hidden = True
        e.Layout.Bands(0).Columns("DepartmentCode").Hidden = True
        e.Layout.Bands(0).Columns("DepartmentName").Header.Caption = "Department"
        e.Layout.Bands(0).Columns("DepartmentName").PerformAutoResize()
    End Sub

    Private Sub dg_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dg.MouseDoubleClick

        Dim obj As Object

        If dg.ActiveRow Is Nothing Then
            Exit Sub
        End If

        obj = dg.ActiveRow.Cells(0).Value
        ' If the assignment throws, the ID falls back to 0, the same value the Add action sets.
        Try
            gDepartmentID = obj
        Catch ex As Exception
            gDepartmentID = 0
        End Try

        Dim frmEdit As New frmDepartmentEdit
        frmEdit.ShowDialog()
        frmEdit.Dispose()
        ' Reloading with the current search text keeps the user's filter after the dialog closes.
        PopulateDG(txtDepartmentCode.Text)

    End Sub

    Private Sub frmDepartmentView_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Me.FormParent.WindowState = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Maximized
        Else
            Me.WindowState = FormWindowState.Normal
        End If
        PopulateDG("")
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        PopulateDG(txtDepartmentCode.Text)
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            Dim obj As Object

            ' Branches are chosen by the item's displayed text, so renaming an explorer bar item
            ' changes which case runs.
            Dim key = e.Item.Text
            Select Case key
                Case "Add"
                    gDepartmentID = 0
                    Dim frmNew As New frmDepartmentEdit
                    frmNew.ShowDialog()
                    frmNew.Dispose()
                Case "Edit"
                    ' The active row is read without a check here; if there is none, the outer
                    ' Catch shows the error and the refresh below is skipped.
                    obj = dg.ActiveRow.Cells(0).Value
                    Try
                        gDepartmentID = obj
                    Catch ex As Exception
                        gDepartmentID = 0
                    End Try

                    Dim frmEdit As New frmDepartmentEdit
                    frmEdit.ShowDialog()
                    frmEdit.Dispose()
                Case "Delete"
                    If MsgBox("Are you sure you want to delete Department?", MsgBoxStyle.OkCancel, "Deleting Department") = MsgBoxResult.Ok Then
                        obj = dg.ActiveRow.Cells(0).Value
                        Try
                            ' A failed delete is reported here, and the grid is still reloaded
                            ' afterwards.
                            clsxDepartment.Delete(obj)
                        Catch ex As Exception
                            MessageBox.Show("Error Delete Department " + ex.Message)
                        End Try
                    End If
            End Select

            PopulateDG(txtDepartmentCode.Text)

        Catch ex As Exception
            MessageBox.Show("Error Action Bar " + ex.Message)
        End Try
    End Sub
End Class

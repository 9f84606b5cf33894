' Shows company types in a grid, filtered by the text in txtType, and lets the user add, edit or
' hide them. Edits and adds go through the shared gCompanyTypeID, which is set from the hidden
' first grid column (or to 0 for Add) just before frmCompanyTypeEdit is shown modally. Delete
' calls clsxCompanyTypes.Update to set @CompanyTypeShow to False instead of removing the row.
' Action bar items reload the grid afterwards.
Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinExplorerBar

Public Class frmCompanyTypeView
    ''' <summary>
    ''' Stays Nothing when the parameterless constructor is used, so Load then opens this form in
    ''' Normal state.
    ''' </summary>
    Dim FormParent As System.Windows.Forms.Form = Nothing
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Sub New(ByVal frm As System.Windows.Forms.Form)

        ' This call is required by the designer.
        InitializeComponent()

        FormParent = frm

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub PopulateDG(strType As String, boolShow As Boolean)
        Dim ds As DataSet
        ' Every call in this form passes True for boolShow.
        ds = clsxCompanyTypes.GetDataSet(strType, boolShow)
        dg.DataSource = ds
        dg.DataBind()
    End Sub

    Private Sub dg_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dg.InitializeLayout

        dg.DisplayLayout.BorderStyle = CType(11, Infragistics.Win.UIElementBorderStyle)

        ' Column 0 holds the ID read by double-click, Edit and Delete, so it is hidden but must
        ' stay first.
        dg.DisplayLayout.Bands(0).Columns(0).Hidden = True

    End Sub
    Private Sub frmCompanyTypeView_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The window state follows the form passed to New(frm), if any.
        If FormParent IsNot Nothing AndAlso FormParent.WindowState = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Maximized
        Else
            Me.WindowState = FormWindowState.Normal
        End If

        ' An empty filter string loads the unfiltered list on open.
        PopulateDG("", True)
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        PopulateDG(txtType.Text, True)
    End Sub

    Private Sub dg_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles dg.MouseDoubleClick
        If dg.ActiveRow Is Nothing Then Exit Sub
        Dim strVal As Object
        strVal = dg.ActiveRow.Cells(0).Value
        Try
            ' A DBNull or non-numeric cell makes CLng throw, so the ID falls back to 0, the same
            ' value Add uses.
            gCompanyTypeID = CLng(strVal)
        Catch ex As Exception
            gCompanyTypeID = 0
        End Try

        Dim f As New frmCompanyTypeEdit
        ' Unlike the action bar, this path does not reload the grid after the dialog closes.
        f.ShowDialog()
        f.Dispose()
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(sender As Object, e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            Dim strVal As Object

            Select Case e.Item.Text

                Case Is = "Add"
                    gCompanyTypeID = 0
                    Dim f As New frmCompanyTypeEdit
                    f.ShowDialog()
                    f.Dispose()

                Case Is = "Edit"
                    strVal = dg.ActiveRow.Cells(0).Value
                    Try
                        gCompanyTypeID = CLng(strVal)
                    Catch ex As Exception
                        gCompanyTypeID = 0
                    End Try

                    Dim f As New frmCompanyTypeEdit
                    f.ShowDialog()
                    f.Dispose()
                Case Is = "Delete"

                    If dg.ActiveRow Is Nothing Then
                        MsgBox("Need to select record to delete.", MsgBoxStyle.OkOnly, "No Record Selected")
                    ElseIf MsgBox("Are you sure you want to delete Company Type?", MsgBoxStyle.OkCancel, "Deleting Company Type") = MsgBoxResult.Ok Then
                        strVal = dg.ActiveRow.Cells(0).Value
                        clsxCompanyTypes.Update(CLng(strVal), New SqlParameter() {New SqlParameter("@CompanyTypeShow", False)})

                    End If
            End Select
            ' Runs after Add, Edit and Delete alike, keeping the user's current filter text.
            PopulateDG(txtType.Text, True)
        Catch ex As Exception
            MessageBox.Show("Error Action Bar " & ex.Message)
        End Try
    End Sub


End Class

' Shows asset categories in a grid, filtered by description text and an active-only checkbox, and
' opens frmCategoryEdit to add or edit one. On load the form copies the parent's maximized or
' normal state, ticks the active box and fills the grid with an empty filter, and Search refills
' it with the typed text. Edit paths pass the chosen category to the dialog through the shared
' gCategoryID, with 0 used for a new category or an ID that won't convert. The dialog is modal, so
' the explorer-bar handler reloads the grid only after it closes.
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid

Public Class frmCategoryView
    ''' <summary>
    ''' Set only by the constructor that takes a form, and Load reads its window state.
    ''' </summary>
    Private FormParent As Form = Nothing

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

    End Sub

    Public Sub New(ByVal frm As Form)
        InitializeComponent()
        FormParent = frm
    End Sub

    ''' <summary>
    ''' Passes the description filter and the active checkbox state to the query, and on failure it
    ''' shows the message and leaves the grid's previous binding in place.
    ''' </summary>
    Private Sub PopulateDG(ByVal strCategoryDescription As String)
        Try
            Dim ds As DataSet = clsDatabaseFunctions.AssetCategoryGetDataset(strCategoryDescription, chkIsActive.Checked)
            dg.DataSource = ds
            dg.DataBind()
        Catch ex As Exception
            MessageBox.Show("Error Populating DG" + ex.Message)
        End Try
    End Sub

   
    ''' <summary>
    ''' Column keys must match the dataset's column names.
    ''' </summary>
    Private Sub dg_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dg.InitializeLayout
        dg.DisplayLayout.BorderStyle = UIElementBorderStyle.BackSolid


        dg.DisplayLayout.Bands(0).Columns("AssetCategoryID").Hidden = True

        dg.DisplayLayout.Bands(0).Columns("AssetCategoryCode").Header.Caption = "Code"
        dg.DisplayLayout.Bands(0).Columns("AssetCategoryCode").Width = 150

        dg.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").Header.Caption = "Category"

        dg.DisplayLayout.Bands(0).Columns("AssetCategoryIsActive").Hidden = True
    End Sub

    Private Sub frmCategoryView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If FormParent.WindowState = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Maximized
        Else
            Me.WindowState = FormWindowState.Normal
        End If
        chkIsActive.Checked = True

        PopulateDG("")
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        PopulateDG(txtCategoryDescription.Text)
    End Sub

    Private Sub dg_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dg.MouseDoubleClick
        If dg.ActiveRow Is Nothing Then Exit Sub
        ' Takes the first cell as the ID, and a value CLng can't convert gives 0, the same value
        ' Add uses.
        Dim lngCategoryID As Object = dg.ActiveRow.Cells.Item(0).Value
        Try
            gCategoryID = CLng(lngCategoryID)
        Catch ex As Exception
            gCategoryID = 0
        End Try
        Dim frm As New frmCategoryEdit()
        frm.ShowDialog()
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            Select Case e.Item.Text
                Case "Add"
                    gCategoryID = 0
                    Dim frm As New frmCategoryEdit()
                    frm.ShowDialog()
                Case "Edit"
                    Dim lngCategoryID As Object = dg.ActiveRow.Cells.Item(0).Value
                    Try
                        gCategoryID = CLng(lngCategoryID)
                    Catch ex As Exception
                        gCategoryID = 0
                    End Try
                    Dim frm As New frmCategoryEdit()
                    frm.ShowDialog()
                Case "Delete"
                    ' Only OK deletes, and a delete error is caught here, so the reload below
                    ' still runs.
                    If MsgBox("Are you sure you want to delete Category?", MsgBoxStyle.OkCancel, "Deleting Category") = MsgBoxResult.Ok Then
                        Dim lngCategoryID As Object = dg.ActiveRow.Cells.Item(0).Value
                        Try
                            clseaAssetCategory.Delete(CLng(lngCategoryID))
                        Catch ex As Exception
                            MessageBox.Show("Error Deleting Category " + ex.Message)
                        End Try
                    End If

            End Select
            ' Runs after every item, including a cancelled delete, so edits made in the modal
            ' dialog appear.
            PopulateDG(txtCategoryDescription.Text)
        Catch ex As Exception
            MessageBox.Show("Error Action Bar " + ex.Message)
        End Try
    End Sub
End Class

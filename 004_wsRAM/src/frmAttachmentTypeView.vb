' A grid form lists attachment types, filtered by the text in txtType, and lets the user add, edit
' or delete them. Loading and the search button both go through PopulateDG, which rebinds the grid
' to a dataset fetched by description. Before the modal frmAttachmentTypeEdit dialog opens, the
' selected row's ID is stored in the shared gContactAttachmentTypeID. Add sets that ID to 0. After
' each explorer bar action the grid is reloaded with the current filter text.
Imports System.Windows.Forms
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinExplorerBar

Public Class frmAttachmentTypeView
    Dim FormParent As Form = Nothing
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub
    Public Sub New(ByVal frm As Form)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        FormParent = frm
    End Sub
    ''' <summary>
    ''' Errors from the fetch or the bind are reported in a message box rather than thrown to the
    ''' caller.
    ''' </summary>
    Private Sub PopulateDG(ByVal strTypeDescription As String)
        Try
            Dim ltDataSet As DataSet = clsDatabaseFunctions.AttachmentTypeGetDataset(strTypeDescription)
            dg.DataSource = ltDataSet
            dg.DataBind()
        Catch ex As Exception
            MessageBox.Show("Error Populating DG " & ex.Message)
        End Try
    End Sub

    Private Sub dg_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dg.MouseDoubleClick
        If dg.ActiveRow Is Nothing Then Exit Sub
        ' Column 0 holds the ID, which InitializeLayout hides from view.
        Dim object1 As Object = dg.ActiveRow.Cells(0).Value
        Try
            ' A value that cannot convert, such as DBNull, leaves the shared ID at 0.
            gContactAttachmentTypeID = CLng(object1)
        Catch ex As Exception
            gContactAttachmentTypeID = 0
        End Try
        Dim frm As New frmAttachmentTypeEdit
        frm.ShowDialog()
    End Sub

    Private Sub dg_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dg.InitializeLayout
        dg.DisplayLayout.BorderStyle = CType(11, Infragistics.Win.UIElementBorderStyle)
        ' The column is only hidden, not removed, because double-click, Edit and Delete read the
        ' ID from it.
        dg.DisplayLayout.Bands(0).Columns(0).Hidden = True
    End Sub

    Private Sub frmAttachmentTypeView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Follows the form passed to New(frm), the only place FormParent is set.
        If Me.FormParent IsNot Nothing AndAlso Me.FormParent.WindowState = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Maximized
        Else
            Me.WindowState = FormWindowState.Normal
        End If
        PopulateDG("")
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        PopulateDG(txtType.Text)
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            ' Items are matched by their caption text, so a caption outside these three does
            ' nothing but the reload below.
            Select Case e.Item.Text
                Case "Add"
                    gContactAttachmentTypeID = 0
                    Dim frm As New frmAttachmentTypeEdit
                    frm.ShowDialog()
                Case "Edit"
                    Dim object1 As Object
                    object1 = dg.ActiveRow.Cells(0).Value
                    Try
                        gContactAttachmentTypeID = CLng(object1)
                    Catch ex As Exception
                        gContactAttachmentTypeID = 0
                    End Try
                    Dim frm As New frmAttachmentTypeEdit
                    frm.ShowDialog()
                Case "Delete"
                    If MsgBox("Are you sure you want to delete Attachment Type?", MsgBoxStyle.OkCancel, "Deleting Attachment Type") = MsgBoxResult.Ok Then
                        Dim dataset1 As New ZenlaRix.xContactAttachmentTypeDataSet
                        Dim Adapter1 As New ZenlaRix.xContactAttachmentTypeDataAdapter
                        Dim object1 As Object
                        object1 = dg.ActiveRow.Cells(0).Value
                        Try
                            ' The adapter loads only the row matching the selected ID, so the
                            ' first row in the dataset is the one to delete. Update then writes
                            ' that deletion back. If no row is found, indexing row 0 throws and
                            ' the message below reports it.
                            Adapter1.Fill(dataset1, object1)
                            dataset1.xAttachmentType(0).Delete()
                            Adapter1.Update(dataset1)
                        Catch ex As Exception
                            MessageBox.Show("Error Deleting Attachment Type " & ex.Message)
                        End Try
                    End If
            End Select
            ' This runs after every item, including a cancelled delete, so the grid shows changes
            ' made in the modal dialog.
            PopulateDG(txtType.Text)
        Catch ex As Exception
            MessageBox.Show("Error Action Bar " & ex.Message)
        End Try
    End Sub
End Class

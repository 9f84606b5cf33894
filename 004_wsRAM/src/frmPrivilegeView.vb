''' <summary>
''' Shows the privilege records in the grid dg, sorted by PrivilegeLevel, and opens frmPrivilegeEdit
''' to add, edit or delete them. The selected record's ID is read from the grid's first, hidden
''' column and handed to the edit form through the shared gPrivilegeID, which must be set before
''' ShowDialog; 0 is what Add uses. After each dialog or delete, the grid is reloaded through
''' PopulateDG. A parent form passed to the constructor only decides whether this form opens
''' maximized.
''' </summary>
Public Class frmPrivilegeView
#Region "Variables"
    Private FormParent As Form = Nothing
#End Region
#Region "Functions"
#Region "Sub"
    'Populates the privileges datagrid
    Private Sub PopulateDG()
        Try
            ' The whole data set is bound to dg, and any failure is reported in a message box
            ' instead of being raised to the caller.
            Dim ds As DataSet = clsxPrivileges.GetDataSetSort("PrivilegeLevel")
            dg.DataSource = ds
            dg.DataBind()
        Catch ex As Exception
            MessageBox.Show("Error Populate DG " & ex.Message)
        End Try
    End Sub
#End Region
#End Region
#Region "Events"
#Region "Buttons"

#End Region
#Region "Grid"
    'Double click on the privileges datagrid
    Private Sub dg_MouseDoubleClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles dg.MouseDoubleClick
        If dg.ActiveRow Is Nothing Then Exit Sub
        Dim o As Object = dg.ActiveRow.Cells(0).Value

        Try
            ' A cell value that CLng cannot convert falls back to 0, the same ID the Add item
            ' sets.
            gPrivilegeID = CLng(o)
        Catch ex As Exception
            gPrivilegeID = 0
        End Try
        Dim FMS As New frmPrivilegeEdit
        FMS.ShowDialog()
        FMS.Dispose()
        ' Reloading after the modal dialog closes shows whatever the edit form changed.
        PopulateDG()


    End Sub


    Private Sub dg_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dg.InitializeLayout
        dg.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.WindowsXPCommand
        ' Column 0 carries the ID that the double-click and action-bar handlers read, so it stays
        ' in the layout but is hidden.
        dg.DisplayLayout.Bands(0).Columns(0).Hidden = True
    End Sub
#End Region
#Region "Form"
    Public Sub New()

        InitializeComponent()

    End Sub

    Public Sub New(ByVal frm As Form)

        InitializeComponent()
        FormParent = frm
    End Sub
    Private Sub frmPrivilegeView_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Without a parent form (parameterless constructor) FormParent is Nothing and the form
        ' opens in the normal state.
        If FormParent IsNot Nothing AndAlso FormParent.WindowState = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Maximized
        Else
            Me.WindowState = FormWindowState.Normal
        End If


        PopulateDG()

    End Sub
#End Region
#Region "Ultra"
    Private Sub UltraExplorerBar1_ItemClick(sender As Object, e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        'Response back To the UltraExplorerBar1 Click
        Try

            Select Case e.Item.Text
                Case "Add"
                    gPrivilegeID = 0
                    Dim FMS As New frmPrivilegeEdit
                    FMS.ShowDialog()
                    FMS.Dispose()

                Case "Edit"

                    Dim o As Object = dg.ActiveRow.Cells(0).Value
                    Try
                        gPrivilegeID = CLng(o)
                    Catch ex As Exception
                        gPrivilegeID = 0
                    End Try
                    Dim FMS As New frmPrivilegeEdit
                    FMS.ShowDialog()
                    FMS.Dispose()

                Case "Delete"

                    If MsgBox("Are you sure you want to delete Privileges?", MsgBoxStyle.OkCancel, "Deleting Privileges") = MsgBoxResult.Ok Then

                        Dim oid As Object = dg.ActiveRow.Cells(0).Value
                        clsxPrivileges.Delete(CLng(oid))
                    End If
            End Select


            ' This runs after every item, including a cancelled delete or item text that matches
            ' no case.
            PopulateDG()


        Catch ex As Exception
            MessageBox.Show("Error Action Bar " & ex.Message)
        End Try
    End Sub
#End Region

#End Region
End Class

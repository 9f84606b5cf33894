''' <summary>
''' Shows conditions in a grid, filtered by a description and an active flag, and lets the user add,
''' edit or deactivate them. Before opening frmConditionEdit, the add and edit paths set the shared
''' global gConditionID, using 0 for Add. Load mirrors the parent form's maximized state and fills
''' the grid once. After any action-bar item, the grid is reloaded with the current search box and
''' checkbox values. Delete does not remove the row; it updates the record's active flag to False.
''' </summary>
Public Class frmConditionView
    ''' <summary>
    ''' Stays Nothing when the parameterless constructor is used, so Load then always picks the
    ''' Normal window state.
    ''' </summary>
    Dim FormParent As Form = Nothing
    Private Sub PopulateDG(ByVal strConditionDescription As String, ByVal boolIsActive As Boolean)
        Try
            Dim ds As DataSet = clsDatabaseFunctions.ConditionGetDataset(strConditionDescription, boolIsActive)
            dg.DataSource = ds
            dg.DataBind()
        Catch ex As Exception
            MessageBox.Show("Error PopulateDG " & ex.Message)
        End Try
    End Sub
    Private Sub dg_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dg.InitializeLayout
        With dg.DisplayLayout
            .BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched
            ' The ID column is hidden but still bound; double-click, Edit and Delete read the ID
            ' from Cells(0), so they assume ConditionID stays the first column.
            .Bands(0).Columns("ConditionID").Hidden = True
            .Bands(0).Columns("ConditionIsActive").Hidden = True
        End With
    End Sub
    Public Sub New()
        InitializeComponent()
    End Sub
    Public Sub New(ByVal frm As Form)
        InitializeComponent()
        FormParent = frm
    End Sub
    Private Sub frmConditionView_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            If FormParent IsNot Nothing AndAlso FormParent.WindowState = FormWindowState.Maximized Then
                Me.WindowState = FormWindowState.Maximized
            Else
                Me.WindowState = FormWindowState.Normal
            End If
            ' The first fill uses an empty description with the active flag set to True, whatever
            ' the search controls hold.
            PopulateDG("", True)
        Catch ex As Exception
            MessageBox.Show("Error On Load " & ex.Message)
        End Try
    End Sub
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Try
            PopulateDG(txtCondition.Text, ckIsActive.Checked)
        Catch ex As Exception
            MessageBox.Show("Error Search " & ex.Message)
        End Try
    End Sub
    Private Sub dg_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dg.MouseDoubleClick
        If dg.ActiveRow Is Nothing Then Exit Sub
        ' If the cell holds DBNull or a non-numeric value, CLng throws and gConditionID falls back
        ' to 0, the same value Add sets.
        Dim [Object] As Object = dg.ActiveRow.Cells(0).Value
        Try
            gConditionID = CLng([Object])
        Catch ex As Exception
            gConditionID = 0
        End Try
        Dim Form As New frmConditionEdit
        Form.ShowDialog()
        Form.Dispose()
    End Sub
    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Dim [Object] As Object
        Try
            ' Branches on the item's caption text, so a renamed item matches no case and only
            ' triggers the reload below.
            Select Case e.Item.Text
                Case "Add"
                    gConditionID = 0
                    Dim Form As New frmConditionEdit
                    Form.ShowDialog()
                    Form.Dispose()
                Case "Edit"
                    [Object] = dg.ActiveRow.Cells(0).Value
                    Try
                        gConditionID = CLng([Object])
                    Catch ex As Exception
                        gConditionID = 0
                    End Try
                    Dim Form As New frmConditionEdit
                    Form.ShowDialog()
                    Form.Dispose()
                Case "Delete"
                    If dg.ActiveRow Is Nothing Then
                        MsgBox("Need to select record to delete.", MsgBoxStyle.OkOnly, "No Record Selected")
                    ElseIf MsgBox("Are you sure you want to delete Condition?", MsgBoxStyle.OkCancel, "Deleting Condition") = MsgBoxResult.Ok Then
                        [Object] = dg.ActiveRow.Cells(0).Value
                        Try
                            Dim param(0) As SqlClient.SqlParameter  'Prepare sql parameter
                            ' Sends a single ConditionIsActive = False parameter for the selected
                            ' ID instead of deleting the row.
                            param(0) = New SqlClient.SqlParameter("@ConditionIsActive", False)
                            clseaCondition.Update(CLng([Object]), param)
                        Catch ex As Exception
                            MessageBox.Show("Error Delete " & ex.Message)
                        End Try
                    End If
            End Select
            ' Runs for every item, including a cancelled Delete, so the grid reflects edits made
            ' in the dialog under the current filter.
            PopulateDG(txtCondition.Text, ckIsActive.Checked)
        Catch ex As Exception
            MessageBox.Show("Error Action Bar " & ex.Message)
        End Try
    End Sub
End Class

' Lists depreciation classes in a grid, filtered by name and GL code, and runs insert, update and
' delete actions from an explorer bar. PopulateDG is the one load path: the form load, the search
' button and every action-bar click end by calling it. The selected class ID is kept in the shared
' ApplicationVariables.gDepreciationClassID. PopulateDG resets it to 0, cell activation sets it
' from the active row, and the Insert and Update actions set it before opening
' frmDepreciationClassEdit as a modal dialog.
Imports Infragistics.Win


Public Class frmDepreciationClassView

    ''' <summary>
    ''' Read only in the Load handler, to copy the caller's window state.
    ''' </summary>
    Private FormParent As System.Windows.Forms.Form = Nothing

    Public Sub New()
        FormParent = Nothing
        InitializeComponent()
    End Sub
    Public Sub New(ByVal frm As System.Windows.Forms.Form)
        FormParent = Nothing
        InitializeComponent()
        FormParent = frm
    End Sub

    Private Sub frmDepreciationClassView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Maximized if the parent is maximized; any other parent state, minimized included, gives
        ' Normal.
        Me.WindowState = IIf(FormParent.WindowState = FormWindowState.Maximized, FormWindowState.Maximized, FormWindowState.Normal)
        ' The first load passes empty strings for both filters.
        Call PopulateDG("", "")
    End Sub

    Private Sub PopulateDG(ByVal strDepreciationClassName As String, ByVal strGLCode As String)
        Try
            ' Cleared on every reload, so the shared ID stays 0 until a cell in the rebound grid
            ' is activated.
            ApplicationVariables.gDepreciationClassID = 0
            Dim oData As DataSet = clsDatabaseFunctions.DepreciationClassGetDataset(strDepreciationClassName, strGLCode)
            Me.dg.DataSource = oData
            Me.dg.DataBind()
        Catch ex As Exception
            MessageBox.Show("Error Populate DG " & ex.Message)
        End Try
    End Sub

    Private Sub dg_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dg.InitializeLayout
        dg.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched
        ' These column keys must match the dataset's column names.
        dg.DisplayLayout.Bands(0).Columns("DepreciationClassID").Hidden = True
        dg.DisplayLayout.Bands(0).Columns("DepreciationClassName").Header.Caption = "Name"

        dg.DisplayLayout.Bands(0).Columns("GLCode").Header.Caption = "GL Code"
        dg.DisplayLayout.Bands(0).Columns("DepreciationClassMethodID").Hidden = True
        dg.DisplayLayout.Bands(0).Columns("DepreciationClassPercentage").Header.Caption = "Depr. By Percentage"
        dg.DisplayLayout.Bands(0).Columns("DepreciationClassYears").Header.Caption = "Depr. By Years"
        dg.DisplayLayout.Bands(0).Columns("DepreciationClassMonths").Header.Caption = "Depr. By Months"
        ' Of the four depreciation measures, only the months column stays visible.
        dg.DisplayLayout.Bands(0).Columns("DepreciationClassPercentage").Hidden = True
        dg.DisplayLayout.Bands(0).Columns("DepreciationClassYears").Hidden = True
        dg.DisplayLayout.Bands(0).Columns("DepreciationClassMonths").Hidden = False
        dg.DisplayLayout.Bands(0).Columns("DepreciationClassDays").Hidden = True
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        PopulateDG(Me.txtDepreciationClassName.Text, Me.txtGLCode.Text)
    End Sub
    Private Sub dg_AfterCellActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg.AfterCellActivate
        Try
            ' Cells(0) is taken as the class ID, so the ID column must stay first in the query.
            ' With no active row this access throws and the catch sets 0.
            ApplicationVariables.gDepreciationClassID = Me.dg.ActiveRow.Cells(0).Value
        Catch ex As Exception
            ApplicationVariables.gDepreciationClassID = 0
        End Try

    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            ' Items are matched by their display text, so renaming an item in the designer sends
            ' it to Case Else.
            Select Case e.Item.Text
                Case "Insert"
                    ApplicationVariables.gDepreciationClassID = 0
                    Dim frmEdits As New frmDepreciationClassEdit()
                    frmEdits.ShowDialog()
                    frmEdits.Dispose()
                Case "Update"
                    Try
                        ' Same fallback as cell activation: with no active row the dialog still
                        ' opens, with ID 0 as for Insert.
                        Dim objClassID As Object = Me.dg.ActiveRow.Cells(0).Value
                        ApplicationVariables.gDepreciationClassID = objClassID
                    Catch ex As Exception
                        ApplicationVariables.gDepreciationClassID = 0
                    End Try
                    Dim frmEdits As New frmDepreciationClassEdit()
                    frmEdits.ShowDialog()
                    frmEdits.Dispose()
                Case "Delete"
                    Dim oDialog As Object
                    ' Cancel skips the delete and falls through to the reload.
                    oDialog = MsgBox("Are you sure you want to delete Depreciation Class?", MsgBoxStyle.OkCancel, "Deleting Depreciation Class")
                    If oDialog = MsgBoxResult.Ok Then
                        Try
                            Dim objClassID As Object = Me.dg.ActiveRow.Cells(0).Value
                            ' A class that is in use is never deleted. A failed delete or an
                            ' error exits before the reload below; every other outcome falls
                            ' through to it.
                            If Not clsDatabaseFunctions.DepreciationClassInUse(objClassID) Then
                                If Not clsDatabaseFunctions.DepreciationClassDelete(objClassID) Then
                                    MsgBox("Can not Delete !" & vbCrLf & "Data might be in use.", MsgBoxStyle.Information, "Delete Data")
                                    Exit Sub
                                End If
                            Else
                                MsgBox("Can not Delete !" & vbCrLf & "Data in use.", MsgBoxStyle.Information, "Delete Data")
                            End If
                        Catch ex As Exception
                            MsgBox("Can not Delete !" & vbCrLf & ex.Message, MsgBoxStyle.Information, "Delete Data")
                            Exit Sub
                        End Try
                    End If
                Case Else
            End Select
            ' Reached after Insert, Update, an unrecognised item, and a delete that succeeded, was
            ' cancelled or was refused because the class is in use.
            PopulateDG(Me.txtDepreciationClassName.Text, Me.txtGLCode.Text)
        Catch ex As Exception
            MessageBox.Show("Error Action Bar " & ex.Message)
        End Try
    End Sub
End Class

' Lists active regions whose names contain the search text in the grid and lets the user add, edit
' or deactivate them. The selected region's ID is passed through the shared
' ApplicationVariables.gRegionID, set before frmRegionEdit is shown modally. Every action handler
' re-runs the same search afterwards so the grid reflects any changes. Deleting never removes a
' row; it calls clseaRegion.ChangeStatus with False, and because only active regions are queried,
' that region drops out of the list.
Imports System.Data.SqlClient

Public Class frmRegionView

    ''' <summary>
    ''' Window whose maximized state this form copies on load; only the constructor that takes a
    ''' form sets it.
    ''' </summary>
    Private FormParent As Form = Nothing
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Sub New(ByVal frm As Form)

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        FormParent = frm
    End Sub
    ''' <summary>
    ''' Wraps the text in % wildcards for a LIKE match, so "nor" becomes "%nor%" and matches
    ''' "North", and always filters to active regions before binding the result to the grid.
    ''' </summary>
    Private Sub PopulateDG(ByVal strName As String)
        Dim ds As DataSet = clseaRegion.GetDataSetLike(New SqlParameter() {New SqlParameter("@RegionName", "%" & strName & "%"), _
                                                                        New SqlParameter("@RegionIsActive", True)})
        dg.DataSource = ds
        dg.DataBind()
    End Sub

    Private Sub dg_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dg.MouseDoubleClick
        Try
            ' Reads the first cell of the active row as the region ID; if the conversion fails,
            ' the outer handler reports the error and no edit form opens.
            Dim lng As Long = CLng(dg.ActiveRow.Cells(0).Value)
            Try
                ApplicationVariables.gRegionID = lng
            Catch ex As Exception
                ApplicationVariables.gRegionID = 0
            End Try
            ' ShowDialog blocks until the edit form closes, so the refresh below sees any saved
            ' change.
            Dim frm As New frmRegionEdit
            frm.ShowDialog()
            frm.Dispose()
            PopulateDG(txtRegionName.Text)
        Catch ex As Exception
            MessageBox.Show("Error Double Click " & ex.Message)
        End Try
    End Sub

    Private Sub dg_InitializeLayout(ByVal sender As Object, _
ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dg.InitializeLayout

        ' Only Name and Description stay visible; the ID, note and active flag stay bound but
        ' hidden.
        With dg.DisplayLayout
            .BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched
            .Bands(0).Columns("RegionID").Hidden = True
            .Bands(0).Columns("RegionName").Header.Caption = "Name"
            .Bands(0).Columns("RegionName").Width = 150
            .Bands(0).Columns("RegionDescription").Header.Caption = "Description"
            .Bands(0).Columns("RegionDescription").Width = 250
            .Bands(0).Columns("RegionNote").Hidden = True
            .Bands(0).Columns("RegionIsActive").Hidden = True
        End With

    End Sub

    Private Sub frmAreaView_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' Opens maximized only when the parent window is maximized, otherwise in normal state.
            If FormParent.WindowState = FormWindowState.Maximized Then
                Me.WindowState = FormWindowState.Maximized
            Else
                Me.WindowState = FormWindowState.Normal
            End If
            PopulateDG(txtRegionName.Text)
        Catch ex As Exception
            MessageBox.Show("Error On Load " & ex.Message)
        End Try

    End Sub

  
    Private Sub btnSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        PopulateDG(txtRegionName.Text)
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            Dim obj As Object

            ' Actions are matched by the explorer bar item's caption text, so a renamed item
            ' matches no case and only triggers the refresh.
            Select Case e.Item.Text
                Case "Add"
                    ' ID 0 is the value this handler uses for a new region and for an unreadable
                    ' selection.
                    ApplicationVariables.gRegionID = 0
                    Dim frm As New frmRegionEdit
                    frm.ShowDialog()
                    frm.Dispose()

                Case "Edit"

                    obj = dg.ActiveRow.Cells(0).Value
                    Try
                        ApplicationVariables.gRegionID = CLng(obj)
                    Catch ex As Exception
                        ApplicationVariables.gRegionID = 0
                    End Try
                    Dim frm As New frmRegionEdit
                    frm.ShowDialog()
                    frm.Dispose()

                Case "Delete"
                    obj = dg.ActiveRow.Cells(0).Value
                    Try
                        ApplicationVariables.gRegionID = CLng(obj)
                    Catch ex As Exception
                        ApplicationVariables.gRegionID = 0
                    End Try

                    ' A zero ID, including one from a failed conversion, stops the delete with a
                    ' message instead of a confirmation.
                    If ApplicationVariables.gRegionID = 0 Then
                        MessageBox.Show("Must Select a Region to Delete")
                    Else
                        If MsgBox("Are you sure you want to delete this Region?", vbOKCancel, "Deleting Region") = MsgBoxResult.Ok Then
                            obj = dg.ActiveRow.Cells(0).Value
                            clseaRegion.ChangeStatus(ApplicationVariables.gRegionID, False)

                        End If


                    End If


            End Select

            ' Runs after every branch, including a cancelled delete, re-querying with the current
            ' search text.
            PopulateDG(txtRegionName.Text)
        Catch ex As Exception
            MessageBox.Show("Error Action Bar " & ex.Message)
        End Try

    End Sub
End Class

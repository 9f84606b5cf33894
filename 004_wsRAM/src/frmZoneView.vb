' Shows the zones of a chosen region in a grid and opens frmZoneEdit to add or edit them, or
' changes a zone's status from the action bar. The region combo fills on load, and its selection
' is copied into the global gRegionID, which the double-click, Add and Edit paths check before
' doing anything. The selected row's first cell is parsed into the global gZoneID just before the
' editor opens, since frmZoneEdit is constructed without arguments. After each action-bar command
' the grid is rebuilt for the current region.
Imports System.Data.SqlClient

Public Class frmZoneView
    ''' <summary>
    ''' Set only by the second constructor and stays Nothing from the parameterless one; Load reads
    ''' its WindowState.
    ''' </summary>
    Dim FormParent As Form = Nothing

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
    ''' <summary>
    ''' Rebinds the grid to a fresh DataSet for the given region, so earlier rows are replaced
    ''' rather than merged; Search and every action-bar command call it.
    ''' </summary>
    Private Sub PopulateDG(lngID As Long)
        Dim ds As DataSet
        ds = clseaZone.GetDataSet(lngID, "", True)
        dg.DataSource = ds
        dg.DataBind()
    End Sub

    Private Sub dg_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles dg.MouseDoubleClick

        ' gRegionID is set only by cmbRegion_ValueChanged, so this blocks editing until a region
        ' is picked.
        If gRegionID = 0 Then
            MessageBox.Show("Please Select a Site")
            Exit Sub
        End If

        If dg.ActiveRow Is Nothing Then
            Exit Sub
        End If

        ' Cell 0 holds the zone id; a value that CLng cannot convert falls to 0, while a cell
        ' holding 42 gives gZoneID = 42.
        Dim str As Object = dg.ActiveRow.Cells(0).Value
        Try
            gZoneID = CLng(str)
        Catch ex As Exception
            gZoneID = 0
        End Try

        Dim frm As New frmZoneEdit()
        frm.ShowDialog()
        frm.Dispose()

    End Sub

    ''' <summary>
    ''' Columns are looked up by name, so the DataSet from PopulateDG must supply each of these
    ''' column names.
    ''' </summary>
    Private Sub dg_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dg.InitializeLayout
        dg.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched

        dg.DisplayLayout.Bands(0).Columns("ZoneID").Hidden = True
        dg.DisplayLayout.Bands(0).Columns("RegionID").Hidden = True
        dg.DisplayLayout.Bands(0).Columns("ZoneName").Header.Caption = "Name"
        dg.DisplayLayout.Bands(0).Columns("ZoneName").Width = 150
        dg.DisplayLayout.Bands(0).Columns("ZoneDescription").Header.Caption = "Description"
        dg.DisplayLayout.Bands(0).Columns("ZoneDescription").Width = 250
        dg.DisplayLayout.Bands(0).Columns("ZoneNote").Hidden = True
        dg.DisplayLayout.Bands(0).Columns("ZoneIsActive").Hidden = True

    End Sub

    Private Sub PopulateRegion()
        Try
            ' paramArr(1) declares two elements in VB, indices 0 and 1.
            Dim paramArr(1) As SqlParameter
            paramArr(0) = New SqlParameter("@RegionName", "%")
            paramArr(1) = New SqlParameter("@RegionIsActive", True)
            Dim dsRegion As DataSet = clseaRegion.GetDataSetLike(paramArr)
            cmbRegion.DataSource = dsRegion
            cmbRegion.ValueMember = "RegionID"
            cmbRegion.DisplayMember = "RegionName"
            cmbRegion.DataBind()
        Catch ex As Exception
            MessageBox.Show("Error Populate Area " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Columns are addressed by position: 0, 3 and 4 are hidden and 1 and 2 get widths, so the
    ''' layout depends on the column order from GetDataSetLike.
    ''' </summary>
    Private Sub cmbArea_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbRegion.InitializeLayout
        cmbRegion.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched
        cmbRegion.DisplayLayout.Bands(0).Columns(0).Hidden = True
        cmbRegion.DisplayLayout.Bands(0).Columns(1).Width = 150
        cmbRegion.DisplayLayout.Bands(0).Columns(2).Width = 250
        cmbRegion.DisplayLayout.Bands(0).Columns(3).Hidden = True
        cmbRegion.DisplayLayout.Bands(0).Columns(4).Hidden = True
    End Sub

    Private Sub cmbRegion_ValueChanged(sender As Object, e As EventArgs) Handles cmbRegion.ValueChanged
        ' Keeps the global region id in step with the combo; other forms and handlers read
        ' gRegionID rather than the combo.
        gRegionID = cmbRegion.Value
    End Sub

    Private Sub frmZoneView_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            ' Mirrors the parent's maximized or normal state; any failure here, including reading
            ' FormParent, is caught below and reported.
            If FormParent.WindowState = FormWindowState.Maximized Then
                Me.WindowState = FormWindowState.Maximized
            Else
                Me.WindowState = FormWindowState.Normal
            End If
            PopulateRegion()
        Catch ex As Exception
            MessageBox.Show("Error On Load " & ex.Message)
        End Try
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        PopulateDG(cmbRegion.Value)
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(sender As Object, e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            ' Commands are matched on the item's visible text, so renaming an item's caption
            ' changes which case runs.
            Dim key As String = e.Item.Text
            Select Case key
                Case "Add"
                    If gRegionID = 0 Then
                        MessageBox.Show("Please Select an Region")
                        ' Exit Select leaves only the Select block, so the grid refresh after End
                        ' Select still runs.
                        Exit Select
                    End If
                    ' Cleared before opening the editor, whereas Edit refuses to open it with a
                    ' zero id.
                    gZoneID = 0
                    Dim frmAdd As New frmZoneEdit()
                    frmAdd.ShowDialog()
                    frmAdd.Dispose()
                Case "Edit"
                    If gRegionID = 0 Then
                        MessageBox.Show("Please Select an Region")
                        Exit Select
                    End If
                    Dim str As Object = Nothing
                    If dg.ActiveRow IsNot Nothing Then str = dg.ActiveRow.Cells(0).Value
                    Try
                        gZoneID = CLng(str)
                    Catch ex As Exception
                        gZoneID = 0
                    End Try
                    If gZoneID = 0 Then
                        MessageBox.Show("Must Select a Zone to Edit")
                        Exit Select
                    End If

                    Dim frm As New frmZoneEdit()
                    frm.ShowDialog()
                    frm.Dispose()
                ' Unlike Add and Edit, this case does not check gRegionID.
                Case "Delete"
                    Dim str As Object = Nothing
                    If dg.ActiveRow IsNot Nothing Then str = dg.ActiveRow.Cells(0).Value
                    Try
                        gZoneID = CLng(str)
                    Catch ex As Exception
                        gZoneID = 0
                    End Try
                    If gZoneID = 0 Then
                        MessageBox.Show("Must Select a Zone to Delete")
                    Else
                        If MsgBox("Are you sure you want to delete this Zone?", vbOKCancel, "Deleting Zone") = MsgBoxResult.Ok Then
                            ' The raw cell value is passed on, and ZoneChangeStatus is called with
                            ' False instead of removing the row.
                            str = dg.ActiveRow.Cells(0).Value
                            clseaZone.ZoneChangeStatus(str, False)
                        End If
                    End If
            End Select
            ' Runs after every command, including cancelled ones and guard exits, so the grid
            ' reflects whatever the editor or status change did.
            PopulateDG(cmbRegion.Value)
        Catch ex As Exception
            MessageBox.Show("Error Action Bar " & ex.Message)
        End Try
    End Sub
End Class

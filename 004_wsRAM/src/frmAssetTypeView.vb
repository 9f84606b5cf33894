' Lists asset types in a grid that can be filtered by category, supplier, type name and
' description, and opens an edit dialog to add or change a type. Load fills the category and
' supplier combos first, then the grid with no filter; Search and the closing of each dialog
' reload the grid through PopulateDG. Before a dialog opens, the chosen ID goes into gAssetTypeID,
' with 0 for a new type. Edits record the row index so PopulateDG can bring that row back into
' view after reloading. Deletion spans two grid events: BeforeRowsDeleted vets the row and stores
' its ID, and AfterRowsDeleted removes it from the database.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinExplorerBar

Public Class frmAssetTypeView
    Private FormParent As Form = Nothing
    ''' <summary>
    ''' Set in dg_BeforeRowsDeleted and read in dg_AfterRowsDeleted, so it is only meaningful
    ''' between those two events.
    ''' </summary>
    Dim m_intAssetTypeID As Integer
    ''' <summary>
    ''' Row index to reselect on the next PopulateDG; 0 means nothing to restore, so row 0 is never
    ''' reselected.
    ''' </summary>
    Dim m_intSelectIndex As Integer

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.

    End Sub


    ''' <summary>
    ''' Keeps the calling form so Load can copy its maximised state.
    ''' </summary>
    Public Sub New(ByVal frm As Form)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        FormParent = frm

    End Sub

    ''' <summary>
    ''' Follows the window state of the form passed to New(frm); with the parameterless constructor
    ''' FormParent is Nothing and the form opens normal.
    ''' </summary>
    Private Sub frmAssetTypeView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            If FormParent IsNot Nothing AndAlso FormParent.WindowState = FormWindowState.Maximized Then
                Me.WindowState = FormWindowState.Maximized
            Else
                Me.WindowState = FormWindowState.Normal
            End If
            'Populate category list
            'Populate supplier list
            'Populate DG with no filter (display all)
            PopulateCategory()
            PopulateSupplier()
            ' Empty strings for every filter give the full list.
            PopulateDG("", "", "", "")

        Catch ex As Exception
            MessageBox.Show("Error Loading Form " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Rebinds dg to a fresh DataSet and clears the active row, passing the supplier name ahead of
    ''' the category to GetDataSet.
    ''' </summary>
    Private Sub PopulateDG(ByVal strCategoryDescription As String, _
                            ByVal strSupplierName As String, _
                            ByVal strTypeName As String, _
                            ByVal strTypeDescription As String)

        Dim ds As DataSet

        ds = clseaAssetType.GetDataSet(strSupplierName, strCategoryDescription, strTypeName, strTypeDescription)
        dg.DataSource = ds

        dg.ActiveRow = Nothing
        ' Activating a row some way past the saved one scrolls the grid down, so the saved row
        ' ends up visible. For example, with saved index 20 and 10 visible rows, row 30 is
        ' activated first; if row 30 does not exist, the indexer throws and the catch activates
        ' the last row instead.
        If m_intSelectIndex > 0 Then
            Dim intVisibleRowCount As Integer
            Try
                'Scroll to see the last row
                intVisibleRowCount = dg.ActiveRowScrollRegion.VisibleRows.Count
                dg.Rows(m_intSelectIndex + intVisibleRowCount).Activate()
            Catch ex As Exception
                'Get the last row (active)
                intVisibleRowCount = dg.Rows.VisibleRowCount
                dg.Rows(intVisibleRowCount - 1).Activate()
            End Try
            ' Lets the grid process the scroll before the saved row is activated.
            Application.DoEvents()
            ' Guards against the list having shrunk since the index was saved.
            If m_intSelectIndex < dg.Rows.Count Then dg.Rows(m_intSelectIndex).Activate()
            ' Reset so that later searches do not jump back to this row.
            m_intSelectIndex = 0
        End If
    End Sub

    Private Sub dg_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dg.InitializeLayout

        dg.DisplayLayout.BorderStyle = UIElementBorderStyle.Rounded4
        ' The edit handlers read the ID from Cells(0), so they rely on AssetTypeID staying the
        ' first column, even though it is hidden here.
        dg.DisplayLayout.Bands(0).Columns("AssetTypeID").Hidden = True
        dg.DisplayLayout.Bands(0).Columns("AssetTypeName").Width = 150
        dg.DisplayLayout.Bands(0).Columns("AssetTypeName").Header.Caption = "Type Name"

        dg.DisplayLayout.Bands(0).Columns("AssetTypeDescription").Width = 300
        dg.DisplayLayout.Bands(0).Columns("AssetTypeDescription").Header.Caption = "Type Description"

    End Sub
    Private Sub dg_BeforeRowsDeleted(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.BeforeRowsDeletedEventArgs) Handles dg.BeforeRowsDeleted
        ' Replaces the grid's built-in prompt with the dialog below.
        e.DisplayPromptMsg = False
        m_intAssetTypeID = 0

        Dim strMessage As String
        Dim dr As System.Windows.Forms.DialogResult = MessageBox.Show("Deleting " & e.Rows.Length.ToString & " row(s). Continue ?", "Delete rows?", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        ' A multi-row delete is cancelled even after the user has answered Yes.
        If CInt(e.Rows.Length.ToString) > 1 Then
            MessageBox.Show("You can only delete 1 row at a time.", "Delete rows?", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            e.Cancel = True
            Exit Sub
        End If
        If dr = System.Windows.Forms.DialogResult.No Then
            e.Cancel = True
            Return
        Else
            ' The ID comes from the row being deleted in e.Rows.
            m_intAssetTypeID = CInt(e.Rows(0).Cells("AssetTypeID").Value)
            ' Any asset still linked to this type blocks the delete.
            Dim ds As DataSet = clseaAsset.GetDataSetLike(New SqlParameter("@AssetTypeID", m_intAssetTypeID))
            If ds.Tables(0).Rows.Count > 0 Then
                For Each oRow As DataRow In ds.Tables(0).Rows
                    ' Each AssetNo goes on its own line; for A1 and A2 the text becomes a line
                    ' break, A1, a line break, A2, appended to the warning.
                    If String.IsNullOrEmpty(strMessage) Then
                        strMessage = vbCrLf & oRow("AssetNo")
                    Else
                        strMessage = strMessage & vbCrLf & oRow("AssetNo")
                    End If
                Next
                MessageBox.Show("Cannot delete this asset type. The following assets are linked to this type." & strMessage, "Delete rows?", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                e.Cancel = True
            Else
                ' Leaving without setting e.Cancel lets the grid remove the row, which then raises
                ' AfterRowsDeleted.
                Exit Sub
            End If
        End If
    End Sub
    Private Sub dg_AfterRowsDeleted(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg.AfterRowsDeleted
        ' Uses the ID that dg_BeforeRowsDeleted stored for the single row allowed through.
        clseaAssetType.Delete(m_intAssetTypeID)
    End Sub
    Private Sub PopulateCategory()
        Try
            Dim ds As DataSet = clsDatabaseFunctions.AssetCategoryGetDataset("", True)
            cbCategory.DataSource = ds
            ' ValueMember holds the ID, but the search reads cbCategory.Text, so it filters on the
            ' displayed description.
            cbCategory.ValueMember = "AssetCategoryID"
            cbCategory.DisplayMember = "AssetCategoryDescription"
            cbCategory.DataBind()
        Catch ex As Exception
            MessageBox.Show("Error Populating Category " & ex.Message)
        End Try
    End Sub

    Private Sub cbCategory_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbCategory.InitializeLayout
        cbCategory.DisplayLayout.BorderStyle = UIElementBorderStyle.Rounded4
        cbCategory.DisplayLayout.Bands(0).Columns("AssetCategoryID").Hidden = True
        cbCategory.DisplayLayout.Bands(0).Columns("AssetCategoryIsActive").Hidden = True

    End Sub

    Private Sub PopulateSupplier()
        Try
            Dim ds As DataSet = clsxCompanies.GetDataSet("", "", "Supplier", True, True)
            cbSupplier.DataSource = ds
            ' The search also passes cbSupplier.Text here, so it filters on the company name
            ' rather than CompanyID.
            cbSupplier.ValueMember = "CompanyID"
            cbSupplier.DisplayMember = "CompanyName"
            cbSupplier.DataBind()
        Catch ex As Exception
            MessageBox.Show("Error Populating Category " & ex.Message)
        End Try
    End Sub

    Private Sub cbSupplier_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbSupplier.InitializeLayout
        cbSupplier.DisplayLayout.BorderStyle = UIElementBorderStyle.Rounded4
        cbSupplier.DisplayLayout.Bands(0).Columns("CompanyID").Hidden = True
        cbSupplier.DisplayLayout.Bands(0).Columns("CompanyABN").Hidden = True
        cbSupplier.DisplayLayout.Bands(0).Columns("CompanyDate").Hidden = True
        cbSupplier.DisplayLayout.Bands(0).Columns("CompanyIsActive").Hidden = True
        cbSupplier.DisplayLayout.Bands(0).Columns("CompanyNote").Hidden = True
        cbSupplier.DisplayLayout.Bands(0).Columns("CompanyTypeName").Hidden = True
        cbSupplier.DisplayLayout.Bands(0).Columns("CompanyWebsite").Hidden = True
        cbSupplier.DisplayLayout.Bands(0).Columns("CompanyCode").Width = 150
        cbSupplier.DisplayLayout.Bands(0).Columns("CompanyName").Width = 300

    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        ' Blank boxes pass empty strings, which PopulateDG treats the same as the unfiltered load.
        PopulateDG(cbCategory.Text, cbSupplier.Text, txtTypeName.Text, txtDescription.Text)
    End Sub


    Private Sub dg_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dg.MouseDoubleClick
        ' A double-click with no active row does nothing.
        If dg.ActiveRow Is Nothing Then Exit Sub
        Dim oAssetID = dg.ActiveRow.Cells(0).Value
        Try
            m_intSelectIndex = dg.ActiveRow.Index
            ' An ID that cannot be converted falls back to 0, which opens the dialog as it does
            ' for Add.
            gAssetTypeID = CLng(oAssetID)
        Catch ex As Exception
            gAssetTypeID = 0
        End Try
        Dim frm As New frmAssetTypeEdit
        frm.ShowDialog()
        ' Filters are kept on reload so the row index saved above restores the scroll position.
        PopulateDG(cbCategory.Text, cbSupplier.Text, txtTypeName.Text, txtDescription.Text)
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            Select Case e.Item.Text
                Case "Add"
                    ' 0 marks a new record; afterwards the grid reloads with all filters cleared.
                    gAssetTypeID = 0
                    Dim frm As New frmAssetTypeEdit
                    frm.ShowDialog()
                    PopulateDG("", "", "", "")
                Case "Edit"
                    ' With no active row, dg.ActiveRow is Nothing and reading Cells throws; the
                    ' outer Catch reports that as an action bar error.
                    If Not dg.ActiveRow.Cells(0).Value Is Nothing Then
                        Try
                            Dim oAssetID = dg.ActiveRow.Cells(0).Value
                            m_intSelectIndex = dg.ActiveRow.Index
                            gAssetTypeID = CLng(oAssetID)
                        Catch ex As Exception
                            gAssetTypeID = 0
                        End Try
                        Dim frm As New frmAssetTypeEdit
                        frm.ShowDialog()
                        PopulateDG(cbCategory.Text, cbSupplier.Text, txtTypeName.Text, txtDescription.Text)
                    Else
                        ' Only reached when the active row's first cell has no value.
                        MsgBox("Need to select record to update.", MsgBoxStyle.OkCancel, "No Record Selected")
                    End If
            End Select
        Catch ex As Exception
            ' Reports failures from either branch, including those that come from the dialog or
            ' the reload.
            MessageBox.Show("Error Action Bar " & ex.Message)
        End Try

    End Sub

End Class

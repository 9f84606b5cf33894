' Lists stock transactions for assets in the fixed "Welding consumable" category, read from SQL
' Server into a grid, and can export that grid to an Excel file. On load the date pickers are set
' to run from the first of the current month to today, and the grid is filled. The Search button
' refills the grid from the same query using the current filter boxes. The grid's layout and row
' events rename and lock the columns and cut the comments column down to a quantity. The save menu
' item asks for a file name and passes the bound grid to the Excel exporter.
Imports System.Data.SqlClient

Public Class frmWeldingConsumableSummary

    Private m_lngInventoryID As Long
    Private m_lngAssetID As Long

    Private WithEvents SaveFileDialog As SaveFileDialog

    Public Sub New(ByVal lngInventoryID As Long, ByVal lngAssetID As Long)
        InitializeComponent()
        Me.m_lngInventoryID = lngInventoryID
        Me.m_lngAssetID = lngAssetID
    End Sub

    Private Sub FileMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileMenu.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' Builds a parameterised query, fills a new DataSet and binds it to the grid, replacing any
    ''' earlier result. Each text filter is wrapped in % wildcards, so an empty box becomes '%%' and
    ''' matches every non-null value of that column.
    ''' </summary>
    Private Sub Populate_dg()
        Dim tds As New DataSet
        Dim sSQL As String

        'get data
        sSQL = "SELECT eaTransaction.AssetID, aRemoveAdditional.RemoveAdditionalJobNumber, eaAsset.AssetNo, eaAssetType.AssetTypeDescription, xContacts.ContactFirstName, xContacts.ContactLastName, aRemoveAdditional.RemoveAdditionalWelderNumber, eaTransaction.TransactionComments, eaTransaction.TransactionDate, " & _
                "eaLocation.LocationDescription FROM eaAsset INNER JOIN eaTransaction ON eaAsset.AssetID = eaTransaction.AssetID INNER JOIN " & _
                "eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID INNER JOIN eaLocation ON eaAsset.LocationID = eaLocation.LocationID INNER JOIN xContacts ON " & _
                "eaTransaction.ContactID = xContacts.ContactID INNER JOIN eaAssetCategory ON eaAssetType.AssetCategoryID = eaAssetCategory.AssetCategoryID LEFT OUTER JOIN " & _
                "aRemoveAdditional ON eaTransaction.TransactionID = aRemoveAdditional.TransactionID WHERE (eaTransaction.TransactionDate BETWEEN @DateFrom AND @DateTo) AND (eaAsset.AssetNo LIKE @AssetNo) AND (eaAssetType.AssetTypeDescription LIKE @AssetTypeDescription) AND (ISNULL(aRemoveAdditional.RemoveAdditionalJobNumber, '') LIKE @RemoveAdditionalJobNumber) AND " & _
                "(xContacts.ContactFirstName LIKE @ContactFirstName) AND (xContacts.ContactLastName LIKE @ContactLastName) AND (eaAssetCategory.AssetCategoryDescription LIKE @AssetCategoryDescription) ORDER BY aRemoveAdditional.RemoveAdditionalJobNumber, eaAsset.AssetNo, eaTransaction.TransactionDate, eaLocation.LocationDescription"

        Using cn As New SqlConnection(gConnectionString)
            Dim cmd As New SqlCommand(sSQL, cn)
            cn.Open()

            With cmd
                ' The lower bound is midnight of the From date. Adding 86399 seconds to the To
                ' date gives 23:59:59 of that day, so the inclusive BETWEEN covers the whole last
                ' day. For example, a To date of the 15th becomes the 15th at 23:59:59.
                .Parameters.AddWithValue("@DateFrom", CDate(dtFrom.Value).Date)
                .Parameters.AddWithValue("@DateTo", CDate(dtTo.Value).Date.AddSeconds(86399))
                ' AddWithValue first receives the raw text, and then Value is replaced by the
                ' pattern, so typing "12" searches for "%12%" and matches "A123".
                .Parameters.AddWithValue("@AssetNo", txtAsset.Text).Value = "%" & txtAsset.Text & "%"
                .Parameters.AddWithValue("@AssetTypeDescription", txtTypeDescription.Text).Value = "%" & txtTypeDescription.Text & "%"
                ' The job number comes from a LEFT OUTER JOIN, so a missing one is compared as an
                ' empty string: transactions with no aRemoveAdditional row are kept when this
                ' box is empty.
                .Parameters.AddWithValue("@RemoveAdditionalJobNumber", txtJobNumber.Text).Value = "%" & txtJobNumber.Text & "%"
                .Parameters.AddWithValue("@ContactFirstName", txtFirstName.Text).Value = "%" & txtFirstName.Text & "%"
                .Parameters.AddWithValue("@ContactLastName", txtLastName.Text).Value = "%" & txtLastName.Text & "%"
                ' The category has no wildcards, so this LIKE only matches the exact text "Welding
                ' consumable".
                .Parameters.AddWithValue("@AssetCategoryDescription", "Welding consumable").Value = "Welding consumable"
            End With

            Dim da As New SqlDataAdapter(cmd)
            ' The single table filled here becomes band 0 of the grid. Its column names come from
            ' the SELECT list and are the keys used in dg_InitializeLayout and dg_InitializeRow.
            da.Fill(tds, "tTransactions")
            cn.Close()
        End Using

        dg.DataSource = tds
        dg.DataBind()

    End Sub

    ''' <summary>
    ''' Runs when the grid binds its data. Every Columns(...) key here must match a column name in
    ''' Populate_dg's SELECT, so renaming a column in the query means changing these lookups as
    ''' well.
    ''' </summary>
    Private Sub dg_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dg.InitializeLayout
        dg.DisplayLayout.Bands(0).Columns("AssetID").Hidden = True

        dg.DisplayLayout.Bands(0).Columns("LocationDescription").PerformAutoResize()
        dg.DisplayLayout.Bands(0).Columns("LocationDescription").Header.Caption = "Location"
        dg.DisplayLayout.Bands(0).Columns("LocationDescription").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

        dg.DisplayLayout.Bands(0).Columns("TransactionDate").PerformAutoResize()
        dg.DisplayLayout.Bands(0).Columns("TransactionDate").Header.Caption = "Date"
        ' Shows day/month/year and a 24-hour time, keeping the time part that the query's date
        ' range works with.
        dg.DisplayLayout.Bands(0).Columns("TransactionDate").Format = "dd/MM/yyyy HH:mm:ss"
        dg.DisplayLayout.Bands(0).Columns("TransactionDate").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

        dg.DisplayLayout.Bands(0).Columns("AssetNo").PerformAutoResize()
        dg.DisplayLayout.Bands(0).Columns("AssetNo").Header.Caption = "Item No"
        dg.DisplayLayout.Bands(0).Columns("AssetNo").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

        dg.DisplayLayout.Bands(0).Columns("AssetTypeDescription").PerformAutoResize()
        dg.DisplayLayout.Bands(0).Columns("AssetTypeDescription").Header.Caption = "Asset Type"
        dg.DisplayLayout.Bands(0).Columns("AssetTypeDescription").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

        dg.DisplayLayout.Bands(0).Columns("TransactionComments").PerformAutoResize()
        ' The comments column is captioned as a quantity and right-aligned like a number.
        ' dg_InitializeRow shortens each value to its first word.
        dg.DisplayLayout.Bands(0).Columns("TransactionComments").Header.Caption = "Qty"
        dg.DisplayLayout.Bands(0).Columns("TransactionComments").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        dg.DisplayLayout.Bands(0).Columns("TransactionComments").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right

        dg.DisplayLayout.Bands(0).Columns("ContactFirstName").PerformAutoResize()
        dg.DisplayLayout.Bands(0).Columns("ContactFirstName").Header.Caption = "First Name"
        dg.DisplayLayout.Bands(0).Columns("ContactFirstName").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

        dg.DisplayLayout.Bands(0).Columns("ContactLastName").PerformAutoResize()
        dg.DisplayLayout.Bands(0).Columns("ContactLastName").Header.Caption = "Last Name"
        dg.DisplayLayout.Bands(0).Columns("ContactLastName").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

        dg.DisplayLayout.Bands(0).Columns("RemoveAdditionalJobNumber").PerformAutoResize()
        dg.DisplayLayout.Bands(0).Columns("RemoveAdditionalJobNumber").Header.Caption = "Job No."
        dg.DisplayLayout.Bands(0).Columns("RemoveAdditionalJobNumber").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

        dg.DisplayLayout.Bands(0).Columns("RemoveAdditionalWelderNumber").PerformAutoResize()
        dg.DisplayLayout.Bands(0).Columns("RemoveAdditionalWelderNumber").Header.Caption = "Welder No."
        dg.DisplayLayout.Bands(0).Columns("RemoveAdditionalWelderNumber").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

    End Sub

    ''' <summary>
    ''' Runs for each row as it is initialised. A non-empty comment is replaced by the text before
    ''' its first space, so "5 rods issued" shows as "5". A comment with no space stays whole, and a
    ''' null or empty one is left untouched.
    ''' </summary>
    Private Sub dg_InitializeRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeRowEventArgs) Handles dg.InitializeRow
        If Not String.IsNullOrEmpty(Convert.ToString(e.Row.Cells("TransactionComments").Value)) Then
            Dim strSplit As String()
            strSplit = Split(CStr(e.Row.Cells("TransactionComments").Value), " ")
            e.Row.Cells("TransactionComments").Value = strSplit(0)
        End If

    End Sub

    ''' <summary>
    ''' The date strings are built in day/month/year order. On the 17th of March, for example, the
    ''' range is 01/03 to 17/03 of the current year. The grid is then filled at once with these
    ''' defaults and empty text filters.
    ''' </summary>
    Private Sub frmWeldingConsumableSummary_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        dtFrom.Value = Format(Now, "01/MM/yyyy")
        dtTo.Value = Format(Now, "dd/MM/yyyy")
        SplitContainer1.SplitterDistance = 80

        Call Populate_dg()
    End Sub

    ''' <summary>
    ''' Reruns the same query with the current dates and filter boxes, and rebinds the grid to the
    ''' new result.
    ''' </summary>
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Call Populate_dg()

    End Sub

    Private Sub PrintToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripMenuItem1.Click
        ' A new dialog is created each time, so its FileName starts empty. If the user cancels,
        ' the empty check below skips the export.
        SaveFileDialog = New SaveFileDialog
        SaveFileDialog.Filter = "Excel File|*.xls|All Files|*.*"
        SaveFileDialog.FilterIndex = 0
        SaveFileDialog.Title = "Save Excel File"
        SaveFileDialog.ShowDialog()
        If SaveFileDialog.FileName <> "" Then CreateReport(SaveFileDialog.FileName)

    End Sub
    ''' <summary>
    ''' Exports the grid as it is bound and formatted to the chosen path. The wait cursor is shown
    ''' while this runs. Any exception is reported in a message box instead of being passed to the
    ''' caller, and Finally restores the cursor whether or not the export succeeds.
    ''' </summary>
    Private Sub CreateReport(ByVal strFilelocation As String)
        'start waiting
        Cursor.Current = Cursors.WaitCursor

        Try
            Call UltraGridExcelExporter1.Export(dg, strFilelocation)

        Catch ex As Exception
            MessageBox.Show("Create Report :" & ex.Message)
        Finally
            'stop waiting
            Cursor.Current = Cursors.Default
        End Try

    End Sub

End Class

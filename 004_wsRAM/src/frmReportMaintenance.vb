' Builds the maintenance report form: on load it fills a customer list and an asset list, mirrors
' the parent form's window state and defaults the date range to the last seven days. The explorer
' bar's "Open" item passes the chosen asset and dates through the shared ApplicationVariables
' fields to a report viewer. The "Excel" item fills the grid dg with maintenance transactions
' filtered by asset prefix, customer prefix and whole days, then saves it to a file. While the
' grid binds, each row gets three extra values from separate queries: a check-in date, a check-out
' date and a running maintenance count.
Imports System.Drawing.Printing
Imports System.Drawing.Bitmap
Imports System.IO
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports System.Data.SqlClient

Public Class frmReportMaintenance

    ''' <summary>
    ''' Only the constructor that takes a form sets this; Load reads its WindowState, so the form
    ''' must be built through that constructor.
    ''' </summary>
    Dim FormParent As Form
#Region "Excel Export"

    ''' <summary>
    ''' Reused for every Excel export; the filter and restore-directory options are set again on
    ''' each "Excel" click.
    ''' </summary>
    Private WithEvents SaveFileDialog1 As New SaveFileDialog()
    ''' <summary>
    ''' Writes the grid dg to a workbook file in ExportToExcel.
    ''' </summary>
    Private WithEvents UltraGridExcelExporter1 As New Infragistics.Win.UltraWinGrid.ExcelExport.UltraGridExcelExporter

#End Region

#Region "Constructor"

    Public Sub New(ByRef frm As Form)

        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        FormParent = frm
    End Sub
    ''' <summary>
    ''' FormParent stays Nothing here, while Load reads FormParent.WindowState.
    ''' </summary>
    Public Sub New()

        InitializeComponent()

    End Sub


#End Region

#Region "Populating"

    ''' <summary>
    ''' Binds the asset combo so that its Value is an AssetID (used by "Open" and set by btnAsset)
    ''' and its Text is an AssetNo (used as a prefix filter in Populategrid).
    ''' </summary>
    Private Sub PopulateAsset()
        Try
            Dim ds As DataSet
            ds = clsDatabaseFunctions.AssetGetDataset("", False)
            Me.cbAsset.DataSource = (ds.Tables(0))
            Me.cbAsset.ValueMember = "AssetID"
            Me.cbAsset.DisplayMember = "AssetNo"
            cbAsset.DataBind()
        Catch ex As Exception
            MessageBox.Show("Error PopulateAsset " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Hides columns 0 to 10 and 12 to 29 by index, leaving column 11 and any column past 29
    ''' visible; this relies on the asset table having at least 30 columns in a fixed order.
    ''' </summary>
    Private Sub cbAsset_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbAsset.InitializeLayout
        cbAsset.DisplayLayout.Bands(0).Columns(0).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(1).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(2).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(3).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(4).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(5).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(6).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(7).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(8).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(9).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(10).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(12).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(13).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(14).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(15).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(16).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(17).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(18).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(19).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(20).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(21).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(22).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(23).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(24).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(25).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(26).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(27).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(28).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(29).Hidden = True

    End Sub

    Private Sub PopulateCustomers()

        Dim Sql_string As String
        Dim ds As New DataSet

        Try

            ' Lists only active companies whose type is named Customer, sorted by name, so the
            ' combo's order matches the SQL order.
            Sql_string = "SELECT xCompanies.CompanyID, xCompanies.CompanyName FROM xCompanies INNER JOIN xCompanyTypes ON xCompanies.CompanyTypeID = xCompanyTypes.CompanyTypeID WHERE (xCompanyTypes.CompanyTypeName = N'Customer') AND (xCompanies.CompanyIsActive = 1) ORDER BY xCompanies.CompanyName"

            ' The connection is closed when the Using block ends, but the DataSet keeps the filled
            ' rows, so binding after the block still works.
            Using Conn As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)

                Dim command As New SqlClient.SqlCommand(Sql_string, Conn)
                Conn.Open()

                Dim da As New SqlClient.SqlDataAdapter(command)
                da.Fill(ds, "xCompanies")

            End Using

            ' Text shows CompanyName, which Populategrid matches as a name prefix; the CompanyID
            ' value is not read anywhere in this form.
            Me.cmbCustomer.DataSource = (ds.Tables(0))
            Me.cmbCustomer.ValueMember = "CompanyID"
            Me.cmbCustomer.DisplayMember = "CompanyName"
            cmbCustomer.DataBind()

        Catch ex As Exception
            MessageBox.Show("Error Populating PopulateCustomers :" & ex.Message)
        End Try

    End Sub
    Private Sub cmbCustomer_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbCustomer.InitializeLayout

        cmbCustomer.DisplayLayout.Bands(0).Columns("CompanyID").Hidden = True
        ' The ID column is hidden and the name column is widened so that long company names fit in
        ' the drop-down.
        cmbCustomer.DisplayLayout.Bands(0).Columns("CompanyName").Width = 350

    End Sub
#End Region

#Region "Buttons"

    Private Sub btnAsset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAsset.Click
        Try
            ' Reset to 0 before the dialog, so a value that is still 0 afterwards is read as no
            ' selection and the combo keeps its current asset.
            ApplicationVariables.gAssetID = 0
            Using frm As New frmAssetSelect
                frm.ShowDialog()
            End Using
            If ApplicationVariables.gAssetID <> 0 Then
                cbAsset.Value = ApplicationVariables.gAssetID
            End If
        Catch ex As Exception
            MessageBox.Show("Error btnAsset_Click " & ex.Message)
        End Try
    End Sub

#End Region

    Private Sub frmReportMaintenance_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        ' Matches the parent's maximized state; any other parent state, minimized included, opens
        ' this form as Normal.
        If FormParent.WindowState = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Maximized
        Else
            Me.WindowState = FormWindowState.Normal
        End If

        PopulateCustomers()
        PopulateAsset()

        ' Defaults to the past week with current clock times; Populategrid then widens the range
        ' to whole days, from 00:00:00 on the start day to 23:59:59 on the end day.
        dtFrom.Value = Now.AddDays(-7)
        dtTo.Value = Now

        ' Items(1) is the Excel item; it is shown only when the customer setting is MELVIMEX.
        Select Case Settings.Customer

            Case "MELVIMEX"
                ' Groups and items are looked up by the group key and by position, so reordering
                ' the bar's items changes which one is toggled.
                UltraExplorerBar1.Groups.Item("Maintenance Reports").Items(1).Visible = True
            Case Else
                UltraExplorerBar1.Groups.Item("Maintenance Reports").Items(1).Visible = False

        End Select


    End Sub

    Private Sub UltraExplorerBar1_ItemClick(sender As Object, e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            Dim strReport As String

            ' Dispatch uses the item's visible text, so renaming an item in the designer stops its
            ' branch from running.
            strReport = e.Item.Text

            Select Case strReport
                Case "Open"
                    ' These shared fields carry the selection to the viewer, which is created
                    ' next; they must be set before it is shown.
                    ApplicationVariables.gAssetID = cbAsset.Value
                    ApplicationVariables.gdtFrom = dtFrom.Value
                    ApplicationVariables.gdtTo = dtTo.Value

                    Dim frm As New frmReportsViewer("")

                    frm.ShowDialog()
                    ' Dispose is reached only if ShowDialog returns normally; an exception skips
                    ' it and goes to the message box below.
                    frm.Dispose()
                Case "Excel"
                    ' The grid is filled before the save dialog opens, so it is refreshed even
                    ' when the user cancels; a failure rethrown from Populategrid is reported by
                    ' this method's Catch.
                    Populategrid()

                    SaveFileDialog1.Filter = "xls files (*.xls)|*.xls|All files (*.*)|*.*"
                    SaveFileDialog1.FilterIndex = 1
                    SaveFileDialog1.RestoreDirectory = True

                    If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                        Dim strFileName As String
                        strFileName = SaveFileDialog1.FileName
                        ExportToExcel(strFileName)
                    End If
            End Select

        Catch ex As Exception
            MessageBox.Show("Error Action Bar " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Exports whatever dg currently holds, including the three computed columns filled in
    ''' InitializeRow.
    ''' </summary>
    Private Sub ExportToExcel(ByVal strFileName As String)
        Dim saveExportPath As String

        saveExportPath = strFileName
        Try


            ' Call the Export method of the UltraGridExcelExporter.
            UltraGridExcelExporter1.Export(dg, saveExportPath)


        Catch ex As IOException

            If ex.Message.Contains("it is being used by another process.") Then
            End If
            ' File errors, such as the target workbook being open elsewhere, show only their
            ' message; any other error shows the full exception text.
            MsgBox(ex.Message)

        Catch ex As Exception

            ' For all other exceptions, display the message
            ' returned from the exception.
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Fills dg with one row per maintenance transaction that matches both combos' text as prefixes
    ''' and falls within the date range; empty combo text matches every asset or customer.
    ''' </summary>
    Private Sub Populategrid()

        Try

            Dim ds As DataSet

            ' The "Maintenance" type is resolved to its ID once and embedded in the query, rather
            ' than joined by name.
            Dim intTransactionTypeID As Long = clsDatabaseFunctions.TransactionTypeID("Maintenance")

            ' Quotes in the combo text are doubled so they stay inside the LIKE literal. The Date
            ' and Time columns are text formatted on the server (styles 103 and 108), while the
            ' raw TransactionDate is kept for the per-row lookups. Difference is dirty dried
            ' weight minus clean dried weight, for example 12.5 - 10.0 = 2.5.
            ds = clsGeneralMethods.returnSQLDataset("SELECT eaTransaction.TransactionDate, xCompanies.CompanyName AS Customer, eaAsset.AssetNo AS Asset, eaAssetType.AssetTypeName AS Description, " _
            & "CONVERT(varchar, eaTransaction.TransactionDate, 103) AS Date, CONVERT(varchar, eaTransaction.TransactionDate, 108) AS Time, aTransactionInfo.TransactionInfoNumber AS [Filter Box], aTransactionInfo.TransactionInfoModel AS [Model], " _
            & "aTransactionInfo.TransactionInfoMachine AS Machine, aTransactionInfo.TransactionInfoAirHumidity AS [Air Humidity], aTransactionInfo.TransactionInfoDirtyWetWgt AS [DW Wgt], aTransactionInfo.TransactionInfoDirtyDriedWgt AS [DD Wgt], " _
            & "aTransactionInfo.TransactionInfoDirtyDriedBackPressure AS [DD Back Pressure], aTransactionInfo.TransactionInfoDirtyDriedHumidity AS [DD Humidity], aTransactionInfo.TransactionInfoCleanDriedWgt AS [CD Wgt], " _
            & "aTransactionInfo.TransactionInfoCleanDriedBackPressure AS [CD Back Pressure], aTransactionInfo.TransactionInfoCleanDriedHumidity AS [CD Humidity], aTransactionInfo.TransactionInfoDirtyDriedWgt - aTransactionInfo.TransactionInfoCleanDriedWgt AS Difference, " _
            & "aTransactionInfo.TransactionInfoStartHours AS [Start Hrs], aTransactionInfo.TransactionInfoEndHours AS [End Hrs], xContacts.ContactLastName + ', ' + xContacts.ContactFirstName AS [Serviced By], eaTransaction.TransactionInvoice AS Invoice, " _
            & "eaTransaction.TransactionPO AS PO, eaTransaction.TransactionCost AS Cost, eaCondition.ConditionDescription AS Condition, eaTransaction.TransactionComments FROM eaTransaction INNER JOIN aTransactionInfo ON eaTransaction.TransactionID = aTransactionInfo.TransactionID " _
            & "INNER JOIN xCompanies ON aTransactionInfo.CustomerID = xCompanies.CompanyID INNER JOIN xContacts ON eaTransaction.ContactID = xContacts.ContactID INNER JOIN eaReason ON eaTransaction.ReasonID = eaReason.ReasonID INNER JOIN eaAsset ON eaTransaction.AssetID = eaAsset.AssetID " _
            & "INNER JOIN eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID INNER JOIN eaCondition ON eaAsset.ConditionID = eaCondition.ConditionID WHERE (eaAsset.AssetNo LIKE N'" & cbAsset.Text.Replace("'", "''") & "%') AND (eaTransaction.TransactionTypeID = " & intTransactionTypeID & ") " _
           & "AND (xCompanies.CompanyName LIKE '" & cmbCustomer.Text.Replace("'", "''") & "%') AND (eaTransaction.TransactionDate BETWEEN CONVERT(DATETIME, '" & Format(dtFrom.Value, "yyyy-MM-dd") & " 00:00:00',102) AND CONVERT(DATETIME, '" & Format(dtTo.Value, "yyyy-MM-dd") & " 23:59:59', 102))", "eaTransaction")

            ' These columns are added empty before binding so the grid creates cells for them;
            ' InitializeRow fills them as each row is bound.
            ds.Tables(0).Columns.Add("Date Scan In", GetType(String))
            ds.Tables(0).Columns.Add("Date Scan Out", GetType(String))
            ds.Tables(0).Columns.Add("Filter Use Tally", GetType(Integer))

            Me.dg.DataSource = ds
            dg.DataBind()

        Catch ex As Exception
            ' Rethrows with the original stack so the "Excel" handler reports the failure and
            ' skips the save dialog.
            Throw
        End Try

    End Sub
    Private Sub dg_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dg.InitializeLayout

        ' Hidden from view but still read by InitializeRow, so the column must remain in the
        ' query.
        dg.DisplayLayout.Bands(0).Columns("TransactionDate").Hidden = True

    End Sub

    ''' <summary>
    ''' Runs three database queries for every row bound, so a result of N rows costs 3N extra round
    ''' trips. All three queries match by asset number and anchor on this row's transaction time.
    ''' </summary>
    Private Sub dg_InitializeRow(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeRowEventArgs) Handles dg.InitializeRow

        e.Row.Cells("Date Scan In").Value = GetCheckInDate(e.Row.Cells("Asset").Value, e.Row.Cells("TransactionDate").Value)
        e.Row.Cells("Date Scan Out").Value = GetCheckOutDate(e.Row.Cells("Asset").Value, e.Row.Cells("TransactionDate").Value)
        e.Row.Cells("Filter Use Tally").Value = GetTally(e.Row.Cells("Asset").Value, e.Row.Cells("TransactionDate").Value)

    End Sub

    ''' <summary>
    ''' Finds the newest "Check In" for the asset between one minute before the maintenance and now.
    ''' For a maintenance at 10:30 the window opens at 10:29, and sorting descending with top(1)
    ''' takes the latest match. If nothing matches, the maintenance date itself is returned,
    ''' formatted dd/MM/yyyy.
    ''' </summary>
    Private Function GetCheckInDate(ByVal strAsset As String, ByVal dtDate As Date) As String

        Dim strsql As String
        Dim strCheckInDate As String = ""

        strsql = "SELECT top(1) eaTransaction.TransactionDate FROM eaTransaction INNER JOIN eaTransactionTypes ON eaTransaction.TransactionTypeID = eaTransactionTypes.TransactionTypeID INNER JOIN eaAsset ON eaTransaction.AssetID = eaAsset.AssetID " _
        & "WHERE (eaTransactionTypes.TransactionTypeDescription = @TransactionTypeDescription) AND (eaAsset.AssetNo = @AssetNo) AND " _
         & " (eaTransaction.TransactionDate BETWEEN " _
      & "CONVERT(DATETIME, '" & Format(dtDate.AddMinutes(-1), "yyyy-MM-dd HH:mm:ss") & "', 102) AND " _
      & "CONVERT(DATETIME, '" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "', 102)) " _
      & "ORDER BY eaTransaction.TransactionDate DESC"

        Using Conn As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)

            Dim command As New SqlClient.SqlCommand(strsql, Conn)

            Conn.Open()

            ' AddWithValue already stores the value; the trailing assignment sets the same value
            ' again.
            command.Parameters.AddWithValue("@AssetNo", strAsset).Value = strAsset
            command.Parameters.AddWithValue("@TransactionTypeDescription", "Check In").Value = "Check In"

            Dim reader As SqlClient.SqlDataReader = command.ExecuteReader()


            While reader.Read


                If reader.Item(0) IsNot DBNull.Value Then
                    strCheckInDate = Format(reader.Item(0), "dd/MM/yyyy")
                End If

            End While

            reader.Close()
            Conn.Close()

        End Using

        ' Unlike the check-out lookup, this always returns a date, falling back to the maintenance
        ' day.
        If String.IsNullOrEmpty(strCheckInDate) = True Then
            strCheckInDate = Format(dtDate, "dd/MM/yyyy")
        End If

        Return strCheckInDate

    End Function

    ''' <summary>
    ''' Finds the earliest "Check Out" for the asset from one minute after the maintenance up to
    ''' now, using ascending order with top(1). LIKE with no wildcard in the parameter matches the
    ''' description as a whole. If nothing is found, the result is an empty string, which leaves the
    ''' Date Scan Out cell blank.
    ''' </summary>
    Private Function GetCheckOutDate(ByVal strAsset As String, ByVal dtDate As Date) As String

        Dim strsql As String
        Dim strCheckOutDate As String = ""

        strsql = "SELECT top(1) eaTransaction.TransactionDate FROM eaTransaction INNER JOIN eaTransactionTypes ON eaTransaction.TransactionTypeID = eaTransactionTypes.TransactionTypeID INNER JOIN eaAsset ON eaTransaction.AssetID = eaAsset.AssetID " _
         & "WHERE (eaTransactionTypes.TransactionTypeDescription LIKE @TransactionTypeDescription) AND (eaAsset.AssetNo = @AssetNo) AND (eaTransaction.TransactionDate BETWEEN " _
      & "CONVERT(DATETIME, '" & Format(dtDate.AddMinutes(+1), "yyyy-MM-dd HH:mm:ss") & "', 102) AND " _
        & "CONVERT(DATETIME, '" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "', 102)) " _
        & "ORDER BY eaTransaction.TransactionDate"

        Using Conn As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)

            Dim command As New SqlClient.SqlCommand(strsql, Conn)

            Conn.Open()

            command.Parameters.AddWithValue("@AssetNo", strAsset).Value = strAsset
            command.Parameters.AddWithValue("@TransactionTypeDescription", "Check Out").Value = "Check Out"

            Dim reader As SqlClient.SqlDataReader = command.ExecuteReader()

            While reader.Read

                If reader.Item(0) IsNot DBNull.Value Then
                    strCheckOutDate = Format(reader.Item(0), "dd/MM/yyyy")
                End If

            End While

            reader.Close()
            Conn.Close()

        End Using

        Return strCheckOutDate

    End Function

    ''' <summary>
    ''' Counts every "Maintenance" transaction for the asset from 2000-01-01 up to one minute past
    ''' this row's time, so the row counts itself. An asset's third maintenance therefore shows 3.
    ''' </summary>
    Private Function GetTally(ByVal strAsset As String, ByVal dtDate As Date) As Integer

        Dim strsql As String
        Dim intTally As Integer = 0

        strsql = "SELECT eaTransaction.TransactionDate, eaAsset.AssetNo, eaTransactionTypes.TransactionTypeDescription FROM eaTransaction INNER JOIN eaTransactionTypes ON eaTransaction.TransactionTypeID = eaTransactionTypes.TransactionTypeID INNER JOIN eaAsset ON eaTransaction.AssetID = eaAsset.AssetID " _
         & "WHERE (eaTransactionTypes.TransactionTypeDescription LIKE @TransactionTypeDescription) AND (eaAsset.AssetNo = @AssetNo) AND (eaTransaction.TransactionDate BETWEEN " _
      & "CONVERT(DATETIME, '2000-01-01 00:00:00', 102) AND " _
       & "CONVERT(DATETIME, '" & Format(dtDate.AddMinutes(+1), "yyyy-MM-dd HH:mm:ss") & "', 102))"

        Using Conn As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)

            Dim command As New SqlClient.SqlCommand(strsql, Conn)

            Conn.Open()

            command.Parameters.AddWithValue("@AssetNo", strAsset).Value = strAsset
            command.Parameters.AddWithValue("@TransactionTypeDescription", "Maintenance").Value = "Maintenance"

            Dim reader As SqlClient.SqlDataReader = command.ExecuteReader()

            ' Each row read adds one to the count; only rows with a null date are skipped.
            While reader.Read

                If reader.Item(0) IsNot DBNull.Value Then
                    intTally = intTally + 1

                End If

            End While

            reader.Close()
            Conn.Close()

        End Using

        Return intTally

    End Function

End Class

' Lists check-out transactions of the inventory asset numbered "fuel" within a date range,
' optionally narrowed to one contact, and can export them to an Excel file. On load the contact
' dropdown is filled and the range defaults to the last 30 days. The grid stays empty until Search
' runs Populate_dg, which queries the database and passes the rows to CreateDataset to be reshaped
' into date, time, customer, code and fuel columns. Export writes whatever dg currently shows.
' Contact selection is shared with frmEmployeeSelect through the global gEmployeeID.
Imports CrystalDecisions
Imports ZenlaRixBusinessFramework.DatabaseConfiguration
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports ZenlaRixBusinessFramework.DatabaseConfiguration.clsGeneralMethods
Imports System.Data.SqlClient
Imports CrystalDecisions.ReportSource

Public Class frmReportFuelConsumableTransactions

    ''' <summary>
    ''' Set only by the constructor that takes a form. The Load handler reads its WindowState, so
    ''' the form must be opened through that constructor.
    ''' </summary>
    Private FormParent As Form
    ''' <summary>
    ''' A new dialog is created for each export request.
    ''' </summary>
    Private WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog

    Sub New(ByRef frm As Form)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.FormParent = frm
    End Sub

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub PopulateEmployees()
        Try
            ' Loads active contacts with ContactIsEmployee = 0, joined to their salutation. The
            ' column names here must match those referenced in cbEmployee_InitializeLayout.
            Dim ds As DataSet = returnSQLDataset("SELECT xContacts.ContactID, xContacts.ContactCode, " & _
                                            "xContacts.ContactPosition, " & _
                                            "xContacts.ContactFirstName, " & _
                                            "xContacts.ContactLastName, " & _
                                            "xContacts.ContactInitials, " & _
                                            "xContacts.ContactPhone1, " & _
                                            "xContacts.ContactPhone2, " & _
                                            "xContacts.ContactMobile, " & _
                                            "xContacts.ContactFax, " & _
                                            "xContacts.ContactEmail, " & _
                                            "xContacts.ContactNote, " & _
                                            "xContacts.ContactIsActive, " & _
                                            "xSalutation.SalutationName, " & _
                                            "xContacts.CompanyID, xContacts.DepartmentID " & _
                                            "FROM xContacts " & _
                                            "INNER JOIN xSalutation " & _
                                            "ON xContacts.SalutationID = xSalutation.SalutationID " & _
                                            "WHERE(xContacts.ContactIsEmployee = 0) And (xContacts.ContactIsActive = 1)", "table1")

            ' The dropdown value is ContactID, which Populate_dg reads back as the filter, while
            ' the text shown is the first name. If this fails, the message box reports it and the
            ' dropdown keeps its previous contents.
            Me.cbEmployee.DataSource = ds
            Me.cbEmployee.ValueMember = "ContactID"
            Me.cbEmployee.DisplayMember = "ContactFirstName"
            Me.cbEmployee.DataBind()
        Catch ex As Exception
            MessageBox.Show("Error Populating PopulateEmployees " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Leaves only code, first name and last name visible in the dropdown list. Each column named
    ''' here must exist in the dataset bound by PopulateEmployees.
    ''' </summary>
    Private Sub cbEmployee_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbEmployee.InitializeLayout
        '------------------------------------------------
        'Assign the columns to be displayed in dropdown
        '------------------------------------------------
        With Me.cbEmployee.DisplayLayout.Bands(0)

            .Columns("ContactID").Hidden = True
            .Columns("ContactCode").Width = 150
            .Columns("ContactCode").Header.Caption = "Code"

            .Columns("ContactPosition").Hidden = True
            .Columns("ContactFirstName").Width = 200

            .Columns("ContactFirstName").Header.Caption = "First Name"

            .Columns("ContactLastName").Width = 200
            .Columns("ContactLastName").Header.Caption = "Last Name"

            .Columns("ContactInitials").Hidden = True
            .Columns("ContactPhone1").Hidden = True
            .Columns("ContactPhone2").Hidden = True
            .Columns("ContactMobile").Hidden = True
            .Columns("ContactFax").Hidden = True
            .Columns("ContactEmail").Hidden = True
            .Columns("ContactNote").Hidden = True
            .Columns("ContactIsActive").Hidden = True
            .Columns("SalutationName").Hidden = True
            .Columns("CompanyID").Hidden = True
            .Columns("DepartmentID").Hidden = True
        End With
    End Sub

    ''' <summary>
    ''' Builds a new single-table dataset with one output row per input row, kept in query order.
    ''' The transaction timestamp becomes separate date and time strings, and the fuel quantity is
    ''' taken from the comment text.
    ''' </summary>
    Private Function CreateDataset(ByVal dsData As DataSet) As DataSet
        Dim ds As New DataSet
        Dim dt As New DataTable
        Dim dr As DataRow
        Dim strData() As String
        Dim dc1 As New DataColumn("Date", Type.GetType("System.String"))
        Dim dc2 As New DataColumn("Time", Type.GetType("System.String"))
        Dim dc3 As New DataColumn("Customer", Type.GetType("System.String"))
        Dim dc4 As New DataColumn("Code", Type.GetType("System.String"))
        Dim dc5 As New DataColumn("Fuel", Type.GetType("System.Int32"))


        dt.Columns.Add(dc1)
        dt.Columns.Add(dc2)
        dt.Columns.Add(dc3)
        dt.Columns.Add(dc4)
        dt.Columns.Add(dc5)

        For counter As Integer = 0 To dsData.Tables(0).Rows.Count - 1
            dr = dt.NewRow()

            ' Format gives day-first text, so 5 March 2:05 pm becomes "05/03/yyyy" with the year,
            ' and the next line gives "14:05:00".
            dr("Date") = Format(dsData.Tables(0).Rows(counter).Item("TransactionDate"), "dd/MM/yyyy")
            dr("Time") = Format(dsData.Tables(0).Rows(counter).Item("TransactionDate"), "HH:mm:ss")
            dr("Customer") = dsData.Tables(0).Rows(counter).Item("ContactFirstName")
            dr("Code") = dsData.Tables(0).Rows(counter).Item("ContactCode")


            ' find the the fuel in the string
            strData = Split(CStr(dsData.Tables(0).Rows(counter).Item("TransactionComments")), " Item")
            ' With no " Item" marker in the comment, Split returns one element and fuel is
            ' recorded as 0.
            If strData.Length = 1 Then
                dr("Fuel") = 0
            Else
                ' Only the text before the first " Item" is converted. For "25 Item ...",
                ' strData(0) is "25", which gives 25. Text there that CInt cannot convert throws,
                ' and Populate_dg's handler reports it.
                dr("Fuel") = CInt(strData(0))
            End If

            dt.Rows.Add(dr)
        Next
        ds.Tables.Add(dt)
        Return ds
    End Function


    Private Sub Populate_dg()
        Dim strSQL As String
        Dim ds As New DataSet
        Dim ContactID, TransactionTypeID As Long
        ' This lookup is outside the Try, so an exception raised here reaches the caller instead
        ' of the message box.
        TransactionTypeID = clsDatabaseFunctions.TransactionTypeID("Check Out")
        Try
            ' A Value that converts to 0 selects the query without a contact filter. CLng(Nothing)
            ' is 0, so an empty dropdown does the same.
            ContactID = CLng(cbEmployee.Value)
            If ContactID = 0 Then
                strSQL = "SELECT eaAsset.AssetNo, eaTransaction.TransactionDate, xContacts.ContactFirstName, xContacts.ContactCode, " & _
                    "eaTransaction.TransactionComments, iInventory.InventoryUnit " & _
                    "FROM eaTransaction INNER JOIN eaAsset ON eaTransaction.AssetID = eaAsset.AssetID INNER JOIN " & _
                    "xContacts ON eaTransaction.ContactID = xContacts.ContactID INNER JOIN iInventory ON eaAsset.AssetID = iInventory.AssetID " & _
                    "WHERE (eaAsset.AssetNo = @AssetNo) AND (eaTransaction.TransactionTypeID = @TransactionTypeID) " & _
                    "AND (eaTransaction.TransactionDate BETWEEN @DateFrom AND @DateTo) " & _
                    "ORDER BY eaTransaction.TransactionDate"
            Else
                strSQL = "SELECT eaAsset.AssetNo, eaTransaction.TransactionDate, xContacts.ContactFirstName, xContacts.ContactCode, " & _
                                  "eaTransaction.TransactionComments, iInventory.InventoryUnit " & _
                                  "FROM eaTransaction INNER JOIN eaAsset ON eaTransaction.AssetID = eaAsset.AssetID INNER JOIN " & _
                                  "xContacts ON eaTransaction.ContactID = xContacts.ContactID INNER JOIN iInventory ON eaAsset.AssetID = iInventory.AssetID " & _
                                  "WHERE (eaAsset.AssetNo = @AssetNo) AND (eaTransaction.TransactionTypeID = @TransactionTypeID) AND (xContacts.ContactID = @ContactID) AND " & _
                                  " (eaTransaction.TransactionDate BETWEEN @DateFrom AND @DateTo) " & _
                                  "ORDER BY eaTransaction.TransactionDate"

            End If

            Using sqlConnection1 As New SqlConnection(gConnectionString)
                Dim cmd As SqlCommand

                cmd = New SqlCommand(strSQL, sqlConnection1)

                sqlConnection1.Open()
                With cmd
                    ' @ContactID is added even when the chosen query does not reference it. SQL
                    ' Server ignores parameters the statement does not use.
                    .Parameters.AddWithValue("@ContactID", ContactID).Value = ContactID
                    .Parameters.AddWithValue("@TransactionTypeID", TransactionTypeID).Value = TransactionTypeID
                    .Parameters.AddWithValue("@AssetNo", "fuel").Value = "fuel"
                    .Parameters.AddWithValue("@DateFrom", CDate(calFrom.Value).Date)
                    ' Adding 86399 seconds to midnight gives 23:59:59, so BETWEEN covers the whole
                    ' last day. A To date of 5 March includes transactions up to 5 March 23:59:59.
                    .Parameters.AddWithValue("@DateTo", CDate(calTo.Value).Date.AddSeconds(86399))
                End With

                Dim da As New SqlDataAdapter(cmd)
                ' This table is Tables(0), which is the table CreateDataset reads.
                da.Fill(ds, "tTransactions")
                sqlConnection1.Close()
            End Using
            ' The grid is only rebound when everything above succeeds. Any exception is reported,
            ' and the grid keeps its previous rows.
            dg.DataSource = CreateDataset(ds)
            dg.DataBind()
        Catch ex As Exception
            MessageBox.Show("Error Populating Populate_dg " & ex.Message)
        End Try


    End Sub

    Private Sub btnEmployee_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnEmployee.Click
        ' Cleared before the dialog so a value left from an earlier selection is not applied
        ' again. Only a nonzero value present after the dialog closes changes the dropdown.
        gEmployeeID = 0
        Dim frm As New frmEmployeeSelect()
        frm.ShowDialog()
        frm.Dispose()
        If gEmployeeID <> 0 Then
            cbEmployee.Value = gEmployeeID
        End If
    End Sub

    Private Sub frmReportCheckOutEmployee_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The form copies the parent's maximized or normal state.
        If Me.FormParent.WindowState = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Maximized
        Else
            Me.WindowState = FormWindowState.Normal
        End If
        PopulateEmployees()
        ' Sets the default range: From is 30 days before now and To is now. Populate_dg uses only
        ' the date parts of both.
        calFrom.Value = Now.AddDays(-30)
        calTo.Value = Now
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            Dim strTextCaption As String
            strTextCaption = e.Item.Text
            ' Only the item captioned exactly "Export Excel" does anything; other items are
            ' ignored.
            Select Case strTextCaption

                Case "Export Excel"
                    SaveFileDialog = New System.Windows.Forms.SaveFileDialog
                    SaveFileDialog.Filter = "Excel File|*.xls|All Files|*.*"
                    SaveFileDialog.FilterIndex = 0
                    SaveFileDialog.Title = "Save Excel File"
                    SaveFileDialog.ShowDialog()
                    ' A cancelled dialog leaves FileName empty, so nothing is exported.
                    If SaveFileDialog.FileName <> "" Then
                        CreateReport(SaveFileDialog.FileName)
                    End If

            End Select
        Catch ex As Exception
            MessageBox.Show("Error Action Bar " & ex.Message)
        End Try

    End Sub

    Private Sub CreateReport(ByVal strFilelocation As String)
        ' The wait cursor is restored in Finally, whether the export succeeds or fails.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Try
            ' Exports the rows currently bound to dg, which come from the last search that
            ' completed.
            Me.UltraGridExcelExporter1.Export(Me.dg, strFilelocation)
        Catch ex As Exception
            MessageBox.Show("Create Report :" & ex.Message)
        Finally
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Each click queries again using the current dropdown value and dates.
    ''' </summary>
    Private Sub btnSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSearch.Click
        Populate_dg()
    End Sub
End Class

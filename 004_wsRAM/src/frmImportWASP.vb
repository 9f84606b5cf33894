' Copies assets, inventory items and contacts from two external SQL Server databases into the
' application's own database. btnStart_Click takes the two connection strings from the text boxes,
' starts the asset, inventory and customer workers together, and then pumps messages until each
' RunWorkerCompleted handler has set its completion flag. Each DoWork reads the source rows and
' reshapes them into an in-memory DataTable whose column names are the ones Import or
' ImportCustomer read. It then passes those rows one at a time to that method, which finds or
' creates every lookup record before inserting the item or contact. Import is shared by the asset
' and inventory workers and runs under one lock, and progress reaches the form only through
' ReportProgress and the ProgressChanged handlers.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports ZenlaRixBusinessFramework

''' <summary>
''' Reads assets, inventory items and customers from two WASP databases and writes them into the
''' asset register. Each kind runs on its own BackgroundWorker with its own progress group.
''' </summary>
Public Class frmImportWASP
    ''' <summary>
    ''' Copied from the asset text box in btnStart_Click just before the workers start. Both the
    ''' asset worker and the customer worker open their source connection with it, so contacts are
    ''' read from the same database as assets.
    ''' </summary>
    Private m_strWASPAssetConnection As String
    ''' <summary>
    ''' Copied from the inventory text box in btnStart_Click. Only the inventory worker reads it.
    ''' </summary>
    Private m_strWASPInventoryConnection As String
    ''' <summary>
    ''' Passed as the picture argument of AssetInsert on both Import paths. The single-asset path
    ''' sets it to Nothing just before its insert, and the inventory path passes the field as it
    ''' stands at that moment.
    ''' </summary>
    Private m_objAssetPicture As Byte()
    ''' <summary>
    ''' Import holds this lock for all of its work. The asset and inventory workers run at the same
    ''' time and both create shared records such as the region, categories, manufacturers and types.
    ''' The lock makes each get-then-insert finish before the other worker does its own lookup, so
    ''' both workers cannot see the same record missing and insert it twice.
    ''' </summary>
    Private ReadOnly m_objImportLock As New Object
    ''' <summary>
    ''' btnStart_Click clears all three flags before starting the workers and polls them in its wait
    ''' loop. Each RunWorkerCompleted handler sets its own flag on the UI thread, whether the run
    ''' finished, was cancelled or failed.
    ''' </summary>
    Dim m_blnAssetComplete As Boolean
    Dim m_blnInventoryComplete As Boolean
    Dim m_blnCustomerComplete As Boolean

#Region " Import Asset "

    ''' <summary>
    ''' frmImportWASP_Load turns on WorkerReportsProgress and WorkerSupportsCancellation. Without
    ''' them, the ReportProgress calls in DoWork and the CancelAsync calls would throw
    ''' InvalidOperationException.
    ''' </summary>
    Private WithEvents bg_Import_Asset As New BackgroundWorker

    ''' <summary>
    ''' RunWorkerAsync throws if the worker is already busy. btnStart_Click disables the Start
    ''' button before calling this, so a click handled during its DoEvents loop cannot start the
    ''' worker a second time.
    ''' </summary>
    Private Sub bg_Import_Asset_Start()
        bg_Import_Asset.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' CancelAsync only raises CancellationPending. DoWork notices it at its next per-row check, so
    ''' a row already inside Import finishes writing first.
    ''' </summary>
    Private Sub bg_Import_Asset_Cancel()
        bg_Import_Asset.CancelAsync()
    End Sub

    ''' <summary>
    ''' Runs on a thread-pool thread and makes two passes. The first pass maps every source asset
    ''' into a new table with the shared import layout. The second pass sends each mapped row to
    ''' Import as an "Asset". Each pass reports its own 0 to 100 progress run. An exception is
    ''' rethrown so that RunWorkerCompleted receives it as e.Error.
    ''' </summary>
    Private Sub bg_Import_Asset_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bg_Import_Asset.DoWork
        Dim strSQL As String
        Dim Asset As System.Data.DataSet
        Dim SQLConnection_WASP_Asset As SqlConnection
        Dim SQLConnection_ZenlaRix As SqlConnection
        Dim SQLResultsSet As New System.Data.DataSet
        Dim SQLResultsTable As DataTable
        Dim SQLResultsRow As DataRow

        Dim SQLResultsColumn_Region As DataColumn
        Dim SQLResultsColumn_Zone As DataColumn
        Dim SQLResultsColumn_Site As DataColumn
        Dim SQLResultsColumn_Location As DataColumn
        Dim SQLResultsColumn_Department As DataColumn
        Dim SQLResultsColumn_Category As DataColumn
        Dim SQLResultsColumn_Type As DataColumn
        Dim SQLResultsColumn_Model As DataColumn
        Dim SQLResultsColumn_Manufacturer As DataColumn
        Dim SQLResultsColumn_AssetNumber As DataColumn
        Dim SQLResultsColumn_Barcode As DataColumn
        Dim SQLResultsColumn_SerialNumber As DataColumn
        Dim SQLResultsColumn_Notes As DataColumn
        Dim SQLResultsColumn_Qty As DataColumn
        Dim SQLResultsColumn_Quantity As DataColumn
        Dim SQLResultsColumn_Min As DataColumn
        Dim SQLResultsColumn_Max As DataColumn
        Dim SQLResultsColumn_ReOrder As DataColumn
        Dim SQLResultsColumn_Packet As DataColumn

        Try

            ' The source side uses the connection string chosen on the form, and the target side
            ' uses ApplicationVariables.gConnectionString. Both connections are opened here and
            ' stay open for the whole run, so every Import call reuses the same target connection.
            SQLConnection_WASP_Asset = New SqlConnection(m_strWASPAssetConnection)
            SQLConnection_ZenlaRix = New SqlConnection(ApplicationVariables.gConnectionString)

            SQLConnection_WASP_Asset.Open()
            SQLConnection_ZenlaRix.Open()

            strSQL = "SELECT sites.site_name AS Site, location.description AS Location, departments.name AS Department, category.description AS Category, item.description AS Type, item.model AS Model, manufacturer.name AS Manufacturer, asset.asset_tag AS [Asset Number], asset.serial_number AS [Serial Number]  FROM asset INNER JOIN item ON asset.item_id = item.item_id INNER JOIN location ON asset.location_id = location.location_id INNER JOIN sites ON location.site_id = sites.site_id INNER JOIN manufacturer ON item.manufacturer_id = manufacturer.manufacturer_id INNER JOIN departments ON asset.department_id = departments.department_id INNER JOIN category ON item.category_id = category.category_id WHERE (asset.is_disposed = 'F') ORDER BY asset.asset_id"
            ' Only this assignment reaches the command. Compared with the line above, it takes the
            ' location code and the item number as Type. is_disposed = 'F' leaves out disposed
            ' assets, and the inner joins drop any asset that lacks a matching item, location,
            ' site, manufacturer, department or category row.
            strSQL = "SELECT sites.site_name AS Site, location.code AS Location, departments.name AS Department, category.description AS Category, item.item_number AS Type, item.model AS Model, manufacturer.name AS Manufacturer, asset.asset_tag AS [Asset Number], asset.serial_number AS [Serial Number] FROM asset INNER JOIN item ON asset.item_id = item.item_id INNER JOIN location ON asset.location_id = location.location_id INNER JOIN sites ON location.site_id = sites.site_id INNER JOIN manufacturer ON item.manufacturer_id = manufacturer.manufacturer_id INNER JOIN departments ON asset.department_id = departments.department_id INNER JOIN category ON item.category_id = category.category_id WHERE (asset.is_disposed = 'F') ORDER BY asset.asset_id"

            Dim sqlCmd As New SqlCommand(strSQL, SQLConnection_WASP_Asset)
            Dim SQLAdapter As New SqlDataAdapter(sqlCmd)
            Asset = New DataSet
            ' Fill loads every matching row into memory before anything is written to the target.
            ' The rows are later read through Tables(0), not through the table name given here.
            SQLAdapter.Fill(Asset, "tTransactions")

            ' The columns below carry exactly the names Import reads with dr("..."). Renaming one
            ' here without changing Import makes that lookup throw inside Import, which then
            ' returns the error text for every row. Every column is typed String, so numbers
            ' assigned later are stored as text and converted back in Import.
            SQLResultsTable = New DataTable

            SQLResultsColumn_Region = New DataColumn("Region", System.Type.GetType("System.String"))
            SQLResultsColumn_Zone = New DataColumn("Zone", System.Type.GetType("System.String"))
            SQLResultsColumn_Site = New DataColumn("Site", System.Type.GetType("System.String"))
            SQLResultsColumn_Location = New DataColumn("Location", System.Type.GetType("System.String"))
            SQLResultsColumn_Department = New DataColumn("Department", System.Type.GetType("System.String"))
            SQLResultsColumn_Category = New DataColumn("Category", System.Type.GetType("System.String"))
            SQLResultsColumn_Type = New DataColumn("Type", System.Type.GetType("System.String"))
            SQLResultsColumn_Model = New DataColumn("Model", System.Type.GetType("System.String"))
            SQLResultsColumn_Manufacturer = New DataColumn("Manufacturer", System.Type.GetType("System.String"))
            SQLResultsColumn_AssetNumber = New DataColumn("Asset Number", System.Type.GetType("System.String"))
            SQLResultsColumn_Barcode = New DataColumn("Barcode", System.Type.GetType("System.String"))
            SQLResultsColumn_SerialNumber = New DataColumn("Serial Number", System.Type.GetType("System.String"))
            SQLResultsColumn_Notes = New DataColumn("Additional Information", System.Type.GetType("System.String"))
            SQLResultsColumn_Qty = New DataColumn("Qty", System.Type.GetType("System.String"))
            SQLResultsColumn_Quantity = New DataColumn("Quantity", System.Type.GetType("System.String"))
            SQLResultsColumn_Min = New DataColumn("Min", System.Type.GetType("System.String"))
            SQLResultsColumn_Max = New DataColumn("Max", System.Type.GetType("System.String"))
            SQLResultsColumn_ReOrder = New DataColumn("Reorder", System.Type.GetType("System.String"))
            SQLResultsColumn_Packet = New DataColumn("Packet", System.Type.GetType("System.String"))

            ' Import reads each column by name, so the order of these Add calls has no effect on
            ' the import.
            SQLResultsTable.Columns.Add(SQLResultsColumn_Region)
            SQLResultsTable.Columns.Add(SQLResultsColumn_Zone)
            SQLResultsTable.Columns.Add(SQLResultsColumn_Site)
            SQLResultsTable.Columns.Add(SQLResultsColumn_Location)
            SQLResultsTable.Columns.Add(SQLResultsColumn_Department)
            SQLResultsTable.Columns.Add(SQLResultsColumn_Category)
            SQLResultsTable.Columns.Add(SQLResultsColumn_Type)
            SQLResultsTable.Columns.Add(SQLResultsColumn_Model)
            SQLResultsTable.Columns.Add(SQLResultsColumn_Manufacturer)
            SQLResultsTable.Columns.Add(SQLResultsColumn_AssetNumber)
            SQLResultsTable.Columns.Add(SQLResultsColumn_Barcode)
            SQLResultsTable.Columns.Add(SQLResultsColumn_SerialNumber)
            SQLResultsTable.Columns.Add(SQLResultsColumn_Notes)
            SQLResultsTable.Columns.Add(SQLResultsColumn_Qty)
            SQLResultsTable.Columns.Add(SQLResultsColumn_Quantity)
            SQLResultsTable.Columns.Add(SQLResultsColumn_Min)
            SQLResultsTable.Columns.Add(SQLResultsColumn_Max)
            SQLResultsTable.Columns.Add(SQLResultsColumn_ReOrder)
            SQLResultsTable.Columns.Add(SQLResultsColumn_Packet)

            ' This count is the progress denominator for the first pass. The loop body only runs
            ' when the count is at least 1, so the percentage calculation never divides by zero.
            Dim intTotalRecords As Integer = Asset.Tables(0).Rows.Count
            Dim intProcessedRecords As Integer = 0

            For Each dr As DataRow In Asset.Tables(0).Rows

                intProcessedRecords += 1

                ' 100 * 1 / 3 gives the Double 33.33, which is converted to the Integer 33 for
                ' ReportProgress. The last row gives 100 * 3 / 3 = 100, so the value stays within
                ' 0 to 100. The status text appends the running count, for example "Getting Asset
                ' Records...2".
                bg_Import_Asset.ReportProgress(100 * intProcessedRecords / intTotalRecords, "Getting Asset Records..." & intProcessedRecords.ToString)

                ' The check runs after reporting and before mapping. A cancel here keeps the rows
                ' mapped so far, and the second loop then stops on its first row, before any
                ' Import call.
                If bg_Import_Asset.CancellationPending Then
                    bg_Import_Asset.ReportProgress(100 * intProcessedRecords / intTotalRecords, "Cancelling...")
                    Exit For
                End If

                ' Every asset row gets the same fixed region, zone and site text, so Import files
                ' all imported assets under that one target site. The source site name survives
                ' only as the prefix of Location.
                Dim Region As String = "W.A."
                Dim Zone As String = "Northgate Ridge"
                Dim Site As String = "HME Tool Store"

                Dim Location As String
                If dr("Location") Is DBNull.Value Then
                    Location = ""
                Else
                    Location = dr("Location")
                End If
                ' The source site is prefixed so that equal location codes at different source
                ' sites stay distinct under the single target site. Source site "North" with
                ' location "Bay 3" gives "North:Bay 3", and a null location gives "North:".
                Location = dr("Site") & ":" & Location

                Dim Department As String
                If dr("Department") Is DBNull.Value Then
                    ' A null department becomes "DEFAULT". Import then looks that name up, or
                    ' creates it, like any other department.
                    Department = "DEFAULT"
                Else
                    Department = dr("Department")
                End If

                Dim Category As String = dr("Category")

                Dim Type As String
                If dr("Type") Is DBNull.Value Then
                    Type = ""
                Else
                    Type = dr("Type")
                End If

                Dim Model As String
                If dr("Model") Is DBNull.Value Then
                    Model = ""
                Else
                    Model = dr("Model")
                End If

                Dim Manufacturer As String = dr("Manufacturer")
                Dim AssetNumber As String = dr("Asset Number")
                ' The barcode is empty for every asset row. Import still writes it through its
                ' post-insert update of the new asset.
                Dim Barcode As String = ""
                Dim SerialNumber As String
                If dr("Serial Number") Is DBNull.Value Then
                    SerialNumber = ""
                Else
                    SerialNumber = dr("Serial Number")
                End If
                Dim Notes As String = ""

                ' Qty is written as 1 for every asset row. Import's asset path converts dr("Qty")
                ' back to 1 and only inserts an asset when the value equals 1.
                Dim Qty As String = 1

                Dim SQLResultsRow_Results As DataRow

                SQLResultsRow_Results = SQLResultsTable.NewRow()

                ' The values are trimmed here and trimmed again in Import. Either trim alone gives
                ' the same stored text.
                SQLResultsRow_Results.Item("Region") = Trim(Region)
                SQLResultsRow_Results.Item("Zone") = Trim(Zone)
                SQLResultsRow_Results.Item("Site") = Trim(Site)
                SQLResultsRow_Results.Item("Location") = Trim(Location)
                SQLResultsRow_Results.Item("Department") = Trim(Department)
                SQLResultsRow_Results.Item("Category") = Trim(Category)
                SQLResultsRow_Results.Item("Type") = Trim(Type)
                SQLResultsRow_Results.Item("Model") = Trim(Model)
                SQLResultsRow_Results.Item("Manufacturer") = Trim(Manufacturer)
                SQLResultsRow_Results.Item("Asset Number") = Trim(AssetNumber)
                SQLResultsRow_Results.Item("Barcode") = Trim(Barcode)
                SQLResultsRow_Results.Item("Serial Number") = Trim(SerialNumber)
                SQLResultsRow_Results.Item("Additional Information") = Trim(Notes)
                ' Quantity, Min, Max, Reorder and Packet are all 1 for assets. Import's asset path
                ' reads only Qty; the other columns matter only on the inventory path.
                SQLResultsRow_Results.Item("Qty") = 1
                SQLResultsRow_Results.Item("Quantity") = 1
                SQLResultsRow_Results.Item("Min") = 1
                SQLResultsRow_Results.Item("Max") = 1
                SQLResultsRow_Results.Item("Reorder") = 1
                SQLResultsRow_Results.Item("Packet") = 1

                SQLResultsTable.Rows.Add(SQLResultsRow_Results)

            Next
            ' Adding the finished table to the empty set makes it Tables(0) for the second pass.
            SQLResultsSet.Tables.Add(SQLResultsTable)

            ' Resetting the counter and retaking the total makes the progress bar restart at 0 for
            ' the import pass, with the status text changing to "Importing Asset Records...".
            intProcessedRecords = 0

            intTotalRecords = SQLResultsSet.Tables(0).Rows.Count

            For Each dr As DataRow In SQLResultsSet.Tables(0).Rows

                intProcessedRecords += 1

                bg_Import_Asset.ReportProgress(100 * intProcessedRecords / intTotalRecords, "Importing Asset Records..." & intProcessedRecords.ToString)

                If bg_Import_Asset.CancellationPending Then
                    bg_Import_Asset.ReportProgress(100 * intProcessedRecords / intTotalRecords, "Cancelling...")
                    Exit For
                End If

                ' Import catches its own exceptions and returns a message, which is not read here,
                ' so a failing row does not stop the loop. Only failures outside Import, such as
                ' opening a connection or running the query, end the worker with an error.
                Import(SQLConnection_ZenlaRix, dr, "Asset")
            Next

            ' After leaving either loop on a cancel, the flag is still set. This sets e.Cancel so
            ' RunWorkerCompleted reports "Task Cancelled!" rather than success, and moves the bar
            ' to 100 with "Cancelled.".
            If bg_Import_Asset.CancellationPending Then
                e.Cancel = True
                bg_Import_Asset.ReportProgress(100, "Cancelled.")
                Exit Sub
            End If

            Exit Sub

        Catch ex As Exception
            ' The rethrow runs the Finally block first. The exception then reaches
            ' BackgroundWorker, which passes it to RunWorkerCompleted as e.Error.
            Throw

        Finally
            ' Runs on success, cancel and error alike, closing and disposing both connections that
            ' were opened for the run.
            SQLConnection_WASP_Asset.Close()
            SQLConnection_ZenlaRix.Close()
            SQLConnection_WASP_Asset.Dispose()
            SQLConnection_ZenlaRix.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Runs on the UI thread with the values passed to ReportProgress. The DoWork formula keeps the
    ''' percentage between 0 and 100 before it is assigned to the progress bar.
    ''' </summary>
    Private Sub bg_Import_Asset_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bg_Import_Asset.ProgressChanged
        lblStatusAsset.Text = CType(e.UserState, String)
        lblPercentageAsset.Text = e.ProgressPercentage.ToString & "% complete."
        pgProgressAsset.Value = e.ProgressPercentage
    End Sub

    ''' <summary>
    ''' Error is checked before Cancelled, so a run that failed shows "Error occurred!". The flag is
    ''' set on every outcome; otherwise the wait loop in btnStart_Click would never end.
    ''' </summary>
    Private Sub bg_Import_Asset_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bg_Import_Asset.RunWorkerCompleted
        If e.Error IsNot Nothing Then
            lblStatusAsset.Text = "Error occurred!"
        ElseIf e.Cancelled Then
            lblStatusAsset.Text = "Task Cancelled!"
        Else
            lblStatusAsset.Text = "Asset Import Completed!"
        End If
        m_blnAssetComplete = True
    End Sub

#End Region

#Region " Import Customer "

    Private WithEvents bg_Import_Customer As New BackgroundWorker

    Private Sub bg_Import_Customer_Start()
        bg_Import_Customer.RunWorkerAsync()
    End Sub

    Private Sub bg_Import_Customer_Cancel()
        bg_Import_Customer.CancelAsync()
    End Sub

    ''' <summary>
    ''' Works like the asset worker but reads contacts through the asset connection string. It fills
    ''' a contact-shaped table and sends each row to ImportCustomer.
    ''' </summary>
    Private Sub bg_Import_Customer_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bg_Import_Customer.DoWork
        Dim strSQL As String
        Dim Customer As System.Data.DataSet
        Dim SQLConnection_WASP_Asset As SqlConnection
        Dim SQLConnection_ZenlaRix As SqlConnection
        Dim SQLResultsSet As New System.Data.DataSet
        Dim SQLResultsTable As DataTable
        Dim SQLResultsRow As DataRow

        Dim SQLResultsColumn_Company As DataColumn
        Dim SQLResultsColumn_Code As DataColumn
        Dim SQLResultsColumn_FirstName As DataColumn
        Dim SQLResultsColumn_LastName As DataColumn
        Dim SQLResultsColumn_Department As DataColumn
        Dim SQLResultsColumn_Salutation As DataColumn
        Dim SQLResultsColumn_Email As DataColumn
        Dim SQLResultsColumn_Mobile As DataColumn
        Dim SQLResultsColumn_Phone As DataColumn
        Dim SQLResultsColumn_Notes As DataColumn

        Dim Company As String
        Dim Code As String
        Dim FirstName As String
        Dim LastName As String
        Dim Department As String
        Dim Salutation As String
        Dim Email As String
        Dim Mobile As String
        Dim Phone As String
        Dim Notes As String

        Try

            SQLConnection_WASP_Asset = New SqlConnection(m_strWASPAssetConnection)
            SQLConnection_ZenlaRix = New SqlConnection(ApplicationVariables.gConnectionString)

            SQLConnection_WASP_Asset.Open()
            SQLConnection_ZenlaRix.Open()

            strSQL = "SELECT customer_id, customer_number AS Code, name AS Name, company_name AS Company, email AS Email, department AS Department, record_status FROM customer WHERE (customer_number <> '') AND (record_status = 1) ORDER BY customer_id"
            ' Only this second assignment is sent to the database; the query above it is
            ' overwritten before use.
            strSQL = "SELECT customer_id, customer_number AS Code, name AS Name, company_name AS Company, email AS Email, department AS Department, record_status FROM customer WHERE (customer_number <> '') ORDER BY customer_id"

            ' The query keeps rows whose customer_number is not empty. Rows with a NULL number are
            ' also left out, because comparing NULL with '' is not true. Ordering by customer_id
            ' keeps the import order stable.
            Dim sqlCmd As New SqlCommand(strSQL, SQLConnection_WASP_Asset)
            Dim SQLAdapter As New SqlDataAdapter(sqlCmd)
            Customer = New DataSet
            SQLAdapter.Fill(Customer, "customer")

            SQLResultsTable = New DataTable

            ' These names must match the ones ImportCustomer reads with dr("..."), such as "First
            ' Name" and "Last Name". A mismatch makes that lookup throw inside ImportCustomer, and
            ' the row is not imported.
            SQLResultsColumn_Company = New DataColumn("Company", System.Type.GetType("System.String"))
            SQLResultsColumn_Code = New DataColumn("Code", System.Type.GetType("System.String"))
            SQLResultsColumn_FirstName = New DataColumn("First Name", System.Type.GetType("System.String"))
            SQLResultsColumn_LastName = New DataColumn("Last Name", System.Type.GetType("System.String"))
            SQLResultsColumn_Department = New DataColumn("Department", System.Type.GetType("System.String"))
            SQLResultsColumn_Salutation = New DataColumn("Salutation", System.Type.GetType("System.String"))
            SQLResultsColumn_Email = New DataColumn("Email", System.Type.GetType("System.String"))
            SQLResultsColumn_Mobile = New DataColumn("Mobile", System.Type.GetType("System.String"))
            SQLResultsColumn_Phone = New DataColumn("Phone", System.Type.GetType("System.String"))
            SQLResultsColumn_Notes = New DataColumn("Note", System.Type.GetType("System.String"))

            SQLResultsTable.Columns.Add(SQLResultsColumn_Company)
            SQLResultsTable.Columns.Add(SQLResultsColumn_Code)
            SQLResultsTable.Columns.Add(SQLResultsColumn_FirstName)
            SQLResultsTable.Columns.Add(SQLResultsColumn_LastName)
            SQLResultsTable.Columns.Add(SQLResultsColumn_Department)
            SQLResultsTable.Columns.Add(SQLResultsColumn_Salutation)
            SQLResultsTable.Columns.Add(SQLResultsColumn_Email)
            SQLResultsTable.Columns.Add(SQLResultsColumn_Mobile)
            SQLResultsTable.Columns.Add(SQLResultsColumn_Phone)
            SQLResultsTable.Columns.Add(SQLResultsColumn_Notes)

            ' Same progress rule as the asset worker: 100 * processed / total, with total at least
            ' 1 whenever the loop body runs.
            Dim intTotalRecords As Integer = Customer.Tables(0).Rows.Count
            Dim intProcessedRecords As Integer = 0

            For Each dr As DataRow In Customer.Tables(0).Rows

                intProcessedRecords += 1

                bg_Import_Customer.ReportProgress(100 * intProcessedRecords / intTotalRecords, "Getting Customer Records..." & intProcessedRecords.ToString)

                If bg_Import_Customer.CancellationPending Then
                    bg_Import_Customer.ReportProgress(100 * intProcessedRecords / intTotalRecords, "Cancelling...")
                    Exit For
                End If

                ' A null company becomes an empty string. ImportCustomer then treats the row as
                ' having no company and does not create one.
                If dr("Company") Is DBNull.Value Then
                    Company = ""
                Else
                    Company = dr("Company")
                End If
                ' Code is copied without a DBNull check. The query has already dropped rows with
                ' an empty or NULL customer number.
                Code = dr("Code")

                ' Split without a delimiter splits on spaces. The first word becomes the first
                ' name, and the remaining words, separated by spaces, become the last name. For
                ' example, "Mary Ann Smith" gives "Mary" and "Ann Smith", and "A B C D" gives "A"
                ' and "B C D".
                Dim FullName() As String = Split(dr("Name"))
                ' Split with the default space delimiter keeps empty entries. "Ann  Lee" with two
                ' spaces splits into "Ann", "" and "Lee", which hits Case 3 and gives the last
                ' name " Lee". ImportCustomer trims that to "Lee". An empty name splits into one
                ' empty entry, giving an empty first name, and ImportCustomer then skips the row.
                Select Case FullName.Length
                    Case 1
                        FirstName = FullName(0)
                        LastName = ""
                    Case 2
                        FirstName = FullName(0)
                        LastName = FullName(1)
                    Case 3
                        FirstName = FullName(0)
                        LastName = FullName(1) & " " & FullName(2)
                    Case Is > 3
                        FirstName = FullName(0)
                        LastName = String.Join(" ", FullName, 1, FullName.Length - 1)
                End Select

                If dr("Department") Is DBNull.Value Then
                    Department = ""
                Else
                    Department = dr("Department")
                End If

                ' Every row gets the same salutation text. ImportCustomer rejects a row with an
                ' empty salutation, so this value lets each row pass that check and links all
                ' imported contacts to one salutation record.
                Salutation = "."

                If dr("Email") Is DBNull.Value Then
                    Email = ""
                Else
                    Email = dr("Email")
                End If

                ' Mobile and Phone are always empty here, so ImportCustomer stores empty strings
                ' for both.
                Mobile = ""
                Phone = ""
                Notes = "Imported from WASP"


                Dim SQLResultsRow_Results As DataRow

                SQLResultsRow_Results = SQLResultsTable.NewRow()

                SQLResultsRow_Results.Item("Company") = Company
                SQLResultsRow_Results.Item("Code") = Code
                SQLResultsRow_Results.Item("First Name") = FirstName
                SQLResultsRow_Results.Item("Last Name") = LastName
                SQLResultsRow_Results.Item("Department") = Department
                SQLResultsRow_Results.Item("Salutation") = Salutation
                SQLResultsRow_Results.Item("Email") = Email
                SQLResultsRow_Results.Item("Mobile") = Mobile
                SQLResultsRow_Results.Item("Phone") = Phone
                SQLResultsRow_Results.Item("Note") = Notes

                SQLResultsTable.Rows.Add(SQLResultsRow_Results)

            Next
            SQLResultsSet.Tables.Add(SQLResultsTable)

            intProcessedRecords = 0

            intTotalRecords = SQLResultsSet.Tables(0).Rows.Count

            For Each dr As DataRow In SQLResultsSet.Tables(0).Rows

                intProcessedRecords += 1

                ' The second pass restarts the progress at 0 before each row is handed to
                ' ImportCustomer.
                bg_Import_Customer.ReportProgress(100 * intProcessedRecords / intTotalRecords, "Importing Asset Records..." & intProcessedRecords.ToString)

                If bg_Import_Customer.CancellationPending Then
                    bg_Import_Customer.ReportProgress(100 * intProcessedRecords / intTotalRecords, "Cancelling...")
                    Exit For
                End If

                ' ImportCustomer catches its own exceptions and returns a message that is not read
                ' here, so one bad contact does not stop the loop.
                ImportCustomer(SQLConnection_ZenlaRix, dr, "Asset")
            Next

            ' Marks the run as cancelled when either loop exited on a pending cancel, as in the
            ' asset worker.
            If bg_Import_Customer.CancellationPending Then
                e.Cancel = True
                bg_Import_Customer.ReportProgress(100, "Cancelled.")
                Exit Sub
            End If

            Exit Sub

        Catch ex As Exception
            Throw

        Finally
            SQLConnection_WASP_Asset.Close()
            SQLConnection_ZenlaRix.Close()
            SQLConnection_WASP_Asset.Dispose()
            SQLConnection_ZenlaRix.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Updates the customer labels and progress bar on the UI thread with the values reported by
    ''' the customer worker.
    ''' </summary>
    Private Sub bg_Import_Customer_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bg_Import_Customer.ProgressChanged
        lblStatusCustomer.Text = CType(e.UserState, String)
        lblPercentageCustomer.Text = e.ProgressPercentage.ToString & "% complete."
        pgProgressCustomer.Value = e.ProgressPercentage
    End Sub

    ''' <summary>
    ''' Sets m_blnCustomerComplete on every outcome so that the wait loop in btnStart_Click can
    ''' finish.
    ''' </summary>
    Private Sub bg_Import_Customer_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bg_Import_Customer.RunWorkerCompleted
        If e.Error IsNot Nothing Then
            lblStatusCustomer.Text = "Error occurred!"
        ElseIf e.Cancelled Then
            lblStatusCustomer.Text = "Task Cancelled!"
        Else
            lblStatusCustomer.Text = "Task Completed!"
        End If
        m_blnCustomerComplete = True
    End Sub

#End Region

#Region " Import Inventory "

    Private WithEvents bg_Import_Inventory As New BackgroundWorker

    Private Sub bg_Import_Inventory_Start()
        bg_Import_Inventory.RunWorkerAsync()
    End Sub

    Private Sub bg_Import_Inventory_Cancel()
        bg_Import_Inventory.CancelAsync()
    End Sub

    ''' <summary>
    ''' Follows the same two-pass pattern as the asset worker but reads the inventory connection. It
    ''' passes "Consumables" to Import, so each row takes Import's inventory branch and also creates
    ''' an inventory record.
    ''' </summary>
    Private Sub bg_Import_Inventory_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bg_Import_Inventory.DoWork
        Dim strSQL As String
        Dim Asset As System.Data.DataSet
        Dim SQLConnection_WASP_Asset As SqlConnection
        Dim SQLConnection_ZenlaRix As SqlConnection
        Dim SQLResultsSet As New System.Data.DataSet
        Dim SQLResultsTable As DataTable
        Dim SQLResultsRow As DataRow

        Dim SQLResultsColumn_Region As DataColumn
        Dim SQLResultsColumn_Zone As DataColumn
        Dim SQLResultsColumn_Site As DataColumn
        Dim SQLResultsColumn_Location As DataColumn
        Dim SQLResultsColumn_Department As DataColumn
        Dim SQLResultsColumn_Category As DataColumn
        Dim SQLResultsColumn_Type As DataColumn
        Dim SQLResultsColumn_Model As DataColumn
        Dim SQLResultsColumn_Manufacturer As DataColumn
        Dim SQLResultsColumn_AssetNumber As DataColumn
        Dim SQLResultsColumn_Barcode As DataColumn
        Dim SQLResultsColumn_SerialNumber As DataColumn
        Dim SQLResultsColumn_Notes As DataColumn
        Dim SQLResultsColumn_Qty As DataColumn
        Dim SQLResultsColumn_Quantity As DataColumn
        Dim SQLResultsColumn_Min As DataColumn
        Dim SQLResultsColumn_Max As DataColumn
        Dim SQLResultsColumn_ReOrder As DataColumn
        Dim SQLResultsColumn_Packet As DataColumn

        Try

            SQLConnection_WASP_Asset = New SqlConnection(m_strWASPInventoryConnection)
            SQLConnection_ZenlaRix = New SqlConnection(ApplicationVariables.gConnectionString)

            SQLConnection_WASP_Asset.Open()
            SQLConnection_ZenlaRix.Open()

            ' Selects only items whose type name is Inventory and whose item number is not empty.
            ' The item number becomes Asset Number, the description becomes Type, and the item's
            ' default location supplies Location. The stock columns supply Quantity, Min, Max and
            ' Reorder. The inner joins drop items that lack a default location, site, category or
            ' manufacturer.
            strSQL = "SELECT item.item_id, item.item_number AS [Asset Number], item.description AS Type, location.description AS Location, sites.site_name AS Site, category.description AS Category, manufacturer.name AS Manufacturer, " &
                     "item.reorder_qty AS Reorder, item.min_stock_level AS Min, item.max_stock_level AS Max, item.qty_available AS Quantity FROM item INNER JOIN location ON item.default_location_id = location.location_id " &
                     "INNER JOIN item_type ON item.item_type = item_type.item_type_id INNER JOIN sites ON location.site_id = sites.site_id INNER JOIN category ON item.category_id = category.category_id " &
                     "INNER JOIN manufacturer ON item.manufacturer_id = manufacturer.manufacturer_id WHERE (item_type.item_type_name = N'Inventory') AND (item.item_number <> '') ORDER BY item.item_id"
            Dim sqlCmd As New SqlCommand(strSQL, SQLConnection_WASP_Asset)
            Dim SQLAdapter As New SqlDataAdapter(sqlCmd)
            Asset = New DataSet
            SQLAdapter.Fill(Asset, "tTransactions")

            SQLResultsTable = New DataTable

            SQLResultsColumn_Region = New DataColumn("Region", System.Type.GetType("System.String"))
            SQLResultsColumn_Zone = New DataColumn("Zone", System.Type.GetType("System.String"))
            SQLResultsColumn_Site = New DataColumn("Site", System.Type.GetType("System.String"))
            SQLResultsColumn_Location = New DataColumn("Location", System.Type.GetType("System.String"))
            SQLResultsColumn_Department = New DataColumn("Department", System.Type.GetType("System.String"))
            SQLResultsColumn_Category = New DataColumn("Category", System.Type.GetType("System.String"))
            SQLResultsColumn_Type = New DataColumn("Type", System.Type.GetType("System.String"))
            SQLResultsColumn_Model = New DataColumn("Model", System.Type.GetType("System.String"))
            SQLResultsColumn_Manufacturer = New DataColumn("Manufacturer", System.Type.GetType("System.String"))
            SQLResultsColumn_AssetNumber = New DataColumn("Asset Number", System.Type.GetType("System.String"))
            SQLResultsColumn_Barcode = New DataColumn("Barcode", System.Type.GetType("System.String"))
            SQLResultsColumn_SerialNumber = New DataColumn("Serial Number", System.Type.GetType("System.String"))
            SQLResultsColumn_Notes = New DataColumn("Additional Information", System.Type.GetType("System.String"))
            SQLResultsColumn_Qty = New DataColumn("Qty", System.Type.GetType("System.String"))
            SQLResultsColumn_Quantity = New DataColumn("Quantity", System.Type.GetType("System.String"))
            SQLResultsColumn_Min = New DataColumn("Min", System.Type.GetType("System.String"))
            SQLResultsColumn_Max = New DataColumn("Max", System.Type.GetType("System.String"))
            SQLResultsColumn_ReOrder = New DataColumn("Reorder", System.Type.GetType("System.String"))
            SQLResultsColumn_Packet = New DataColumn("Packet", System.Type.GetType("System.String"))

            SQLResultsTable.Columns.Add(SQLResultsColumn_Region)
            SQLResultsTable.Columns.Add(SQLResultsColumn_Zone)
            SQLResultsTable.Columns.Add(SQLResultsColumn_Site)
            SQLResultsTable.Columns.Add(SQLResultsColumn_Location)
            SQLResultsTable.Columns.Add(SQLResultsColumn_Department)
            SQLResultsTable.Columns.Add(SQLResultsColumn_Category)
            SQLResultsTable.Columns.Add(SQLResultsColumn_Type)
            SQLResultsTable.Columns.Add(SQLResultsColumn_Model)
            SQLResultsTable.Columns.Add(SQLResultsColumn_Manufacturer)
            SQLResultsTable.Columns.Add(SQLResultsColumn_AssetNumber)
            SQLResultsTable.Columns.Add(SQLResultsColumn_Barcode)
            SQLResultsTable.Columns.Add(SQLResultsColumn_SerialNumber)
            SQLResultsTable.Columns.Add(SQLResultsColumn_Notes)
            SQLResultsTable.Columns.Add(SQLResultsColumn_Qty)
            SQLResultsTable.Columns.Add(SQLResultsColumn_Quantity)
            SQLResultsTable.Columns.Add(SQLResultsColumn_Min)
            SQLResultsTable.Columns.Add(SQLResultsColumn_Max)
            SQLResultsTable.Columns.Add(SQLResultsColumn_ReOrder)
            SQLResultsTable.Columns.Add(SQLResultsColumn_Packet)

            Dim intTotalRecords As Integer = Asset.Tables(0).Rows.Count
            Dim intProcessedRecords As Integer = 0

            For Each dr As DataRow In Asset.Tables(0).Rows

                intProcessedRecords += 1

                bg_Import_Inventory.ReportProgress(100 * intProcessedRecords / intTotalRecords, "Getting Inventory Records..." & intProcessedRecords.ToString)

                If bg_Import_Inventory.CancellationPending Then
                    bg_Import_Inventory.ReportProgress(100 * intProcessedRecords / intTotalRecords, "Cancelling...")
                    Exit For
                End If

                ' The zone and site differ from the asset worker's, so inventory lands under a
                ' separate target site. The region text is the same as the asset worker's, so both
                ' workers look up or create the same region, and the lock in Import keeps that
                ' from happening twice.
                Dim Region As String = "W.A."
                Dim Zone As String = "EASTERN PLAINS"
                Dim Site As String = "Warehouse"

                Dim Location As String
                If dr("Location") Is DBNull.Value Then
                    Location = ""
                Else
                    Location = dr("Location")
                End If
                ' Same prefixing as for assets: source site "Main" with location "Shelf 4" gives
                ' "Main:Shelf 4", and a null location gives "Main:".
                Location = dr("Site") & ":" & Location

                ' Every inventory row uses this one department name. Import looks it up and
                ' creates it on first use.
                Dim Department As String = "Default"

                Dim Category As String
                ' A null or empty category or manufacturer falls back to "Inventory" or "Unassigned".
                If dr("Category") Is DBNull.Value OrElse String.IsNullOrEmpty(dr("Category")) Then
                    Category = "Inventory"
                Else
                    Category = dr("Category")
                End If

                Dim Type As String
                If dr("Type") Is DBNull.Value Then
                    Type = ""
                Else
                    Type = dr("Type")
                End If

                ' The model is always empty for inventory. Import stores "." instead when it
                ' creates a new type from such a row.
                Dim Model As String = ""
                Dim Manufacturer As String
                If dr("Manufacturer") Is DBNull.Value OrElse String.IsNullOrEmpty(dr("Manufacturer")) Then
                    Manufacturer = "Unassigned"
                Else
                    Manufacturer = dr("Manufacturer")
                End If
                Dim AssetNumber As String = dr("Asset Number")
                Dim Barcode As String = ""
                Dim SerialNumber As String = ""
                Dim Notes As String = ""
                Dim Qty As String = 1

                Dim SQLResultsRow_Results As DataRow

                SQLResultsRow_Results = SQLResultsTable.NewRow()

                SQLResultsRow_Results.Item("Region") = Region
                SQLResultsRow_Results.Item("Zone") = Zone
                SQLResultsRow_Results.Item("Site") = Site
                SQLResultsRow_Results.Item("Location") = Location
                SQLResultsRow_Results.Item("Department") = Department
                SQLResultsRow_Results.Item("Category") = Category
                SQLResultsRow_Results.Item("Type") = Type
                SQLResultsRow_Results.Item("Model") = Model
                SQLResultsRow_Results.Item("Manufacturer") = Manufacturer
                SQLResultsRow_Results.Item("Asset Number") = AssetNumber
                SQLResultsRow_Results.Item("Barcode") = Barcode
                SQLResultsRow_Results.Item("Serial Number") = SerialNumber
                SQLResultsRow_Results.Item("Additional Information") = Notes
                SQLResultsRow_Results.Item("Qty") = 1
                ' The stock values are stored as text in the String columns, and a NULL stays
                ' DBNull. Import converts them back to Integer, so a fractional value is rounded
                ' at that point.
                SQLResultsRow_Results.Item("Quantity") = dr("Quantity")
                SQLResultsRow_Results.Item("Min") = dr("Min")
                SQLResultsRow_Results.Item("Max") = dr("Max")
                SQLResultsRow_Results.Item("Reorder") = dr("Reorder")
                ' Packet is 1 for every item. The Qty column is not read on the inventory path.
                SQLResultsRow_Results.Item("Packet") = 1

                SQLResultsTable.Rows.Add(SQLResultsRow_Results)

            Next
            SQLResultsSet.Tables.Add(SQLResultsTable)

            intProcessedRecords = 0

            intTotalRecords = SQLResultsSet.Tables(0).Rows.Count

            For Each dr As DataRow In SQLResultsSet.Tables(0).Rows

                intProcessedRecords += 1

                bg_Import_Inventory.ReportProgress(100 * intProcessedRecords / intTotalRecords, "Importing Inventory Records..." & intProcessedRecords.ToString)

                If bg_Import_Inventory.CancellationPending Then
                    bg_Import_Inventory.ReportProgress(100 * intProcessedRecords / intTotalRecords, "Cancelling...")
                    Exit For
                End If

                ' Any type other than "Asset" takes Import's inventory branch. Because the barcode
                ' is only read for "Asset", inventory rows are written with an empty barcode.
                Import(SQLConnection_ZenlaRix, dr, "Consumables")
            Next

            If bg_Import_Inventory.CancellationPending Then
                e.Cancel = True
                bg_Import_Inventory.ReportProgress(100, "Cancelled.")
                Exit Sub
            End If

            Exit Sub

        Catch ex As Exception
            Throw

        Finally
            SQLConnection_WASP_Asset.Close()
            SQLConnection_ZenlaRix.Close()
            SQLConnection_WASP_Asset.Dispose()
            SQLConnection_ZenlaRix.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Updates the inventory labels and progress bar on the UI thread with the values reported by
    ''' the inventory worker.
    ''' </summary>
    Private Sub bg_Import_Inventory_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bg_Import_Inventory.ProgressChanged
        lblStatusInventory.Text = CType(e.UserState, String)
        lblPercentageInventory.Text = e.ProgressPercentage.ToString & "% complete."
        pgProgressInventory.Value = e.ProgressPercentage
    End Sub

    ''' <summary>
    ''' Sets m_blnInventoryComplete on every outcome, which is one of the three conditions the start
    ''' loop waits for.
    ''' </summary>
    Private Sub bg_Import_Inventory_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bg_Import_Inventory.RunWorkerCompleted
        If e.Error IsNot Nothing Then
            lblStatusInventory.Text = "Error occurred!"
        ElseIf e.Cancelled Then
            lblStatusInventory.Text = "Task Cancelled!"
        Else
            lblStatusInventory.Text = "Task Completed!"
        End If
        m_blnInventoryComplete = True
    End Sub

#End Region

    ''' <summary>
    ''' Cleans up one mapped row and then finds or creates, in order, the region, zone, site,
    ''' location, category, manufacturer, type and department. The order matters because each insert
    ''' needs earlier keys: the zone needs the region, the site needs the zone, the location needs
    ''' the site, and the type needs the category and manufacturer. It writes something only when no
    ''' asset has that asset number, so a row whose asset number already exists changes nothing.
    ''' </summary>
    Private Function Import(ByVal sqlConn As SqlClient.SqlConnection, ByVal dr As DataRow, ByVal strImportType As String) As String

        Dim strApplicationMessage As String = ""

        Dim lngRegionKey As Long
        Dim strRegionCode As String
        Dim lngZoneKey As Long
        Dim strZoneCode As String
        Dim lngSiteKey As Long
        Dim strSiteCode As String
        Dim lngLocationKey As Long
        Dim strLocationCode As String
        Dim lngCategoryKey As Long
        Dim strCategoryName As String
        Dim lngTypeKey As Long
        Dim strTypeCode As String
        Dim lngDepartmentKey As Long
        Dim strDepartmentName As String
        Dim lngAssetKey As Long
        Dim strAssetField As String
        Dim strAssetValue As String
        Dim strAssetNotes As String
        Dim lngManufacturerKey As Long
        Dim strManufacturerName As String = ""
        Dim lngSupplierKey As Long

        Dim strBarcode As String = ""

        Dim blnAssetError As Boolean = False

        Dim intSuccess As Integer = 0
        Dim intUnsuccess As Integer = 0

        Dim intTotalRecords As Integer = 0
        Dim intQuantity As Integer
        Dim intMax As Integer
        Dim intMin As Integer
        Dim intReOrder As Integer
        Dim intPacket As Integer

        Dim lngAssetKeyNew As Long
        Dim lngLocalitionKeyNew As Long


        Dim Model As String = ""

        Try
            ' The lock covers every step below. SyncLock releases it on the early Return
            ' statements and when an exception leaves the block.
            SyncLock m_objImportLock

            ' A null or empty model becomes "." so that a type created later always has a
            ' non-empty model text.
            If dr("Model") Is DBNull.Value Then
                Model = "."
            ElseIf String.IsNullOrEmpty(dr("Model")) Then
                Model = "."
            Else
                Model = Trim(dr("Model"))
            End If

            ' A missing region, zone or site ends the row with an empty message and writes
            ' nothing. Rows from this form always carry fixed non-empty values for all three.
            If (dr("Region") Is DBNull.Value) Or (String.IsNullOrEmpty(dr("Region"))) Then
                Return strApplicationMessage
            End If

            strRegionCode = Trim(dr("Region"))

            If (dr("Zone") Is DBNull.Value) Or (String.IsNullOrEmpty(dr("Zone"))) Then
                Return strApplicationMessage
            End If

            strZoneCode = Trim(dr("Zone"))

            If (dr("Site") Is DBNull.Value) Or (String.IsNullOrEmpty(dr("Site"))) Then
                Return strApplicationMessage
            End If

            strSiteCode = Trim(dr("Site"))

            '**************************************************************************************************'
            ' Barcode
            '**************************************************************************************************'

            If strImportType = "Asset" Then
                ' The barcode is read only for assets. Inventory rows keep the empty default,
                ' which the later update still writes.
                If dr("Barcode") Is DBNull.Value Then
                    strBarcode = ""
                Else
                    strBarcode = Trim(dr("Barcode"))
                End If
            End If

            ' A null or empty location becomes "Default". Rows from this form always arrive as
            ' "Site:Location", so they take the Else branch.
            If dr("Location") Is DBNull.Value Then
                strLocationCode = "Default"
            Else
                If String.IsNullOrEmpty(dr("Location")) Then
                    strLocationCode = "Default"
                Else
                    strLocationCode = Trim(dr("Location"))
                    ' Square brackets become parentheses: "North:[Bay 3]" is stored as "North:(Bay
                    ' 3)". Two source locations that differ only by bracket style therefore map to
                    ' the same location.
                    strLocationCode = Replace(strLocationCode, "[", "(")
                    strLocationCode = Replace(strLocationCode, "]", ")")
                End If
            End If

            ' The department is trimmed and kept as is. A null value becomes "Default", which is
            ' looked up or created later.
            If dr("Department") Is DBNull.Value Then
                strDepartmentName = "Default"
            Else
                strDepartmentName = Trim(dr("Department"))
            End If

            If (dr("Category") Is DBNull.Value) Then
                strCategoryName = "Default"
            Else
                strCategoryName = Trim(dr("Category"))
            End If

            If (dr("Type") Is DBNull.Value) Then
                strTypeCode = "Default"
            Else
                strTypeCode = Trim(dr("Type"))
                strTypeCode = Replace(strTypeCode, "[", "(")
                strTypeCode = Replace(strTypeCode, "]", ")")
                ' After the bracket replacement, the type code is cut to its first 50 characters.
                ' A 60-character description keeps only its first 50, and two descriptions that
                ' share those 50 characters map to the same type.
                strTypeCode = Mid(strTypeCode, 1, 50)
            End If

            ' Without an asset number the row is skipped. The asset number is also the key used
            ' below to decide whether the asset already exists.
            If (dr("Asset Number") Is DBNull.Value) Then
                Return strApplicationMessage
            End If

            strAssetValue = Trim(dr("Asset Number"))

            ' The serial number is held in strAssetField, which becomes the fourth argument of
            ' AssetInsert.
            If dr("Serial Number") Is DBNull.Value Then
                strAssetField = ""
            Else
                strAssetField = Trim(dr("Serial Number"))
            End If

            If dr("Additional Information") Is DBNull.Value Then
                strAssetNotes = ""
            Else
                strAssetNotes = Trim(dr("Additional Information"))
            End If

            ' decCost stays unset until the Daily Rate step below, which sets it to a value or to
            ' zero.
            Dim decCost As Decimal

            Try

                If Not (dr("Cost") Is DBNull.Value) Then
                    If IsNumeric(dr("Cost")) Then
                        Dim dblCost As Double = CDbl(dr("Cost"))
                    End If
                End If

                If Not (dr("Unit") Is DBNull.Value) Then
                    Trim(dr("Unit"))
                End If

            Catch ex As Exception
            End Try

            '**************************************************************************************************'
            ' Get the Region or Create if it does not exist
            '**************************************************************************************************'

            lngRegionKey = clseaRegion.GetID(sqlConn, strRegionCode)

            ' A key of zero or less means the region was not found. Insert returns the new key,
            ' which the zone lookup below needs. The text "Imported on " followed by the current
            ' date and time becomes the new record's notes argument.
            If lngRegionKey <= 0 Then

                lngRegionKey = clseaRegion.Insert(sqlConn, strRegionCode, strRegionCode, "Imported on " & DateTime.Now, True)

            End If

            '**************************************************************************************************'
            ' Get the Zone or Create if it does not exist
            '**************************************************************************************************'

            lngZoneKey = clseaZone.GetIDInRegion(sqlConn, lngRegionKey, strZoneCode)

            ' The zone is looked up inside the region key, so a zone with the same name under
            ' another region is a separate record.
            If lngZoneKey <= 0 Then

                lngZoneKey = clseaZone.Insert(sqlConn, lngRegionKey, strZoneCode, strZoneCode, "Imported on " & DateTime.Now, True)

            End If

            '**************************************************************************************************'
            ' Get the Site or create if it does not exist
            '**************************************************************************************************'

            lngSiteKey = clseaSite.GetIDInZone(sqlConn, lngZoneKey, strSiteCode)

            ' The site is looked up inside the zone key, and a new site is inserted under that
            ' zone.
            If lngSiteKey <= 0 Then

                lngSiteKey = clseaSite.Insert(sqlConn, strSiteCode.Trim, strSiteCode.Trim, "Imported on " & DateTime.Now, True, lngZoneKey, Nothing, Nothing, Nothing)

            End If

            '**************************************************************************************************'
            ' Get the Location or create if it does not exist
            '**************************************************************************************************'

            lngLocationKey = clseaLocation.GetID(sqlConn, lngSiteKey, strLocationCode)

            ' The location is looked up inside the site key, so "North:Bay 3" is matched only
            ' under the fixed target site for that worker.
            If lngLocationKey <= 0 Then

                lngLocationKey = clseaLocation.Insert(sqlConn, lngSiteKey, strLocationCode,
                                                    strLocationCode, "Imported on " & DateTime.Now, True)

            End If

            '**************************************************************************************************'
            ' Get the Category or Create if it does not exist
            '**************************************************************************************************'

            lngCategoryKey = clseaAssetCategory.GetID(sqlConn, strCategoryName)

            ' Comparing a Long with Nothing compares it with 0, so this is the same not-found test
            ' as "= 0" used elsewhere.
            If lngCategoryKey = Nothing Then
                lngCategoryKey = clseaAssetCategory.Insert(sqlConn, strCategoryName, True, strCategoryName)
            End If

            '**************************************************************************************************'
            ' Get the Manufacturer or create if it does not exist
            '**************************************************************************************************'

            If dr("Manufacturer") Is DBNull.Value Then
                strManufacturerName = "Unassigned"
            Else
                strManufacturerName = Trim(dr("Manufacturer"))
            End If

            ' A null manufacturer becomes "Unassigned". The lookup is restricted to companies of
            ' type "Manufacturer", so a company of the same name with another type is not matched.
            lngManufacturerKey = clsxCompanies.GetID(sqlConn, strManufacturerName, "Manufacturer")

            If lngManufacturerKey = Nothing Then
                Dim lngCompanyTypeKey As Long = clsxCompanyTypes.GetID(sqlConn, "Manufacturer", True)
                ' A new manufacturer's code is its first five characters: "Delta Pumps" gives
                ' "Delta" and "Big Co" gives "Big C". The company type key is fetched only when an
                ' insert is needed.
                lngManufacturerKey = clsxCompanies.Insert(sqlConn, Mid(strManufacturerName, 1, 5), strManufacturerName, "", Now(),
                                                            True, "Imported", lngCompanyTypeKey, "", Nothing)
            End If

            '**************************************************************************************************'
            ' Get the Type Or Create If It Does Not Exist
            '**************************************************************************************************'

            lngTypeKey = clseaAssetType.GetID(sqlConn, strTypeCode)

            ' The type is looked up by code alone. An existing type keeps its category,
            ' manufacturer and model even if later rows with the same code carry different values.
            If lngTypeKey = 0 Then
                lngSupplierKey = clsxCompanies.GetID(sqlConn, "Unassigned", "Supplier")
                ' The supplier key comes from a lookup of "Unassigned" as a supplier and is not
                ' created here. The manufacturer key is narrowed with CInt to fit this argument.
                lngTypeKey = clseaAssetType.Insert(sqlConn, strTypeCode, strTypeCode, Model, 1, 1, 1, 1, 1, lngCategoryKey,
                                                   CInt(lngManufacturerKey), lngSupplierKey, True)
            End If

            '**************************************************************************************************'
            ' Get the Department or Create if it does not exist
            '**************************************************************************************************'

            lngDepartmentKey = clsxDepartment.GetID(sqlConn, strDepartmentName)

            ' A missing department is inserted with the same text for both of its name arguments.
            If lngDepartmentKey = 0 Then
                lngDepartmentKey = clsxDepartment.Insert(sqlConn, strDepartmentName, strDepartmentName)
            End If

            ' Any failure reading or converting Daily Rate leaves a cost of zero. This covers a
            ' row that lacks that column and a value such as "abc".
            Try
                If dr("Daily Rate") Is DBNull.Value Then
                    decCost = 0
                Else
                    decCost = CDec(dr("Daily Rate"))
                End If
            Catch ex As Exception
                decCost = 0
            End Try

            ' Only an asset number with no match (key 0) leads to any insert. Running the import
            ' again therefore adds nothing for rows already imported, although their lookup
            ' records are still checked.
            lngAssetKey = clseaAsset.GetID(sqlConn, strAssetValue)

            If lngAssetKey = Nothing Then

                If strImportType = "Asset" Then

                    ' dr("Qty") holds the text "1", which converts to 1. Any other quantity skips
                    ' the insert, and intSuccess stays 0.
                    intQuantity = dr("Qty")

                    If intQuantity = 1 Then

                        ' The key returned by clseaMaintenanceOccurs.Insert feeds
                        ' clseaMaintenance.Insert, and that result is passed into AssetInsert, so
                        ' these three calls must stay in this order.
                        lngLocalitionKeyNew = clseaMaintenanceOccurs.Insert(sqlConn, "", 0, 0, True, 0, 0, True, 1)

                        lngAssetKeyNew = clseaMaintenance.Insert(sqlConn, "", lngLocalitionKeyNew, Now,
                                                                    0, Now, Now, "", True)

                        m_objAssetPicture = Nothing
                        Call clsDatabaseFunctions.AssetInsert(sqlConn, lngLocationKey, lngDepartmentKey, strAssetField, 3,
                                                            strAssetNotes, lngAssetKeyNew,
                                                            "", "", "", "", "", 0, 0, 0, 0, 0,
                                                            DateTime.Now, DateTime.Now, DateTime.Now, DateTime.Now, DateTime.Now, strAssetValue, lngTypeKey,
                                                            False, m_objAssetPicture, False, DateTime.Now, False)

                        intSuccess += 1

                        ' The asset is found again by its asset number to get the new key. Update
                        ' then writes decCost to the sixth user-defined field and stores the
                        ' barcode on that asset.
                        lngAssetKey = clseaAsset.GetID(sqlConn, strAssetValue)

                        Dim blnResult As Boolean = clseaAsset.Update(sqlConn, lngAssetKey, New System.Data.SqlClient.SqlParameter("@AssetUserDefined6", decCost),
                                                                        New System.Data.SqlClient.SqlParameter("@AssetItemBarCode", strBarcode))

                    End If

                Else

                    ' These values are converted to Integer before the asset is written, so a null
                    ' or non-numeric value throws before anything is inserted.
                    intQuantity = dr("Quantity")
                    intMin = dr("Min")
                    intMax = dr("Max")
                    intReOrder = dr("Reorder")
                    intPacket = dr("Packet")

                    ' lngAssetKeyNew is still 0 in this call because only the asset branch assigns
                    ' it. Apart from that, this call differs from the asset branch only in its
                    ' final True argument.
                    Call clsDatabaseFunctions.AssetInsert(sqlConn, lngLocationKey, lngDepartmentKey, strAssetField, 3,
                                                        strAssetNotes, lngAssetKeyNew,
                                                        "", "", "", "", "", 0, 0, 0, 0, 0,
                                                        DateTime.Now, DateTime.Now, DateTime.Now, DateTime.Now, DateTime.Now, strAssetValue, lngTypeKey,
                                                        False, m_objAssetPicture, False, DateTime.Now, True)

                    ' The new asset's key is read back by asset number, because the barcode update
                    ' and InventoryInsert below both need it.
                    lngAssetKey = clseaAsset.GetID(sqlConn, strAssetValue)

                    Dim blnResult As Boolean = clseaAsset.Update(sqlConn, lngAssetKey, New System.Data.SqlClient.SqlParameter("@AssetItemBarCode", strBarcode))

                    ' Creates the stock record for the asset just inserted, using the converted
                    ' min, max, reorder, packet and quantity values and the same location and
                    ' department keys.
                    Call clsDatabaseFunctions.InventoryInsert(sqlConn,
                                                        intMin, intMax, intReOrder, intPacket, intQuantity, lngAssetKey, "unit", 0,
                                                        lngLocationKey, lngDepartmentKey)

                    intSuccess += 1

                End If

            End If

            If blnAssetError Then

                strApplicationMessage = "File imported with errors... " & "Total records: " & intTotalRecords & "   " &
                        "Successful: " & intSuccess & "   " & "Failed: " & intUnsuccess

                Dim dlgResult As DialogResult = MessageBox.Show("Import with errors. Do you want to view error.", "Import with errors",
                                                                MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)

                If (dlgResult = DialogResult.Yes) Then

                    Dim ErrorView As New frmImportErrorView
                    ErrorView.ShowDialog()

                End If

            Else

                ' The counts refer to this single row only: intSuccess is 1 when a new asset or
                ' inventory record was written and 0 otherwise.
                strApplicationMessage = "File was successfully imported... " & "Total records: " & intTotalRecords & "   " &
                        "Successful: " & intSuccess & "   " & "Failed: " & intUnsuccess

            End If

            '**************************************************************************************************'
            ' End Catch Error
            '**************************************************************************************************'
            End SyncLock

        Catch ex As Exception

            ' A failed conversion, lookup or insert ends here, and the exception text becomes the
            ' returned message. Records created before the failure stay written; for example, a
            ' region inserted before a failing type insert remains.
            strApplicationMessage = ex.Message

        End Try


        Return strApplicationMessage

    End Function

    ''' <summary>
    ''' Requires a code, salutation, first name and last name, and returns an empty message as soon
    ''' as one is missing. It finds or creates the salutation, department and company. A contact is
    ''' inserted only when CheckCodeImport finds no contact with that code. This method does not
    ''' take m_objImportLock.
    ''' </summary>
    Private Function ImportCustomer(ByVal sqlConn As SqlClient.SqlConnection, ByVal dr As DataRow, ByVal strImportType As String) As String

        Dim strApplicationMessage As String = ""

        Dim strCode As String
        Dim strSQLResult As String

        Dim lngSalutationKey As Long
        Dim strSalutation As String
        Dim strName As String
        Dim strSurname As String
        Dim strPhone As String
        Dim strMobile As String
        Dim strEmailAddress As String
        Dim lngDepartmentKey As Long
        Dim strDepartment As String
        Dim lngCompanyKey As Long
        Dim strCompanyName As String
        Dim intTotalRecords As Integer
        Dim intSuccess As Integer = 0
        Dim intUnsuccess As Integer = 0
        Dim blnError As Boolean = False
        Dim strErrorMessage As String = ""
        Dim lngCustomerTypeKey As Long

        ' This lookup sits outside the Try. A failure here leaves ImportCustomer and then ends the
        ' customer worker with an error, instead of only skipping the row.
        lngCustomerTypeKey = clsxCompanyTypes.GetID(sqlConn, "Customer", True)

        Try

            '**************************************************************************************************'
            ' Code is NULL - No record exists with a null Code 
            '**************************************************************************************************'

            If dr("Code") Is DBNull.Value Then Return strApplicationMessage

            ' An empty code also ends the row. Rows from the customer worker always have a code,
            ' because the query drops empty customer numbers.
            If String.IsNullOrEmpty(dr("Code")) Then Return strApplicationMessage

            strCode = Trim(dr("Code"))

            '**************************************************************************************************'
            ' Get the Salutation if it already Exists or create a new one if does not
            '**************************************************************************************************'

            If dr("Salutation") Is DBNull.Value Then Return strApplicationMessage

            If String.IsNullOrEmpty(dr("Salutation")) Then Return strApplicationMessage

            strSalutation = Trim(dr("Salutation"))

            ' The salutation is found by its text and inserted when the lookup returns 0. The
            ' customer worker always sends the same text, so the insert happens at most on the
            ' first row.
            lngSalutationKey = clsxSalutation.GetID(sqlConn, strSalutation)

            If lngSalutationKey = 0 Then

                lngSalutationKey = clsxSalutation.Insert(sqlConn, strSalutation)

            End If

            ' A missing first name skips the contact. An empty name in the source gives an empty
            ' first name, so such a row ends here.
            If dr("First Name") Is DBNull.Value Then Return strApplicationMessage

            If String.IsNullOrEmpty(dr("First Name")) Then Return strApplicationMessage

            strName = Trim(dr("First Name"))

            ' A missing last name skips the contact. A one-word source name such as "Reception"
            ' gets an empty last name in the customer worker, so no contact is created for it.
            If dr("Last Name") Is DBNull.Value Then Return strApplicationMessage

            If String.IsNullOrEmpty(dr("Last Name")) Then Return strApplicationMessage

            strSurname = Trim(dr("Last Name"))

            ' A null or empty phone, mobile or email is stored as an empty string, and other
            ' values are trimmed.
            If dr("Phone") Is DBNull.Value Then
                strPhone = ""
            ElseIf String.IsNullOrEmpty(dr("Phone")) Then
                strPhone = ""
            Else
                strPhone = Trim(dr("Phone"))
            End If

            If dr("Mobile") Is DBNull.Value Then
                strMobile = ""
            ElseIf String.IsNullOrEmpty(dr("Mobile")) Then
                strMobile = ""
            Else
                strMobile = Trim(dr("Mobile"))
            End If

            If dr("Email") Is DBNull.Value Then
                strEmailAddress = ""
            ElseIf String.IsNullOrEmpty(dr("Email")) Then
                strEmailAddress = ""
            Else
                strEmailAddress = Trim(dr("Email"))
            End If

            If dr("Department") Is DBNull.Value Then
                ' A null or empty department is only looked up as "DEFAULT" and never inserted
                ' here, unlike a named department.
                lngDepartmentKey = clsxDepartment.GetID(sqlConn, "DEFAULT")
            ElseIf String.IsNullOrEmpty(dr("Department")) Then
                lngDepartmentKey = clsxDepartment.GetID(sqlConn, "DEFAULT")
            Else
                strDepartment = Trim(dr("Department"))

                lngDepartmentKey = clsxDepartment.GetID(sqlConn, strDepartment)

                If (lngDepartmentKey = Nothing) Then
                    ' A named department that is not found is inserted with a code made from its
                    ' first five characters, trimmed: "Main Office" gives "Main".
                    lngDepartmentKey = clsxDepartment.Insert(sqlConn, Trim(Mid(strDepartment, 1, 5)), strDepartment)
                End If
            End If

            '**************************************************************************************************'
            ' Company
            '**************************************************************************************************'

            If dr("Company") Is DBNull.Value Then
                ' With no company name, the two-argument GetID is called with an empty name and no
                ' company is inserted.
                lngCompanyKey = clsxCompanies.GetID(sqlConn, "")
            ElseIf String.IsNullOrEmpty(dr("Company")) Then
                lngCompanyKey = clsxCompanies.GetID(sqlConn, "")
            Else
                strCompanyName = Trim(dr("Company"))

                lngCompanyKey = clsxCompanies.GetID(sqlConn, strCompanyName)

                If lngCompanyKey = 0 Then

                    ' A new company gets a trimmed five-character code and the Customer company
                    ' type fetched at the start of the method.
                    lngCompanyKey = clsxCompanies.Insert(sqlConn, Trim(Mid(strCompanyName, 1, 5)), strCompanyName, "", Now(), True, "Imported", lngCustomerTypeKey, "", Nothing)

                End If

            End If

            '**************************************************************************************************'
            ' Save Customer
            '**************************************************************************************************'

            Dim lngCodeKey As Long = clsxContacts.CheckCodeImport(sqlConn, strCode)

            ' A nonzero result means a contact with this code exists. That contact is left
            ' unchanged, and the row counts as neither success nor failure.
            If lngCodeKey = 0 Then

                ' The contact is linked to the salutation, company and department keys found
                ' above, with "Imported - " and the current time as its note text.
                strSQLResult = clsxContacts.Insert(sqlConn, strCode, "", strName, strSurname, "", strPhone, "", strMobile, "", strEmailAddress, "Imported - " & Now(), True, lngSalutationKey, lngCompanyKey, lngDepartmentKey, Nothing, False, Nothing, Nothing)

                intSuccess += 1

            End If

            If blnError Then

                strApplicationMessage = "File imported with errors... " & "Total records: " & intTotalRecords & "   " & "Successful: " & intSuccess & "   " & "Failed: " & intUnsuccess

                strErrorMessage = "The following codes already exist: " & vbNewLine & strErrorMessage

                MessageBox.Show(strErrorMessage, "Import with errors", MessageBoxButtons.OK, MessageBoxIcon.Information, _
                                MessageBoxDefaultButton.Button1)

            Else

                ' As in Import, the counts describe only this one contact: intSuccess is 1 when it
                ' was inserted and 0 otherwise.
                strApplicationMessage = "File was successfully imported... " & "Total records: " & intTotalRecords & "   " & "Successful: " & intSuccess & "   " & "Failed: " & intUnsuccess

            End If

        Catch ex As Exception

            ' Any exception inside the Try returns its message instead of propagating, so the
            ' customer worker moves on to the next row.
            strApplicationMessage = ex.Message

        End Try

        Return strApplicationMessage

    End Function

    ''' <summary>
    ''' The form's TopMost is turned off while the connection dialog, which is itself TopMost, is
    ''' shown. g_strResult is cleared first so that a value left over from an earlier dialog is not
    ''' saved. Only a Yes result updates the text box and the stored setting that frmImportWASP_Load
    ''' reads back.
    ''' </summary>
    Private Sub btnWASPAsset_Click(sender As Object, e As EventArgs) Handles btnWASPAsset.Click

        Me.TopMost = False

        Dim dlgResult As DialogResult

        g_strResult = ""

        Dim frmDatabaseConnection_WASP As New frmDatabaseConnectionWASP(txtWASPAsset.Text)

        frmDatabaseConnection_WASP.TopMost = True

        dlgResult = frmDatabaseConnection_WASP.ShowDialog

        If dlgResult = System.Windows.Forms.DialogResult.Yes Then
            txtWASPAsset.Text = g_strResult
            clsxConfigurations.Update("WASPAssetConnection", g_strResult, "")
        End If

        Me.TopMost = True

    End Sub

    ''' <summary>
    ''' Same flow as the asset button, but the result goes to the inventory text box and its own
    ''' configuration key.
    ''' </summary>
    Private Sub btnWASPInventory_Click(sender As Object, e As EventArgs) Handles btnWASPInventory.Click

        Me.TopMost = False

        Dim dlgResult As DialogResult

        g_strResult = ""

        Dim frmDatabaseConnection_WASP As New frmDatabaseConnectionWASP(txtWASPInventory.Text)

        frmDatabaseConnection_WASP.TopMost = True

        dlgResult = frmDatabaseConnection_WASP.ShowDialog

        If dlgResult = System.Windows.Forms.DialogResult.Yes Then
            txtWASPInventory.Text = g_strResult
            clsxConfigurations.Update("WASPInventoryConnection", g_strResult, "")
        End If

        Me.TopMost = True

    End Sub

    ''' <summary>
    ''' Reached from the Cancel button, from the Close at the end of btnStart_Click, and from the
    ''' user closing the form. CancelAsync on a worker that is not running only sets its pending
    ''' flag.
    ''' </summary>
    Private Sub frmImportWASP_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        bg_Import_Asset_Cancel()
        bg_Import_Inventory_Cancel()
        bg_Import_Customer_Cancel()

    End Sub

    ''' <summary>
    ''' Loads both saved connection strings and enables progress reporting and cancellation on all
    ''' three workers before any of them can be started.
    ''' </summary>
    Private Sub frmImportWASP_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim strValue As String

        strValue = clsxConfigurations.GetValue("WASPAssetConnection")

        ' A missing setting is created with the text ".". Any stored value of two characters or
        ' fewer, "." included, is not copied into the text box. The box then stays empty, and
        ' Start does nothing until a connection is chosen.
        If String.IsNullOrEmpty(strValue) Then
            clsxConfigurations.Insert("WASPAssetConnection", ".", "")
        Else
            If strValue.Length > 2 Then
                txtWASPAsset.Text = strValue
            End If
        End If

        strValue = clsxConfigurations.GetValue("WASPInventoryConnection")

        If String.IsNullOrEmpty(strValue) Then
            clsxConfigurations.Insert("WASPInventoryConnection", ".", "")
        Else
            If strValue.Length > 2 Then
                txtWASPInventory.Text = strValue
            End If
        End If

        'Asset
        bg_Import_Asset.WorkerSupportsCancellation = True
        ' Must be set before DoWork calls ReportProgress; otherwise that call throws.
        bg_Import_Asset.WorkerReportsProgress = True

        'Customer
        bg_Import_Customer.WorkerSupportsCancellation = True
        bg_Import_Customer.WorkerReportsProgress = True

        'Inventory
        bg_Import_Inventory.WorkerSupportsCancellation = True
        bg_Import_Inventory.WorkerReportsProgress = True

    End Sub

    ''' <summary>
    ''' Signals all three workers, waits one second and closes the form. During the Sleep the UI
    ''' thread handles no events, so progress and completion messages from the workers wait until it
    ''' ends.
    ''' </summary>
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        bg_Import_Asset_Cancel()
        bg_Import_Inventory_Cancel()
        bg_Import_Customer_Cancel()
        System.Threading.Thread.Sleep(1000)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Both connection text boxes must be filled. If only the asset box is filled,
    ''' m_strWASPAssetConnection is set but no worker starts.
    ''' </summary>
    Private Sub btnStart_Click(sender As Object, e As EventArgs) Handles btnStart.Click

        If String.IsNullOrEmpty(txtWASPAsset.Text) Then
            Exit Sub
        End If

        m_strWASPAssetConnection = txtWASPAsset.Text

        If String.IsNullOrEmpty(txtWASPInventory.Text) Then
            Exit Sub
        End If

        m_strWASPInventoryConnection = txtWASPInventory.Text

        ' The wait loop below calls DoEvents, which still handles clicks. Disabling the button
        ' keeps a second click from re-entering this handler and calling RunWorkerAsync on busy
        ' workers.
        btnStart.Enabled = False

        m_blnAssetComplete = False
        m_blnInventoryComplete = False
        m_blnCustomerComplete = False

        ' The three workers run at the same time. The asset and inventory workers are kept apart
        ' only inside Import, by its lock.
        bg_Import_Asset_Start()
        bg_Import_Inventory_Start()
        bg_Import_Customer_Start()

        ' Sleeping 10 ms and calling DoEvents lets the ProgressChanged and RunWorkerCompleted
        ' handlers run on the UI thread. Without DoEvents, the completion handlers could not set
        ' their flags while this loop holds the UI thread, and the loop would never end.
        Do
            Threading.Thread.Sleep(10)
            Application.DoEvents()
        Loop Until (m_blnAssetComplete _
                And m_blnInventoryComplete _
                And m_blnCustomerComplete)

        ' The form closes as soon as the last worker reports completion, whatever the outcome,
        ' which also runs the cancel calls in FormClosing.
        Me.Close()

    End Sub

End Class

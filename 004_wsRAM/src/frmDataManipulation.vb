' Lets a user review data uploaded from mobile devices that could not be matched to the main
' database: new locations, new asset types, scanned assets, and consumable check-outs and
' check-ins. At load the location, asset-type and asset grids are filled, and every pending
' consumable movement is tried against inventory before the two consumable grids are bound.
' Double-clicking a location, asset type or asset copies the row into shared globals and opens the
' matching edit dialog. The mobile row is deleted only when the dialog leaves the matching global
' ID nonzero. The explorer bar runs bulk-add and delete actions. After load and after each bar
' click, mobile synchs run whenever MobileCheckOkayToWrite returns True.
Imports Infragistics.Win.UltraWinGrid

Public Class frmDataManipulation
    ''' <summary>
    ''' Set only by New(frm); stays Nothing with the parameterless constructor. It is read once, at
    ''' load, to copy the maximized state.
    ''' </summary>
    Private FormParent As Form = Nothing
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Use this overload so the form opens maximized when the calling form is maximized.
    ''' </summary>
    Sub New(ByVal frm As Form)
        ' This call is required by the designer.
        InitializeComponent()
        FormParent = frm
    End Sub
    ''' <summary>
    ''' The window state follows the form passed to New(frm), if any. Pending check-ins and
    ''' check-outs are applied to inventory before the grids are filled, so the grids show only
    ''' rows that could not be applied.
    ''' </summary>
    Private Sub frmDataManipulation_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' AndAlso stops a Nothing parent from being dereferenced. Any other parent state,
        ' including Minimized, gives Normal.
        If FormParent IsNot Nothing AndAlso FormParent.WindowState = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Maximized
        Else
            Me.WindowState = FormWindowState.Normal
        End If

        populateLocations()
        populateAssetTypes()
        PopulateAsset()
        ' Check-ins run before check-outs, so a check-out in the same load sees any quantity
        ' already added to the same inventory record by a pending check-in.
        ConsumableCheckInFromMobile()
        ConsumableCheckOutFromMobile()
        PopulateConsumableOut()
        PopulateConsumableIn()

        ' The synch runs after the grids are bound, so whatever it changes is not shown until one
        ' of the Populate methods runs again.
        If clsDatabaseFunctions.MobileCheckOkayToWrite() Then clsGeneralMethods.RunAllFromMobileSynchs()

    End Sub
    ''' <summary>
    ''' Removes one pending check-out row by its key. Any exception is caught and dropped here, so
    ''' callers carry on whether or not the row was removed.
    ''' </summary>
    Private Overloads Sub MobileInventoryOutDelete(ByVal lngID As Int64)
        Dim strSQL As String
        Try
            ' The Int64 key is concatenated as a numeric literal; ID 57 gives "... WHERE
            ' (MobileInvCheckOutID = 57)".
            strSQL = "DELETE FROM eaMobileInvCheckOut WHERE (MobileInvCheckOutID = " & lngID & ")"
            SQLHelper.ExecuteNonQuery(gConnectionString, CommandType.Text, strSQL)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Same as MobileInventoryOutDelete, but for the pending check-in table and its key column.
    ''' </summary>
    Private Overloads Sub MobileInventoryInDelete(ByVal lngID As Int64)
        Dim strSQL As String
        Try
            strSQL = "DELETE FROM eaMobileInvCheckIn WHERE (MobileInvCheckInID = " & lngID & ")"

            SQLHelper.ExecuteNonQuery(gConnectionString, CommandType.Text, strSQL)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Applies each pending check-out, oldest scan first. A row is applied only when both an
    ''' inventory record and a contact are found; otherwise it stays in eaMobileInvCheckOut and
    ''' appears in the grid. An error in one row is reported, and the remaining rows are still
    ''' processed.
    ''' </summary>
    Private Sub ConsumableCheckOutFromMobile()
        Dim rs As DataSet
        Dim strSQL As String
        Dim lngAssetID As Int64
        Dim lngLocationID As Int64
        Dim lngInventoryID As Int64
        Dim lngSiteID As Int64
        Dim intQty As Integer
        ' Looked up once before the loop and reused for every transaction written in this pass.
        Dim lngReasonID As Int64 = FindReasonID("No Reason")
        Dim lngContactID As Int64
        Dim dtmDate As Date
        Dim strContactName As String
        Dim strBy As String = ""

        Try

            ' The aliases ID, ContactID, AssetNo, Qty, Site and Location are the names the loop
            ' reads. Renaming a column here means changing the Item lookups below.
            strSQL = "SELECT MobileInvCheckOutID AS ID, ContactID, MobileInvCheckOutAssetNo AS AssetNo, MobileInvCheckOutDueDate, MobileInvCheckOutScannedDate, " &
                     "MobileInvCheckOutQty AS Qty, MobileInvCheckOutSite AS Site, MobileInvCheckOutLocation AS Location FROM eaMobileInvCheckOut ORDER BY MobileInvCheckOutScannedDate"

            rs = SQLHelper.ExecuteDataSet(gConnectionString, CommandType.Text, strSQL, Nothing)

            ' Rows come from the snapshot taken above, so deleting a row from eaMobileInvCheckOut
            ' inside the loop does not shift the indexes used here.
            For count As Integer = 0 To rs.Tables(0).Rows.Count - 1
                Try

                'if cannot find asset then skip
                lngAssetID = clsDatabaseFunctions.AssetGetID(Trim(rs.Tables(0).Rows(count).Item("AssetNo")))
                'if cannot find Site and Location then skip
                lngSiteID = clseaSite.GetID(rs.Tables(0).Rows(count).Item("Site"))
                ' The location code is resolved together with the site ID from the previous line,
                ' so the site lookup must come first.
                lngLocationID = clsDatabaseFunctions.LocationGetID(rs.Tables(0).Rows(count).Item("Location"), lngSiteID)

                'get the inventoryID
                lngInventoryID = clsDatabaseFunctions.InventoryGetID(lngAssetID, lngLocationID, 0)
                'get ContactID

                lngContactID = rs.Tables(0).Rows(count).Item("ContactID")
                ' Only positive IDs count as found; zero from either side leaves the row pending.
                ' The contact is taken straight from the row, and a DBNull ContactID fails the
                ' conversion above and goes to the row's Catch.
                If lngInventoryID > 0 And lngContactID > 0 Then

                    ' The quantity is negated before the update: Qty 5 passes -5 to
                    ' InventoryUpdateQuantity. Then the mobile row is deleted and a transaction is
                    ' written.
                    intQty = rs.Tables(0).Rows(count).Item("Qty")
                    'update the inventory
                    clsDatabaseFunctions.InventoryUpdateQuantity(lngInventoryID, (0 - intQty), True)
                    'delete row from mobile
                    MobileInventoryOutDelete(rs.Tables(0).Rows(count).Item("ID"))
                    strContactName = clsxContacts.GetTypeByID(lngContactID)
                    ' The scan date goes only into the description text; the transaction itself is
                    ' stamped with Now.
                    dtmDate = rs.Tables(0).Rows(count).Item("MobileInvCheckOutScannedDate")
                    ' Qty 3 gives "3 Item(s) was Checked Out at <scan date> - by mobile".
                    strBy = intQty & " Item(s) was Checked Out at " & dtmDate & " - by mobile"
                    'update transaction
                    clsDatabaseFunctions.TransactionInsert(clsDatabaseFunctions.getTransactionTypeID(3), Now, 0, lngLocationID, lngAssetID, gUserID, lngReasonID, strBy, 0, 0, "", "", strContactName, rs.Tables(0).Rows(count).Item("ContactID"), Nothing)
                End If
                Catch exRow As Exception
                    ' Shown per row; the loop then moves on to the next pending row.
                    MessageBox.Show("Error: ConsumableCheckOutFromMobile - " & exRow.Message)
                End Try
            Next

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Applies each pending check-in, oldest scan first. If an inventory record exists for the
    ''' asset at the scanned location, the quantity is added to it. If not, but both asset and
    ''' location resolve, a new record is created at that location and the quantity is added to it.
    ''' Rows that meet neither case stay in eaMobileInvCheckIn and appear in the grid. No contact is
    ''' required; transactions use gDefaultContactID.
    ''' </summary>
    Private Sub ConsumableCheckInFromMobile()
        Dim rs As DataSet
        Dim strSQL As String
        Dim lngAssetID As Int64
        Dim lngLocationID As Int64
        Dim lngInventoryID As Int64
        Dim lngSiteID As Int64
        Dim strBy As String = ""
        Dim strQty As String
        Dim dtmDate As Date

        Dim lngReasonID As Int64 = FindReasonID("No Reason")

        Try

            ' Column aliases match those of the check-out query, so the loop body reads the same
            ' names.
            strSQL = "SELECT MobileInvCheckInID AS ID, MobileInvCheckInAssetNo AS AssetNo, MobileInvCheckInScannedDate, " &
                     "MobileInvCheckInQty AS Qty, MobileInvCheckInSite AS Site, MobileInvCheckInLocation AS Location FROM eaMobileInvCheckIn ORDER BY MobileInvCheckInScannedDate"

            rs = SQLHelper.ExecuteDataSet(gConnectionString, CommandType.Text, strSQL, Nothing)

            For count As Integer = 0 To rs.Tables(0).Rows.Count - 1
                Try

                'if cannot find asset then skip
                lngAssetID = clsDatabaseFunctions.AssetGetID(rs.Tables(0).Rows(count).Item("AssetNo"))
                'if cannot find Site and Location then skip
                lngSiteID = clseaSite.GetID(rs.Tables(0).Rows(count).Item("Site"))
                ' As in the check-out pass, the site is resolved first and the location is looked
                ' up within it.
                lngLocationID = clsDatabaseFunctions.LocationGetID(rs.Tables(0).Rows(count).Item("Location"), lngSiteID)

                lngInventoryID = clsDatabaseFunctions.InventoryGetID(lngAssetID, lngLocationID, 0)
                'if cannot find Inventory record then skip
                If lngInventoryID > 0 Then
                    ' The quantity is passed unchanged, that is positive, where the check-out pass
                    ' negates it.
                    strQty = rs.Tables(0).Rows(count).Item("Qty")
                    clsDatabaseFunctions.InventoryUpdateQuantity(lngInventoryID, strQty, True)
                    'delete row from mobile
                    MobileInventoryInDelete(rs.Tables(0).Rows(count).Item("ID"))

                    dtmDate = rs.Tables(0).Rows(count).Item("MobileInvCheckInScannedDate")
                    ' The description text uses Now, while the transaction date on the next call
                    ' is the scan date, the opposite of the check-out pass.
                    strBy = strQty & " Item(s) was Checked In at " & Now & " - by mobile"

                    ' Type 4, with the location in the first location argument and 0 in the
                    ' second.
                    clsDatabaseFunctions.TransactionInsert(clsDatabaseFunctions.getTransactionTypeID(4), dtmDate, lngLocationID, 0, lngAssetID, gUserID, lngReasonID, strBy, 0, 0, "", "", "", gDefaultContactID, Nothing)

                ElseIf lngAssetID > 0 And lngLocationID > 0 Then
                    'Create record in Inventory and continue with the transaction
                    strSQL = "" &
                        "SELECT Top(1) InventoryMinStockQty, InventoryMaxStockQty, InventoryReorderStockQty, InventoryPackedQty, " &
                        "InventoryInStockQty, AssetID, InventoryUnit, InventoryCost, LocationID, DepartmentID " &
                        "FROM iInventory " &
                        "WHERE(AssetID = " & lngAssetID & ")"

                    ' Top(1) finds any existing inventory record for this asset, at any location,
                    ' to copy its stock settings. With no ORDER BY, the database chooses which
                    ' record is used when there are several.
                    Dim rsInventory As DataSet = SQLHelper.ExecuteDataSet(gConnectionString, CommandType.Text, strSQL, Nothing)

                    'set up inventory record
                    Dim minstockQty As Integer = 1
                    ' Defaults for an asset with no inventory anywhere: min, max, reorder and
                    ' packed quantities 1, in-stock 0, cost 0, empty unit, department 1.
                    Dim maxStockQty As Integer = 1
                    Dim reorderStockQty As Integer = 1
                    Dim PackedQty As Integer = 1
                    Dim InventoryInStockQty As Integer = 0
                    Dim AssetID As Int64 = lngAssetID
                    Dim InventoryUnit As String = ""
                    Dim InventoryCost As Double = 0
                    Dim LocationID As Int64 = lngLocationID
                    Dim DepartmentID As Int64 = 1

                    ' Settings are copied from the found record, but InventoryInStockQty stays 0
                    ' and LocationID stays the scanned location. The new record starts empty at
                    ' the new place and the scanned quantity is added afterwards.
                    If rsInventory.Tables(0).Rows.Count > 0 Then
                        minstockQty = rsInventory.Tables(0).Rows(0)("InventoryMinStockQty")
                        maxStockQty = rsInventory.Tables(0).Rows(0)("InventoryMaxStockQty")
                        reorderStockQty = rsInventory.Tables(0).Rows(0)("InventoryReorderStockQty")
                        PackedQty = rsInventory.Tables(0).Rows(0)("InventoryPackedQty")
                        InventoryInStockQty = 0
                        InventoryUnit = rsInventory.Tables(0).Rows(0)("InventoryUnit")
                        InventoryCost = rsInventory.Tables(0).Rows(0)("InventoryCost")
                        DepartmentID = rsInventory.Tables(0).Rows(0)("DepartmentID")

                        ' Apostrophes in the unit are doubled to fit the SQL string literal. The
                        ' trailing "select scope_identity()" returns the new row's key to
                        ' ExecuteScalar.
                        strSQL = "INSERT INTO iInventory " &
                              "(InventoryMinStockQty, InventoryMaxStockQty, InventoryReorderStockQty, InventoryPackedQty, " &
                              "InventoryInStockQty, AssetID, InventoryUnit, InventoryCost, LocationID, DepartmentID) " &
                              "VALUES (" &
                               minstockQty & ", " & maxStockQty & ", " & reorderStockQty & ", " & PackedQty & ", " &
                               InventoryInStockQty & ", " & AssetID & ", '" & Replace(InventoryUnit, "'", "''") & "', " & InventoryCost & ", " & LocationID & ", " & DepartmentID & ") ;select scope_identity()"
                    Else
                        ' Same statement as above, built from the default values because no
                        ' existing record was found.
                        strSQL = "INSERT INTO iInventory " &
                                   "(InventoryMinStockQty, InventoryMaxStockQty, InventoryReorderStockQty, InventoryPackedQty, " &
                                   "InventoryInStockQty, AssetID, InventoryUnit, InventoryCost, LocationID, DepartmentID) " &
                                   "VALUES (" &
                                    minstockQty & ", " & maxStockQty & ", " & reorderStockQty & ", " & PackedQty & ", " &
                                    InventoryInStockQty & ", " & AssetID & ", '" & Replace(InventoryUnit, "'", "''") & "', " & InventoryCost & ", " & LocationID & ", " & DepartmentID & ") ;select scope_identity()"
                    End If


                    'create the inventory record at the new location
                    lngInventoryID = clsSQLHelper.ExecuteScalar(gConnectionString, strSQL)
                    ' If the insert yields no positive key, nothing is updated or deleted and the
                    ' row stays pending.
                    If lngInventoryID > 0 Then
                        strQty = rs.Tables(0).Rows(count).Item("Qty")
                        clsDatabaseFunctions.InventoryUpdateQuantity(lngInventoryID, strQty, True)
                        'delete row from mobile
                        MobileInventoryInDelete(rs.Tables(0).Rows(count).Item("ID"))

                        dtmDate = rs.Tables(0).Rows(count).Item("MobileInvCheckInScannedDate")
                        strBy = strQty & " Item(s) was Checked In at " & Now & " - by mobile"

                        clsDatabaseFunctions.TransactionInsert(clsDatabaseFunctions.getTransactionTypeID(4), dtmDate, lngLocationID, 0, lngAssetID, gUserID, lngReasonID, strBy, 0, 0, "", "", "", gDefaultContactID, Nothing)

                    End If

                End If
                Catch exRow As Exception
                    ' Errors are reported per row and the loop continues with the next row.
                    MessageBox.Show("Error: ConsumableCheckInFromMobile - " & exRow.Message)
                End Try
            Next

        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Binds the grid to the first table of the pending mobile locations. Disposing the DataSet in
    ''' Finally does not clear its tables, so the bound table still shows.
    ''' </summary>
    Private Sub populateLocations()
        Dim rsMobileLocations As New DataSet

        Try
            rsMobileLocations = clsDatabaseFunctions.LocationMobileGetDataset

            dgNewLocation.DataSource = rsMobileLocations.Tables(0)
            dgNewLocation.DataBind()

        Catch ex As Exception
            MessageBox.Show("Error: populateLocations - " & ex.Message)
        Finally
            rsMobileLocations.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Cells(0) is the location code, Cells(1) the site name, and hidden Cells(2) the mobile row
    ''' key. The globals seed frmLocationEdit, and gLocationID is cleared so a nonzero value after
    ''' the dialog means a location was saved. The grid is reloaded either way.
    ''' </summary>
    Private Sub dgNewLocation_DoubleClickRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles dgNewLocation.DoubleClickRow
        Dim strLocation As String

        Try
            strLocation = dgNewLocation.ActiveRow.Cells(0).Value
            gSiteID = clseaSite.GetID(dgNewLocation.ActiveRow.Cells(1).Value)

            ' Zero is the sentinel checked after the dialog closes.
            gLocationID = 0
            gLocationName = strLocation.ToString
            Dim frmLocation As New frmLocationEdit
            frmLocation.ShowDialog()
            frmLocation.Dispose()

            ' ActiveRow is read again after the modal dialog, so the delete targets whatever row
            ' is active at that moment. If the dialog is cancelled, gSiteID and gLocationName keep
            ' their seeded values.
            If gLocationID <> 0 Then
                clsDatabaseFunctions.MobileLocationDelete(dgNewLocation.ActiveRow.Cells(2).Value)
                gLocationID = 0
                gSiteID = 0
                gLocationName = ""
            End If

            populateLocations()
        Catch ex As Exception
            MessageBox.Show("Error: dgNewLocation_DoubleClickRow - " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Column positions must match LocationMobileGetDataset: 0 location code, 1 site name, 2 the
    ''' hidden key used by the delete actions.
    ''' </summary>
    Private Sub dgNewLocation_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dgNewLocation.InitializeLayout

        dgNewLocation.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched

        dgNewLocation.DisplayLayout.Bands(0).Columns(0).Width = 300
        dgNewLocation.DisplayLayout.Bands(0).Columns(0).Header.Caption = "Location"

        dgNewLocation.DisplayLayout.Bands(0).Columns(1).Width = 300
        dgNewLocation.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Site"

        dgNewLocation.DisplayLayout.Bands(0).Columns(2).Hidden = True
    End Sub

    ''' <summary>
    ''' Creates a real location for every pending mobile location, using MobileNewLocationCode and
    ''' the site found by SiteName, with the description "Default from Mobile". One Try wraps the
    ''' whole loop, so an error stops at that row and leaves earlier inserts in place. The caller
    ''' repopulates the grid afterwards.
    ''' </summary>
    Private Sub doDefaultLocationsAdd()
        Dim rsNewLocations As New DataSet

        Dim strLocationCode As String = ""
        Dim strLocationDescription As String = "Default from Mobile"
        Dim lngSiteID As Int64

        Try
            rsNewLocations = clsDatabaseFunctions.LocationMobileGetDataset()
            For Each drNewLocations As DataRow In rsNewLocations.Tables(0).Rows
                strLocationCode = drNewLocations("MobileNewLocationCode")
                lngSiteID = clseaSite.GetID(drNewLocations("SiteName"))
                clseaLocation.Insert(lngSiteID, strLocationCode, strLocationDescription, "", True)
            Next

        Catch ex As Exception
            MessageBox.Show("Error: defaultLocationsAdd - " & ex.Message)
        Finally
            rsNewLocations.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Same binding pattern as populateLocations, for pending mobile asset types.
    ''' </summary>
    Private Sub populateAssetTypes()
        Dim rsNewAssetTypes As New DataSet

        Try
            rsNewAssetTypes = clsDatabaseFunctions.AssetTypeMobileGetDataset("", "")

            dgNewAssetTypes.DataSource = rsNewAssetTypes.Tables(0)
            dgNewAssetTypes.DataBind()

        Catch ex As Exception
            MessageBox.Show("Error: populateAssetTypes - " & ex.Message)
        Finally
            rsNewAssetTypes.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Positions must match AssetTypeMobileGetDataset: 0 code, 1 description, 2 hidden check-out
    ''' duration read on double-click, 3 category name, 4 hidden mobile key used for deletion.
    ''' </summary>
    Private Sub dgNewAssetTypes_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dgNewAssetTypes.InitializeLayout
        dgNewAssetTypes.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched

        dgNewAssetTypes.DisplayLayout.Bands(0).Columns(0).Width = 250
        dgNewAssetTypes.DisplayLayout.Bands(0).Columns(0).Header.Caption = "Asset Type Code"

        dgNewAssetTypes.DisplayLayout.Bands(0).Columns(1).Width = 350
        dgNewAssetTypes.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Asset Type Description"

        dgNewAssetTypes.DisplayLayout.Bands(0).Columns(2).Width = 100
        dgNewAssetTypes.DisplayLayout.Bands(0).Columns(2).Hidden = True

        dgNewAssetTypes.DisplayLayout.Bands(0).Columns(3).Width = 350  'category
        dgNewAssetTypes.DisplayLayout.Bands(0).Columns(3).Header.Caption = "Category"

        dgNewAssetTypes.DisplayLayout.Bands(0).Columns(4).Hidden = True
    End Sub
    ''' <summary>
    ''' Seeds the asset-type globals from the row and clears gAssetTypeID before showing
    ''' frmAssetTypeEdit modally. A nonzero gAssetTypeID afterwards means a type was saved, so the
    ''' mobile row keyed by Cells(4) is deleted. The seeded globals are reset on every path that
    ''' reaches the end, and the grid is reloaded.
    ''' </summary>
    Private Sub dgNewAssetTypes_DoubleClickRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles dgNewAssetTypes.DoubleClickRow
        Dim strAssetType As String
        Dim strDescription As String

        Dim strCODuration As String

        Try
            strAssetType = dgNewAssetTypes.ActiveRow.Cells(0).Value
            strDescription = dgNewAssetTypes.ActiveRow.Cells(1).Value
            strCODuration = dgNewAssetTypes.ActiveRow.Cells(2).Value

            ' The grid holds the category name, so it is turned into an ID for the edit form.
            gCategoryID = clsDatabaseFunctions.AssetCategoryGetID(dgNewAssetTypes.ActiveRow.Cells(3).Value)
            gAssetTypeCode = strAssetType
            gAssetTypeDescription = strDescription
            gCODuration = strCODuration
            gAssetTypeID = 0
            Dim frmAssetTypeEdit As New frmAssetTypeEdit

            frmAssetTypeEdit.ShowDialog()
            frmAssetTypeEdit.Dispose()

            If gAssetTypeID <> 0 Then
                clsDatabaseFunctions.MobileAssetTypeDelete(dgNewAssetTypes.ActiveRow.Cells(4).Value)
                gLocationID = 0
                gSiteID = 0
                gLocationName = ""
                gAssetTypeID = 0
            End If

            gCategoryID = 0
            gAssetTypeCode = 0
            gAssetTypeDescription = 0
            gCODuration = 0
            populateAssetTypes()
        Catch ex As Exception
            MessageBox.Show("Error: dgNewLocation_DoubleClickRow - " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Same binding pattern as the other grids, for assets scanned on mobile devices.
    ''' </summary>
    Private Sub PopulateAsset()
        Dim rsMobileAssets As New DataSet

        Try
            rsMobileAssets = clsDatabaseFunctions.AssetMobileGetDataset("")

            dgAssets.DataSource = rsMobileAssets.Tables(0)
            dgAssets.DataBind()

        Catch ex As Exception
            MessageBox.Show("Error: PopulateAsset - " & ex.Message)
        Finally
            rsMobileAssets.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Positions must match AssetMobileGetDataset. Column 0 is the hidden key that ProcessAsset and
    ''' "Delete Asset" delete by; column 5 is hidden and is read by ProcessAsset into gAssetMileage.
    ''' </summary>
    Private Sub dgAssets_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dgAssets.InitializeLayout

        dgAssets.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched

        dgAssets.DisplayLayout.Bands(0).Columns(0).Hidden = True

        dgAssets.DisplayLayout.Bands(0).Columns(1).Width = 150
        dgAssets.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Asset No"

        dgAssets.DisplayLayout.Bands(0).Columns(2).Width = 300
        dgAssets.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Asset Type"

        dgAssets.DisplayLayout.Bands(0).Columns(3).Width = 150
        dgAssets.DisplayLayout.Bands(0).Columns(3).Header.Caption = "Site"

        dgAssets.DisplayLayout.Bands(0).Columns(4).Width = 150
        dgAssets.DisplayLayout.Bands(0).Columns(4).Header.Caption = "Location"

        dgAssets.DisplayLayout.Bands(0).Columns(5).Width = 300
        dgAssets.DisplayLayout.Bands(0).Columns(5).Header.Caption = "Description"
        dgAssets.DisplayLayout.Bands(0).Columns(5).Hidden = True

        dgAssets.DisplayLayout.Bands(0).Columns(6).Width = 150
        dgAssets.DisplayLayout.Bands(0).Columns(6).Header.Caption = "SerialNo"

        dgAssets.DisplayLayout.Bands(0).Columns(7).Width = 150
        dgAssets.DisplayLayout.Bands(0).Columns(7).Header.Caption = "Department"
    End Sub
    ''' <summary>
    ''' Copies the active asset row into the asset globals, turning names into IDs, then opens an
    ''' asset edit form chosen from configuration. The mobile row is deleted only if gAssetID is
    ''' nonzero after the dialog. gAssetID is seeded from the asset-number lookup before the dialog,
    ''' so that check does not depend on the dialog alone.
    ''' </summary>
    Private Sub ProcessAsset()
        Try
            ' An empty grid exits before ActiveRow is touched. The Finally-free Try means no
            ' globals are changed on this path.
            If dgAssets.Rows.Count = 0 Then Exit Sub

            gAssetID = 0

            'get data from row
            Dim id As Int64 = dgAssets.ActiveRow.Cells(0).Value
            Dim assetNo As String = dgAssets.ActiveRow.Cells(1).Value
            Dim typeCode As String = dgAssets.ActiveRow.Cells(2).Value
            Dim siteName As String = dgAssets.ActiveRow.Cells(3).Value
            Dim locationCode As String = dgAssets.ActiveRow.Cells(4).Value
            Dim mileage As String = dgAssets.ActiveRow.Cells(5).Value
            Dim serialNo As String = dgAssets.ActiveRow.Cells(6).Value
            Dim deptCode As String = dgAssets.ActiveRow.Cells(7).Value

            gAssetID = clsDatabaseFunctions.getAssetID(assetNo)
            gAssetNo = assetNo
            gAssetTypeCode = typeCode
            gSiteID = clseaSite.GetID(siteName)
            ' The location code is resolved within gSiteID, so the site must be looked up on the
            ' previous line first.
            gLocationID = clsDatabaseFunctions.getLocationID(locationCode, gSiteID, 0)
            gAssetMileage = mileage
            gAssetTypeID = clsDatabaseFunctions.AssetTypeGetID(typeCode, -1)
            gSerialNo = serialNo
            gDepartmentID = clsDatabaseFunctions.getDepartmentID(deptCode)

            ' True only while the dialog is open. It is cleared after a normal close and in the
            ' Catch, so no path out of this method leaves it set.
            gblnUpdateAssetFromMobile = True

            Dim frmAssetEdit As Form
            ' Customer is compared in lower case against one customer code, which gets its own
            ' form. Otherwise MaintenanceVersion "2" picks frmAssetEdit_V2, and any other value
            ' picks frmAssetEdit.
            Select Case LCase(clsxConfigurations.GetValue("Customer"))
                Case "calvevik"
                    frmAssetEdit = New frmAssetEdit_Calvevik
                Case Else
                    If clsxConfigurations.GetValue("MaintenanceVersion") = CStr(2) Then
                        frmAssetEdit = New frmAssetEdit_V2
                    Else
                        frmAssetEdit = New frmAssetEdit
                    End If
            End Select
            frmAssetEdit.ShowDialog()
            frmAssetEdit.Dispose()

            If gAssetID <> 0 Then
                clsDatabaseFunctions.MobileAssetDelete(id)
            End If

            ' Every asset global this dialog could read is reset, including gAssetDescription and
            ' gDeptCode, which this method does not set, so later dialogs start clean.
            gblnUpdateAssetFromMobile = False
            gAssetMileage = ""
            gAssetNo = ""
            gAssetTypeCode = ""
            gAssetTypeID = 0
            gSiteID = 0
            gLocationID = 0
            gAssetDescription = ""
            gSerialNo = ""
            gDeptCode = Nothing
            gDepartmentID = 0
            PopulateAsset()
        Catch ex As Exception
            gblnUpdateAssetFromMobile = False
            MessageBox.Show("Error: dgAssets_DoubleClickRow - " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Double-click and the "Process Asset" bar item share this path.
    ''' </summary>
    Private Sub dgAssets_DoubleClickRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles dgAssets.DoubleClickRow
        ProcessAsset()
    End Sub
    ''' <summary>
    ''' At load this runs after ConsumableCheckOutFromMobile, so only rows that could not be applied
    ''' are listed.
    ''' </summary>
    Private Sub PopulateConsumableOut()
        Dim rs As New DataSet

        Try
            rs = clsDatabaseFunctions.ConsumableOutGetDataset()

            dgConsumableOut.DataSource = rs.Tables(0)
            dgConsumableOut.DataBind()

        Catch ex As Exception
            MessageBox.Show("Error: PopulateAsset - " & ex.Message)
        Finally
            rs.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Columns are addressed by name, so ConsumableOutGetDataset must return every name used here,
    ''' including ContactLastName, ContactFirstName and a separate AssetNo.
    ''' </summary>
    Private Sub dgConsumableOut_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dgConsumableOut.InitializeLayout

        dgConsumableOut.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched

        ' ColCheckOutID
        dgConsumableOut.DisplayLayout.Bands(0).Columns("MobileInvCheckOutID").Hidden = True

        dgConsumableOut.DisplayLayout.Bands(0).Columns("ContactID").Hidden = True

        ' ColAssetNo
        dgConsumableOut.DisplayLayout.Bands(0).Columns("MobileInvCheckOutAssetNo").Width = 150
        dgConsumableOut.DisplayLayout.Bands(0).Columns("MobileInvCheckOutAssetNo").Header.Caption = "Asset No"

        ' MobileInvCheckOutScannedDate
        dgConsumableOut.DisplayLayout.Bands(0).Columns("MobileInvCheckOutScannedDate").Width = 150
        dgConsumableOut.DisplayLayout.Bands(0).Columns("MobileInvCheckOutScannedDate").Header.Caption = "Date Time"
        ' Twelve-hour clock with AM/PM and day before month; a scan at 14:05 shows its time as
        ' "02:05 PM".
        dgConsumableOut.DisplayLayout.Bands(0).Columns("MobileInvCheckOutScannedDate").Format = "dd/MM/yyyy hh:mm tt"

        ' ColQty
        dgConsumableOut.DisplayLayout.Bands(0).Columns("MobileInvCheckOutQty").Width = 80
        dgConsumableOut.DisplayLayout.Bands(0).Columns("MobileInvCheckOutQty").Header.Caption = "Qty"

        ' ContactLastName
        dgConsumableOut.DisplayLayout.Bands(0).Columns("ContactLastName").Width = 150
        dgConsumableOut.DisplayLayout.Bands(0).Columns("ContactLastName").Header.Caption = "Last Name"

        ' ContactFirstName
        dgConsumableOut.DisplayLayout.Bands(0).Columns("ContactFirstName").Width = 150
        dgConsumableOut.DisplayLayout.Bands(0).Columns("ContactFirstName").Header.Caption = "First Name"

        dgConsumableOut.DisplayLayout.Bands(0).Columns("MobileInvCheckOutSite").Width = 150
        dgConsumableOut.DisplayLayout.Bands(0).Columns("MobileInvCheckOutSite").Header.Caption = "From Site"

        dgConsumableOut.DisplayLayout.Bands(0).Columns("MobileInvCheckOutLocation").Width = 150
        dgConsumableOut.DisplayLayout.Bands(0).Columns("MobileInvCheckOutLocation").Header.Caption = "From Location"

        ' Only the scanned MobileInvCheckOutAssetNo is shown; the separate AssetNo column is
        ' hidden.
        dgConsumableOut.DisplayLayout.Bands(0).Columns("AssetNo").Hidden = True
    End Sub
    ''' <summary>
    ''' At load this runs after ConsumableCheckInFromMobile, so only unapplied check-ins are listed.
    ''' </summary>
    Private Sub PopulateConsumableIn()
        Dim rs As New DataSet

        Try
            rs = clsDatabaseFunctions.ConsumableInGetDataset()

            dgConsumableIn.DataSource = rs.Tables(0)
            dgConsumableIn.DataBind()

        Catch ex As Exception
            MessageBox.Show("Error: PopulateAsset - " & ex.Message)
        Finally
            rs.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Name-based like the check-out layout. Site and location are captioned "To" because a
    ''' check-in adds stock there.
    ''' </summary>
    Private Sub dgConsumableIn_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dgConsumableIn.InitializeLayout

        dgConsumableIn.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched


        dgConsumableIn.DisplayLayout.Bands(0).Columns("MobileInvCheckInID").Hidden = True


        dgConsumableIn.DisplayLayout.Bands(0).Columns("MobileInvCheckInAssetNo").Width = 150
        dgConsumableIn.DisplayLayout.Bands(0).Columns("MobileInvCheckInAssetNo").Header.Caption = "Asset No"


        dgConsumableIn.DisplayLayout.Bands(0).Columns("MobileInvCheckInScannedDate").Width = 150
        dgConsumableIn.DisplayLayout.Bands(0).Columns("MobileInvCheckInScannedDate").Header.Caption = "Date Time"
        ' Same display format as the check-out grid.
        dgConsumableIn.DisplayLayout.Bands(0).Columns("MobileInvCheckInScannedDate").Format = "dd/MM/yyyy hh:mm tt"


        dgConsumableIn.DisplayLayout.Bands(0).Columns("MobileInvCheckInQty").Width = 80
        dgConsumableIn.DisplayLayout.Bands(0).Columns("MobileInvCheckInQty").Header.Caption = "Qty"


        dgConsumableIn.DisplayLayout.Bands(0).Columns("MobileInvCheckInSite").Width = 150
        dgConsumableIn.DisplayLayout.Bands(0).Columns("MobileInvCheckInSite").Header.Caption = "To Site"


        dgConsumableIn.DisplayLayout.Bands(0).Columns("MobileInvCheckInLocation").Width = 150
        dgConsumableIn.DisplayLayout.Bands(0).Columns("MobileInvCheckInLocation").Header.Caption = "To Location"

        dgConsumableIn.DisplayLayout.Bands(0).Columns("AssetNo").Hidden = True
    End Sub
    ''' <summary>
    ''' Dispatches on the item's display Text, so item captions must match these strings exactly.
    ''' Exit Sub inside the Try still runs the Finally, so the synch and cursor reset happen after
    ''' every click, even one that does nothing.
    ''' </summary>
    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            Select Case e.Item.Text
                Case "Add All"
                    ' "Add All" turns every pending location into a real one; the grid is then
                    ' reloaded to show what remains.
                    If dgNewLocation.Rows.Count = 0 Then Exit Sub
                    doDefaultLocationsAdd()
                    populateLocations()

                Case "Delete Location"
                    If dgNewLocation.Rows.Count = 0 Then Exit Sub
                    ' Deletes by the hidden key in Cells(2), the same one the double-click handler
                    ' uses.
                    clsDatabaseFunctions.MobileLocationDelete(dgNewLocation.ActiveRow.Cells(2).Value)
                    populateLocations()

                Case "Delete Type"
                    If dgNewAssetTypes.Rows.Count = 0 Then Exit Sub
                    ' Deletes by the hidden key in Cells(4).
                    clsDatabaseFunctions.MobileAssetTypeDelete(dgNewAssetTypes.ActiveRow.Cells(4).Value)
                    populateAssetTypes()

                Case "Process Asset"
                    ProcessAsset()

                Case "Delete Asset"
                    If dgAssets.Rows.Count = 0 Then Exit Sub
                    ' Deletes by the hidden key in Cells(0).
                    clsDatabaseFunctions.MobileAssetDelete(dgAssets.ActiveRow.Cells(0).Value)
                    PopulateAsset()

                ' Matched but empty, so a click only runs the Finally.
                Case "Process Transaction Out"

                Case "Delete Transaction Out"
                    ' These branches test the key cell instead of the row count before deleting.
                    ' The grid is reloaded either way.
                    If dgConsumableOut.ActiveRow.Cells(0).Value IsNot Nothing Then
                        MobileInventoryOutDelete(dgConsumableOut.ActiveRow.Cells(0).Value)
                    End If
                    PopulateConsumableOut()
                ' Matched but empty, like "Process Transaction Out".
                Case "Process Transaction In"

                Case "Delete Transaction In"
                    If dgConsumableIn.ActiveRow.Cells(0).Value IsNot Nothing Then
                        MobileInventoryInDelete(dgConsumableIn.ActiveRow.Cells(0).Value)
                    End If
                    PopulateConsumableIn()
            End Select
        Catch ex As Exception
            MessageBox.Show("Error Action Bar " & ex.Message)
        Finally
            ' Runs after every click, including errors and early exits.
            If clsDatabaseFunctions.MobileCheckOkayToWrite() Then clsGeneralMethods.RunAllFromMobileSynchs()
            System.Windows.Forms.Cursor.Current = Cursors.Default
        End Try

    End Sub
    ''' <summary>
    ''' Keeps the explorer bar on the action group for the visible tab, in the same order: keys map
    ''' to groups 0 to 4. A key not listed leaves the selection unchanged.
    ''' </summary>
    Private Sub tcDataManipulation_ActiveTabChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinTabControl.ActiveTabChangedEventArgs) Handles tcDataManipulation.ActiveTabChanged
        Select Case tcDataManipulation.ActiveTab.Key
            Case "New Locations"
                UltraExplorerBar1.Groups(0).Selected = True
            Case "New Asset Types"
                UltraExplorerBar1.Groups(1).Selected = True
            Case "Assets"
                UltraExplorerBar1.Groups(2).Selected = True
            Case "Consumables - Check Out"
                UltraExplorerBar1.Groups(3).Selected = True
            Case "Consumables - Check In"
                UltraExplorerBar1.Groups(4).Selected = True
        End Select

    End Sub

End Class

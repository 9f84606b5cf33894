' Lets the user check out the assets and consumables on one existing booking, which is identified
' by ApplicationVariables.gBookingID. On load, PopulateForm reads the booking's return date and
' contact into form fields. It then fills one grid with non-consumable lines not yet checked out
' and another with consumable lines that still have an outstanding quantity. The Check Out button
' walks both grids. For each selected asset it calls doCheckOut, and for each positive check
' quantity it calls doCheckOutConsumables. It reads the shared blnItemCheckedOut flag right after
' each call to decide whether to mark the booking line. It then runs BookingCheckIfComplete and
' reloads both grids, so fully handled lines disappear.
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports ZenlaRixBusinessFramework.ZenlaRixBusinessDatabaseFunctions

Public Class frmBookingCheckOut

#Region "Variables"

    ''' <summary>
    ''' Every method in this class that uses this name declares a parameter of the same name, which
    ''' shadows this field inside that method.
    ''' </summary>
    Dim lngBookingID As Long = 0
    ''' <summary>
    ''' The booking's BookingReturnDate, set by PopulateForm. doCheckOut uses it as the date the
    ''' asset is checked out until.
    ''' </summary>
    Dim dtCheckOutTo As Date
    ''' <summary>
    ''' The booking's ContactID, set by PopulateForm. Both check-out paths use it to look up the
    ''' contact's name for the transaction description and pass it to TransactionInsert as the
    ''' recipient.
    ''' </summary>
    Dim lngCheckOutToContactID As Long
    ''' <summary>
    ''' Result flag shared by doCheckOut and doCheckOutConsumables and the button handler. Each
    ''' check-out call resets it to False first and sets it True only after its database updates
    ''' finish. It stays False if the user cancels a prompt or an exception occurs before that
    ''' point.
    ''' </summary>
    Dim blnItemCheckedOut As Boolean = False

#End Region

#Region "Query Checkout Processing"

    ''' <summary>
    ''' Rewrites every editable column of one iBookingSchedule row by building literal SQL. Dates
    ''' are formatted as yyyy-MM-dd HH:mm:ss and read back with CONVERT style 102. Booleans go
    ''' through Math.Abs(CInt(...)) because CInt(True) is -1 in VB, so True is stored as 1 and False
    ''' as 0. If anything throws, the function returns its default value of 0.
    ''' </summary>
    Private Function UpdateBooking(ByVal lngBookingID As Long, _
                          ByVal lngContactID As Long, _
                          ByVal dtDateTime As Date, _
                          ByVal dtReturnDate As Date, _
                          ByVal blnIsReturn As Boolean, _
                          ByVal lngEnteredByID As Long, _
                          ByVal blnIsCancelled As Boolean, _
                          ByVal lngJobID As Long) As Long

        Dim strSql As String

        Try
            ' JobID is set only when a positive job ID is given. Otherwise the second statement
            ' leaves the stored JobID as it was.
            If lngJobID > 0 Then
                strSql = "UPDATE iBookingSchedule SET " _
                & "BookingDateTime = CONVERT(DATETIME, '" & Format(dtDateTime, "yyyy-MM-dd HH:mm:ss") & "', 102), " _
                & "ContactID = " & lngContactID & ", " _
                & "BookingReturnDate = CONVERT(DATETIME, '" & Format(dtReturnDate, "yyyy-MM-dd HH:mm:ss") & "', 102), " _
                & "BookingIsReturn = " & Math.Abs(CInt(blnIsReturn)) & ", " _
                & "BookingEnteredBy = " & lngEnteredByID & ", " _
                & "BookingIsCancelled = " & Math.Abs(CInt(blnIsCancelled)) & ", " _
                & "JobID = " & lngJobID & " " _
                & "WHERE(BookingID = " & lngBookingID & ")"
            Else
                strSql = "UPDATE iBookingSchedule SET " _
                & "BookingDateTime = CONVERT(DATETIME, '" & Format(dtDateTime, "yyyy-MM-dd HH:mm:ss") & "', 102), " _
                & "ContactID = " & lngContactID & ", " _
                & "BookingReturnDate = CONVERT(DATETIME, '" & Format(dtReturnDate, "yyyy-MM-dd HH:mm:ss") & "', 102), " _
                & "BookingIsReturn = " & Math.Abs(CInt(blnIsReturn)) & ", " _
                & "BookingEnteredBy = " & lngEnteredByID & ", " _
                & "BookingIsCancelled = " & Math.Abs(CInt(blnIsCancelled)) & " " _
                & "WHERE(BookingID = " & lngBookingID & ")"
            End If

            ' The function result is whatever SQLHelper.ExecuteNonQuery returns for the UPDATE.
            UpdateBooking = SQLHelper.ExecuteNonQuery(ApplicationVariables.gConnectionString, CommandType.Text, strSql)

        Catch ex As Exception

        End Try

    End Function

    ''' <summary>
    ''' Inserts a new iBookingSchedule row and returns its identity value. The trailing select
    ''' scope_identity() makes ExecuteScalar return the identity generated by this INSERT. New rows
    ''' are always written with BookingIsCancelled = 0. If anything throws, the function returns 0.
    ''' </summary>
    Private Function SaveBooking(ByVal lngContactID As Long, _
                          ByVal dtDateTime As Date, _
                          ByVal dtReturnDate As Date, _
                          ByVal blnIsReturn As Boolean, _
                          ByVal lngEnteredByID As Long, _
                          ByVal blnIsCancelled As Boolean, _
                          ByVal lngJobID As Long) As Long

        Dim strSql As String

        Try
            ' JobID is included only when positive. Otherwise the column is left out of the
            ' INSERT, so it takes whatever the table supplies for an omitted column.
            If lngJobID > 0 Then
                strSql = "INSERT INTO iBookingSchedule (BookingDateTime, ContactID, BookingReturnDate, BookingIsReturn, BookingEnteredBy, BookingIsCancelled, JobID) " _
                     & "VALUES (CONVERT(DATETIME, '" & Format(dtDateTime, "yyyy-MM-dd HH:mm:ss") & "', 102), " _
                     & "" & lngContactID & ", CONVERT(DATETIME, '" & Format(dtReturnDate, "yyyy-MM-dd HH:mm:ss") & "', 102), " _
                     & "" & Math.Abs(CInt(blnIsReturn)) & ", " & lngEnteredByID & ", 0, " & lngJobID & ") ;select scope_identity()"
            Else
                strSql = "INSERT INTO iBookingSchedule (BookingDateTime, ContactID, BookingReturnDate, BookingIsReturn, BookingEnteredBy, BookingIsCancelled) " _
                     & "VALUES (CONVERT(DATETIME, '" & Format(dtDateTime, "yyyy-MM-dd HH:mm:ss") & "', 102), " _
                     & "" & lngContactID & ", CONVERT(DATETIME, '" & Format(dtReturnDate, "yyyy-MM-dd HH:mm:ss") & "', 102), " _
                     & "" & Math.Abs(CInt(blnIsReturn)) & ", " & lngEnteredByID & ", 0) ;select scope_identity()"
            End If

            SaveBooking = clsSQLHelper.ExecuteScalar(ApplicationVariables.gConnectionString, strSql)

        Catch ex As Exception

        End Try

    End Function

#End Region

#Region "Query Asset Processing"

    ''' <summary>
    ''' Returns non-consumable assets whose site, location, asset number, condition and serial
    ''' number each start with the given text. Every filter is a prefix LIKE with a trailing %, so
    ''' passing an empty string for a field matches any non-null value in that column. Single quotes
    ''' are doubled so a value such as O'Brien stays inside the SQL string literal.
    ''' </summary>
    Private Function SearchAsset(strLocationName As String, strSiteName As String, strConditionDescription As String, strSerialNo As String, strDepartmentName As String, strCategoryDescription As String, strAssetNo As String) As DataSet

        Dim strSql As String

        Try

            ' Each INNER JOIN drops any asset that lacks a matching type, location, site,
            ' condition, department or category row.
            strSql = "SELECT eaAsset.AssetID, eaAsset.AssetNo, eaAsset.AssetSerialNo, eaAssetType.AssetTypeDescription, eaSite.SiteDescription, eaLocation.LocationDescription, eaCondition.ConditionDescription, xDepartment.DepartmentName, eaAssetCategory.AssetCategoryDescription, eaAsset.AssetIsDisposed, eaAsset.AssetIsCheckedOut " _
                                    & "FROM eaAsset INNER JOIN eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID INNER JOIN eaLocation ON eaAsset.LocationID = eaLocation.LocationID INNER JOIN eaSite ON eaLocation.SiteID = eaSite.SiteID INNER JOIN eaCondition ON eaAsset.ConditionID = eaCondition.ConditionID INNER JOIN xDepartment ON eaAsset.DepartmentID = xDepartment.DepartmentID INNER JOIN eaAssetCategory ON eaAssetType.AssetCategoryID = eaAssetCategory.AssetCategoryID " _
                                    & "WHERE (eaSite.SiteDescription LIKE '" & Replace(strSiteName, "'", "''") & "%') " _
                                    & "AND (eaLocation.LocationDescription LIKE '" & Replace(strLocationName, "'", "''") & "%') " _
                                    & "AND (eaAsset.AssetNo LIKE '" & Replace(strAssetNo, "'", "''") & "%') " _
                                    & "AND (eaCondition.ConditionDescription LIKE '" & Replace(strConditionDescription, "'", "''") & "%') " _
                                    & "AND (eaAsset.AssetIsConsumable = 0) " _
                                    & "AND (eaAsset.AssetSerialNo LIKE '" & Replace(strSerialNo, "'", "''") & "%')"
            SearchAsset = SQLHelper.ExecuteDataSet(ApplicationVariables.gConnectionString, CommandType.Text, strSql, Nothing)

        Catch ex As Exception

            Call LogError("frmBookingAddEdit - PopulateDG:" & ex.Message)

        End Try

    End Function

    ''' <summary>
    ''' Loads the booking's non-consumable lines that are not yet flagged as checked out and binds
    ''' them to dg. An added Boolean Selected column lets the user pick which assets to check out.
    ''' </summary>
    Private Sub PopulatedgAsset(ByVal lngBookingID As Long)

        Dim dsAssets As System.Data.DataSet
        Dim strSql As String
        Dim blnCheckOut As Boolean = True
        Try
            ' ilnkBookingAsset.AssetInventoryID is joined to eaAsset.AssetID here, so for
            ' non-consumable lines that column holds an asset ID. For consumable lines it holds an
            ' inventory ID instead.
            strSql = "SELECT eaAsset.AssetID, eaAsset.AssetNo, eaAsset.AssetSerialNo, eaAssetCategory.AssetCategoryDescription, eaAssetType.AssetTypeDescription, eaSite.SiteDescription, eaLocation.LocationDescription, ilnkBookingAsset.lnkBookingAssetQty, ilnkBookingAsset.BookingID, eaAsset.AssetIsCheckedOut FROM eaAsset INNER JOIN eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID INNER JOIN eaAssetCategory ON eaAssetType.AssetCategoryID = eaAssetCategory.AssetCategoryID INNER JOIN ilnkBookingAsset INNER JOIN eaSite INNER JOIN eaLocation ON eaSite.SiteID = eaLocation.SiteID ON ilnkBookingAsset.LocationID = eaLocation.LocationID ON eaAsset.AssetID = ilnkBookingAsset.AssetInventoryID WHERE (ilnkBookingAsset.lnkBookingAssetISConsumable = 0) AND (ilnkBookingAsset.BookingID = " & lngBookingID & ") AND (ilnkBookingAsset.lnkBookingIsCheckedOut = 0)"

            dsAssets = SQLHelper.ExecuteDataSet(ApplicationVariables.gConnectionString, CommandType.Text, strSql, Nothing)
            ' blnCheckOut.GetType yields System.Boolean, giving the grid a checkbox-style column
            ' that the handler later reads as the text "True".
            dsAssets.Tables(0).Columns.Add("Selected", blnCheckOut.GetType)
            ' Every row starts selected, so pressing Check Out without changes checks out every
            ' listed asset.
            For Each r As DataRow In dsAssets.Tables(0).Rows
                r("Selected") = blnCheckOut
            Next
            ' Binding the data set fires dg_InitializeLayout, which looks up columns by the names
            ' produced by the SELECT above.
            If Not dsAssets Is Nothing Then dg.DataSource = dsAssets

        Catch ex As Exception

            Call LogError("frmBookingAddEdit - PopulateDG:" & ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Formats dg after each bind. The column keys used here must match the aliases in
    ''' PopulatedgAsset's SELECT.
    ''' </summary>
    Private Sub dg_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dg.InitializeLayout

        dg.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4

        ' Updates are allowed for the whole band, and then every visible data column is set to
        ' NoEdit. This leaves Selected as the only visible column the user can change.
        dg.DisplayLayout.Bands(0).Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[True]

        ' Hidden but still the first column. btnCheckOut_Click reads Cells(0) as the asset ID, so
        ' the SELECT must keep AssetID first.
        dg.DisplayLayout.Bands(0).Columns("AssetID").Hidden = True

        dg.DisplayLayout.Bands(0).Columns("AssetNo").Width = 50
        dg.DisplayLayout.Bands(0).Columns("AssetNo").Header.Caption = "Asset No"
        dg.DisplayLayout.Bands(0).Columns("AssetNo").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

        dg.DisplayLayout.Bands(0).Columns("AssetSerialNo").Width = 50
        dg.DisplayLayout.Bands(0).Columns("AssetSerialNo").Header.Caption = "Serial No"
        dg.DisplayLayout.Bands(0).Columns("AssetSerialNo").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

        dg.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").Width = 50
        dg.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").Header.Caption = "Category"
        dg.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

        dg.DisplayLayout.Bands(0).Columns("AssetTypeDescription").Width = 100
        dg.DisplayLayout.Bands(0).Columns("AssetTypeDescription").Header.Caption = "Description"
        dg.DisplayLayout.Bands(0).Columns("AssetTypeDescription").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

        dg.DisplayLayout.Bands(0).Columns("SiteDescription").Width = 100
        dg.DisplayLayout.Bands(0).Columns("SiteDescription").Header.Caption = "Site"
        dg.DisplayLayout.Bands(0).Columns("SiteDescription").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

        dg.DisplayLayout.Bands(0).Columns("LocationDescription").Width = 50
        dg.DisplayLayout.Bands(0).Columns("LocationDescription").Header.Caption = "Location"
        dg.DisplayLayout.Bands(0).Columns("LocationDescription").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

        dg.DisplayLayout.Bands(0).Columns("lnkBookingAssetQty").Hidden = True
        dg.DisplayLayout.Bands(0).Columns("BookingID").Hidden = True

        dg.DisplayLayout.Bands(0).Columns("AssetIsCheckedOut").Width = 70
        dg.DisplayLayout.Bands(0).Columns("AssetIsCheckedOut").Header.Caption = "Checked Out"
        dg.DisplayLayout.Bands(0).Columns("AssetIsCheckedOut").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

    End Sub

#End Region

#Region "Query Consumables Processing"

    ''' <summary>
    ''' Returns inventory records of consumable assets whose site, location and asset number start
    ''' with the given text, ordered by AssetNo. Each row is one stock record at a location,
    ''' carrying its InventoryInStockQty. An empty filter string matches any non-null value.
    ''' </summary>
    Private Function SearchConsumables(strLocationName As String, strSiteName As String, strConditionDescription As String, strSerialNo As String, strDepartmentName As String, strCategoryDescription As String, strAssetNo As String) As DataSet

        Dim strSql As String

        Try

            strSql = "SELECT iInventory.InventoryID, eaAsset.AssetID, eaAsset.AssetNo, eaAssetType.AssetTypeDescription, eaSite.SiteDescription, eaLocation.LocationDescription, xDepartment.DepartmentName, eaAssetCategory.AssetCategoryDescription, iInventory.InventoryInStockQty " _
                                    & "FROM eaAssetCategory INNER JOIN eaAsset INNER JOIN eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID ON eaAssetCategory.AssetCategoryID = eaAssetType.AssetCategoryID INNER JOIN iInventory ON eaAsset.AssetID = iInventory.AssetID INNER JOIN eaSite INNER JOIN eaLocation ON eaSite.SiteID = eaLocation.SiteID ON iInventory.LocationID = eaLocation.LocationID INNER JOIN xDepartment ON iInventory.DepartmentID = xDepartment.DepartmentID " _
                                    & "WHERE (eaSite.SiteDescription LIKE '" & Replace(strSiteName, "'", "''") & "%') " _
                                    & "AND (eaLocation.LocationDescription LIKE '" & Replace(strLocationName, "'", "''") & "%') " _
                                    & "AND (eaAsset.AssetNo LIKE '" & Replace(strAssetNo, "'", "''") & "%') " _
                                    & "AND (eaAsset.AssetIsConsumable = 1) " _
                                    & "ORDER BY eaAsset.AssetNo"

            SearchConsumables = SQLHelper.ExecuteDataSet(ApplicationVariables.gConnectionString, CommandType.Text, strSql, Nothing)

        Catch ex As Exception

            Call LogError("frmBookingAddEdit - PopulatedgConsumables:" & ex.Message)

        End Try

    End Function

    ''' <summary>
    ''' Loads the booking's consumable lines that still have quantity left to issue and binds them
    ''' to dgConsumables. An editable Check Qty column is prefilled with the outstanding amount.
    ''' </summary>
    Private Sub PopulatedgConsumables(ByVal lngBookingID As Long)

        Dim dsConsumables As System.Data.DataSet
        Dim strSql As String
        Dim intCheckQty As Integer = 0

        Try
            strSql = "SELECT iInventory.InventoryID, eaAsset.AssetID, eaAsset.AssetNo, eaAssetCategory.AssetCategoryDescription, eaAssetType.AssetTypeDescription, eaSite.SiteDescription, eaLocation.LocationDescription, ilnkBookingAsset.lnkBookingAssetQty, ilnkBookingAsset.BookingID, ilnkBookingAsset.lnkBookingReturnQty FROM eaSite INNER JOIN eaLocation ON eaSite.SiteID = eaLocation.SiteID INNER JOIN ilnkBookingAsset INNER JOIN iInventory ON ilnkBookingAsset.AssetInventoryID = iInventory.InventoryID INNER JOIN eaAsset ON iInventory.AssetID = eaAsset.AssetID ON eaLocation.LocationID = ilnkBookingAsset.LocationID INNER JOIN eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID INNER JOIN eaAssetCategory ON eaAssetType.AssetCategoryID = eaAssetCategory.AssetCategoryID WHERE (ilnkBookingAsset.lnkBookingAssetISConsumable = 1) AND (ilnkBookingAsset.BookingID = " & lngBookingID & ") AND (ilnkBookingAsset.lnkBookingIsCheckedOut = 0)"

            ' This statement replaces the earlier one. It filters on booked quantity minus
            ' checked-out quantity rather than on lnkBookingIsCheckedOut, so a partly issued line
            ' keeps showing until fully issued. For example, booked 10 and checked 4 gives
            ' OutstandingQty 6, so the row stays. Booked 10 and checked 10 gives 0, so the row is
            ' excluded.
            strSql = "SELECT iInventory.InventoryID, eaAsset.AssetID, eaAsset.AssetNo, eaAssetCategory.AssetCategoryDescription, eaAssetType.AssetTypeDescription, eaSite.SiteDescription, eaLocation.LocationDescription, ilnkBookingAsset.lnkBookingAssetQty, ilnkBookingAsset.BookingID, ilnkBookingAsset.lnkBookingReturnQty, ilnkBookingAsset.lnkBookingCheckedOutQty, ilnkBookingAsset.lnkBookingAssetQty - ilnkBookingAsset.lnkBookingCheckedOutQty AS OutstandingQty FROM eaSite INNER JOIN eaLocation ON eaSite.SiteID = eaLocation.SiteID INNER JOIN ilnkBookingAsset INNER JOIN iInventory ON ilnkBookingAsset.AssetInventoryID = iInventory.InventoryID INNER JOIN eaAsset ON iInventory.AssetID = eaAsset.AssetID ON eaLocation.LocationID = ilnkBookingAsset.LocationID INNER JOIN eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID INNER JOIN eaAssetCategory ON eaAssetType.AssetCategoryID = eaAssetCategory.AssetCategoryID WHERE (ilnkBookingAsset.BookingID = " & lngBookingID & ") AND (ilnkBookingAsset.lnkBookingAssetIsConsumable = 1) AND (ilnkBookingAsset.lnkBookingAssetQty - ilnkBookingAsset.lnkBookingCheckedOutQty > 0)"

            dsConsumables = SQLHelper.ExecuteDataSet(ApplicationVariables.gConnectionString, CommandType.Text, strSql, Nothing)

            ' intCheckQty.GetType gives the column an Integer type.
            dsConsumables.Tables(0).Columns.Add("Check Qty", intCheckQty.GetType)
            For Each r As DataRow In dsConsumables.Tables(0).Rows
                ' Defaults the quantity to issue to everything still outstanding. With the 10/4
                ' example, Check Qty starts at 6.
                r("Check Qty") = r("OutstandingQty")
            Next

            If Not dsConsumables Is Nothing Then dgConsumables.DataSource = dsConsumables

        Catch ex As Exception

            Call LogError("frmBookingAddEdit - PopulatedgConsumables:" & ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Formats dgConsumables after each bind. Check Qty is the only column set to AllowEdit. The
    ''' column keys must match the aliases in PopulatedgConsumables.
    ''' </summary>
    Private Sub dgConsumables_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dgConsumables.InitializeLayout

        dgConsumables.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4

        dgConsumables.DisplayLayout.Bands(0).Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[True]

        ' Hidden but still the first column. btnCheckOut_Click reads Cells(0) as the inventory ID,
        ' so InventoryID must stay first in the SELECT.
        dgConsumables.DisplayLayout.Bands(0).Columns("InventoryID").Hidden = True
        dgConsumables.DisplayLayout.Bands(0).Columns("AssetID").Hidden = True

        dgConsumables.DisplayLayout.Bands(0).Columns("AssetNo").Width = 100
        dgConsumables.DisplayLayout.Bands(0).Columns("AssetNo").Header.Caption = "Asset No"
        dgConsumables.DisplayLayout.Bands(0).Columns("AssetNo").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

        dgConsumables.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").Width = 100
        dgConsumables.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").Header.Caption = "Category"
        dgConsumables.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

        dgConsumables.DisplayLayout.Bands(0).Columns("AssetTypeDescription").Width = 100
        dgConsumables.DisplayLayout.Bands(0).Columns("AssetTypeDescription").Header.Caption = "Description"
        dgConsumables.DisplayLayout.Bands(0).Columns("AssetTypeDescription").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

        dgConsumables.DisplayLayout.Bands(0).Columns("SiteDescription").Width = 100
        dgConsumables.DisplayLayout.Bands(0).Columns("SiteDescription").Header.Caption = "Site"
        dgConsumables.DisplayLayout.Bands(0).Columns("SiteDescription").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

        dgConsumables.DisplayLayout.Bands(0).Columns("LocationDescription").Width = 50
        dgConsumables.DisplayLayout.Bands(0).Columns("LocationDescription").Header.Caption = "Location"
        dgConsumables.DisplayLayout.Bands(0).Columns("LocationDescription").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

        dgConsumables.DisplayLayout.Bands(0).Columns("lnkBookingAssetQty").Width = 50
        dgConsumables.DisplayLayout.Bands(0).Columns("lnkBookingAssetQty").Header.Caption = "Booked Qty"
        dgConsumables.DisplayLayout.Bands(0).Columns("lnkBookingAssetQty").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

        ' btnCheckOut_Click reads this column by key to build the new cumulative checked-out
        ' total.
        dgConsumables.DisplayLayout.Bands(0).Columns("lnkBookingCheckedOutQty").Width = 50
        dgConsumables.DisplayLayout.Bands(0).Columns("lnkBookingCheckedOutQty").Header.Caption = "Checked Qty"
        dgConsumables.DisplayLayout.Bands(0).Columns("lnkBookingCheckedOutQty").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

        dgConsumables.DisplayLayout.Bands(0).Columns("OutstandingQty").Width = 50
        dgConsumables.DisplayLayout.Bands(0).Columns("OutstandingQty").Header.Caption = "Outstanding Qty"
        dgConsumables.DisplayLayout.Bands(0).Columns("OutstandingQty").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

        dgConsumables.DisplayLayout.Bands(0).Columns("Check Qty").Width = 50
        dgConsumables.DisplayLayout.Bands(0).Columns("Check Qty").Header.Caption = "Check Qty"
        dgConsumables.DisplayLayout.Bands(0).Columns("Check Qty").CellActivation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit

        dgConsumables.DisplayLayout.Bands(0).Columns("BookingID").Hidden = True
        dgConsumables.DisplayLayout.Bands(0).Columns("lnkBookingReturnQty").Hidden = True

    End Sub

    ''' <summary>
    ''' Issues intQty units from one inventory record to the booking's contact. It first checks
    ''' stock through CheckIfHaveEnoughQty. It then lowers the stock with a negative delta and logs
    ''' a check-out transaction against the record's asset. When stock looks short, the user chooses
    ''' whether to go ahead; Cancel changes nothing and leaves blnItemCheckedOut False.
    ''' </summary>
    Private Sub doCheckOutConsumables(lngCurrentInventoryId As Long, intQty As Integer)

        Dim lngCheckedOutByContactID, lngAssetID, lngEnteredByID, lngReasonID, lngCheckedOutToSiteID, lngCheckedOutToLocationID As Long
        Dim strFrom, strDescription As String
        Dim strContactName As String
        Dim dateCheckedOutTill As Date
        Dim dateTransactionTime As Date
        Try
            ' The flag is cleared first so a stale True from a previous row cannot mark this row.
            blnItemCheckedOut = False
            lngEnteredByID = ApplicationVariables.gUserID
            lngReasonID = mdlGeneralFunctions.FindReasonID("No Reason")
            strDescription = "Booking Check out"
            lngCheckedOutToLocationID = 0
            lngCheckedOutToSiteID = 0
            ' ContactGetName returns Nothing when the lookup fails, and VB's & operator treats
            ' Nothing as an empty string in the description.
            strContactName = ContactGetName(lngCheckOutToContactID)
            dateCheckedOutTill = Me.dtCheckOutTo
            ' The transaction is recorded against the asset that clsiInventory.GetAssetID returns
            ' for this inventory record, not against the inventory ID itself.
            lngAssetID = clsiInventory.GetAssetID(lngCurrentInventoryId)
            ' For example, intQty 5 produces "5 Item(s) was Checked Out To " followed by the
            ' contact name, the current time in dd/MM/yyyy HH:mm:ss, and the cleaned "Booking
            ' Check out" text.
            strDescription = CStr(intQty) & " Item(s) was Checked Out To " & strContactName & " - On " & Format(Now, "dd/MM/yyyy HH:mm:ss") & " -" & clsGeneralMethods.CleanInput(strDescription)

            'INV-093 Check inventory qty is sufficient
            If CheckIfHaveEnoughQty(lngCurrentInventoryId, intQty) = True Then
                ' 0 - intQty turns the issued amount into a negative change. For example, issuing
                ' 5 passes -5.
                clsDatabaseFunctions.InventoryUpdateQuantity(lngCurrentInventoryId, 0 - intQty, True)
                ' Site and location are passed as 0, and lngCheckOutToContactID is passed as the
                ' recipient of the check-out.
                clsDatabaseFunctions.TransactionInsert(clsDatabaseFunctions.getTransactionTypeID(3),
                                                                   Date.Now, lngCheckedOutToSiteID, lngCheckedOutToLocationID, lngAssetID, _
                                                                   lngEnteredByID, lngReasonID, strDescription, 0, 0, "", "", "0", lngCheckOutToContactID, Nothing)
                blnItemCheckedOut = True
            Else
                ' CheckIfHaveEnoughQty also returns False when the record is not found or the
                ' query fails, so the user is prompted in those cases too.
                Dim Msg As Long
                Msg = MsgBox("The quantity value entered exceeds the value in stock. Proceed?", MsgBoxStyle.OkCancel, "Checking Out Asset")
                If Msg = vbOK Then
                    ' On OK, the same decrement and transaction are applied even though the stock
                    ' check failed.
                    clsDatabaseFunctions.InventoryUpdateQuantity(lngCurrentInventoryId, 0 - intQty, True)
                    clsDatabaseFunctions.TransactionInsert(clsDatabaseFunctions.getTransactionTypeID(3),
                                 Date.Now, lngCheckedOutToSiteID, lngCheckedOutToLocationID, lngAssetID, _
                                 lngEnteredByID, lngReasonID, strDescription, 0, 0, "", "", "0", lngCheckOutToContactID, Nothing)
                    blnItemCheckedOut = True

                End If
            End If

        Catch ex As Exception
            Call LogError("frmCheckOut - doCheckOut:" & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Returns True only when the record's InventoryInStockQty is at least intQty. Equal counts as
    ''' enough: stock 8 with request 8 gives True, while request 9 gives False. No matching row or
    ''' any exception gives False.
    ''' </summary>
    Private Function CheckIfHaveEnoughQty(lngInventoryID As Long, intQty As Integer) As Boolean
        Dim strSql As String
        Dim dsStock As DataSet
        Dim bln As Boolean = False
        Try
            strSql = "SELECT InventoryInStockQty FROM iInventory WHERE (InventoryID = " & lngInventoryID & ")"
            dsStock = SQLHelper.ExecuteDataSet(ApplicationVariables.gConnectionString, CommandType.Text, strSql, Nothing)

            If dsStock.Tables(0).Rows.Count > 0 Then
                If dsStock.Tables(0).Rows(0).Item("InventoryInStockQty") >= intQty Then
                    bln = True
                End If
            End If
        Catch ex As Exception

        End Try
        Return bln
    End Function

    ''' <summary>
    ''' Returns the contact's name as "LastName, FirstName", built in SQL. A missing contact throws
    ''' on Rows(0), which is caught, so the result is Nothing.
    ''' </summary>
    Private Function ContactGetName(lngContactID As Long) As String

        Dim strSql As String
        Dim dsContact As DataSet

        Try

            strSql = "SELECT ContactLastName + N', ' + ContactFirstName AS Name FROM xContacts WHERE(ContactID = " & lngContactID & ")"
            dsContact = SQLHelper.ExecuteDataSet(ApplicationVariables.gConnectionString, CommandType.Text, strSql, Nothing)

            ContactGetName = dsContact.Tables(0).Rows(0).Item("Name")

        Catch ex As Exception

        End Try

    End Function

    ''' <summary>
    ''' Flags one non-consumable booking line as checked out, which removes it from
    ''' PopulatedgAsset's results and from BookingCheckIfComplete's outstanding list. lngAssetID is
    ''' matched against AssetInventoryID because that column holds the asset ID for non-consumable
    ''' lines.
    ''' </summary>
    Private Sub BookingMarkAssetCheckedOut(lngBookingID As Long, lngAssetID As Long)

        Dim strSQL As String

        Try

            strSQL = "UPDATE ilnkBookingAsset SET lnkBookingIsCheckedOut = 1 WHERE(BookingID = " & lngBookingID & ") And (lnkBookingAssetIsConsumable = 0) And (AssetInventoryID = " & lngAssetID & ")"
            SQLHelper.ExecuteNonQuery(ApplicationVariables.gConnectionString, CommandType.Text, strSQL)

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Sets the consumable line's checked-out quantity to intQty, replacing the stored value rather
    ''' than adding to it. The caller therefore passes the running total. lnkBookingIsCheckedOut is
    ''' set to 1 even for a partial issue, but the consumables grid and the completion test both go
    ''' by the quantity difference instead.
    ''' </summary>
    Private Sub BookingMarkConsumableCheckedOut(lngBookingID As Long, lngInventoryID As Long, intQty As Integer)

        Dim strSQL As String

        Try

            strSQL = "UPDATE ilnkBookingAsset SET lnkBookingIsCheckedOut = 1, lnkBookingCheckedOutQty = " & intQty & " WHERE(BookingID = " & lngBookingID & ") And (lnkBookingAssetIsConsumable = 1) And (AssetInventoryID = " & lngInventoryID & ")"
            SQLHelper.ExecuteNonQuery(ApplicationVariables.gConnectionString, CommandType.Text, strSQL)

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Marks the booking complete when no line is still outstanding. A line is outstanding if it is
    ''' a non-consumable not yet flagged, or a consumable whose booked quantity exceeds its
    ''' checked-out quantity. Zero matching rows, including a booking with no lines at all, sets
    ''' BookingIsComplete = 1. The flag is never cleared here.
    ''' </summary>
    Private Sub BookingCheckIfComplete(lngBookingId As Long)

        Dim strSQL As String
        Dim dsOutstanding As DataSet

        Try

            strSQL = "SELECT lnkBookingAssetID FROM ilnkBookingAsset WHERE (BookingID = " & lngBookingId & ") AND (((lnkBookingIsCheckedOut = 0) AND (lnkBookingAssetIsConsumable = 0)) OR ((lnkBookingAssetQty - lnkBookingCheckedOutQty > 0) AND (lnkBookingAssetIsConsumable = 1)))"
            dsOutstanding = SQLHelper.ExecuteDataSet(ApplicationVariables.gConnectionString, CommandType.Text, strSQL, Nothing)

            If dsOutstanding.Tables(0).Rows.Count = 0 Then
                strSQL = "UPDATE iBookingSchedule SET BookingIsComplete = 1 WHERE(BookingID = " & lngBookingId & ")"
                SQLHelper.ExecuteNonQuery(ApplicationVariables.gConnectionString, CommandType.Text, strSQL)
            End If

        Catch ex As Exception

        End Try

    End Sub

#Region "Query Checkout Asset"

    ''' <summary>
    ''' Checks out one non-consumable asset to the booking's contact until dtCheckOutTo. It first
    ''' compares the requested period with the asset type's allowed check-out length. It then saves
    ''' the until date on the asset and logs a check-out transaction. When the period is too long,
    ''' the user decides; Cancel changes nothing and leaves blnItemCheckedOut False.
    ''' </summary>
    Private Sub doCheckOut(intCurrentAssetId As Long)
        Dim intAssetID As Long
        Dim lngCheckedOutByContactID, lngEnteredByID, lngReasonID, lngCheckedOutToSiteID, lngCheckedOutToLocationID As Long
        Dim strFrom, strDescription As String
        Dim strContactName As String
        Dim dateCheckedOutTill As Date
        Dim dateTransactionTime As Date
        Try
            blnItemCheckedOut = False
            intAssetID = intCurrentAssetId
            lngEnteredByID = ApplicationVariables.gUserID

            lngReasonID = mdlGeneralFunctions.FindReasonID("No Reason")
            strDescription = "Booking Check out"

            lngCheckedOutToLocationID = 0
            lngCheckedOutToSiteID = 0
            strContactName = ContactGetName(lngCheckOutToContactID)


            dateCheckedOutTill = Me.dtCheckOutTo
            ' dateCheckedOutTill is turned into text by VB's default Date-to-String conversion, so
            ' its format follows the current culture.
            strDescription = "Item was Checked Out To " & strContactName & "-Until " & dateCheckedOutTill & " -" & clsGeneralMethods.CleanInput(strDescription)

            ' CheckIfAmountOfDaysAllowed also returns False when its lookups throw, so any failure
            ' there leads to the confirmation prompt rather than a silent check-out.
            If CheckIfAmountOfDaysAllowed(intAssetID, dateCheckedOutTill) = True Then
                ' The until date is saved before the transaction is logged. If the transaction
                ' insert throws, the saved date remains and the flag stays False.
                clsGeneralMethods.SaveDateCheckedOut(intAssetID, dateCheckedOutTill)

                clsDatabaseFunctions.TransactionInsert(clsDatabaseFunctions.getTransactionTypeID(3),
                                                                       Date.Now, lngCheckedOutToSiteID, lngCheckedOutToLocationID, intAssetID, _
                                                                       lngEnteredByID, lngReasonID, strDescription, 0, 0, "", "", "0", lngCheckOutToContactID, Nothing)
                blnItemCheckedOut = True

            Else
                Dim Msg As Long
                Msg = MsgBox("This exceeds the normal Checkout for this Asset. Proceed?", MsgBoxStyle.OkCancel, "Checking Out Asset")
                If Msg = vbOK Then
                    clsGeneralMethods.SaveDateCheckedOut(intAssetID, dateCheckedOutTill)

                    clsDatabaseFunctions.TransactionInsert(clsDatabaseFunctions.getTransactionTypeID(3),
                                          Date.Now, lngCheckedOutToSiteID, lngCheckedOutToLocationID, intAssetID, _
                                          lngEnteredByID, lngReasonID, strDescription, 0, 0, "", "", "0", lngCheckOutToContactID, Nothing)
                    blnItemCheckedOut = True

                End If
            End If

        Catch ex As Exception
            Call LogError("frmBookingCheckOut - doCheckOut:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns False when the number of days from now until dateCheckedOutTill is greater than the
    ''' asset type's allowed check-out length. Equal is allowed. For example, if the type allows 7
    ''' and the day count is 10, 7 &lt; 10 gives False; a day count of 7 gives True. The allowed
    ''' length is found through the asset's AssetTypeID, and any exception gives False.
    ''' </summary>
    Private Function CheckIfAmountOfDaysAllowed(intAssetID As Long, dateCheckedOutTill As Date) As Boolean
        Dim bln As Boolean = True
        Dim lngNumOfDaysAllowed As Long = 0
        Dim intNumOfDays As Long = 0
        Try
            lngNumOfDaysAllowed = clseaAssetType.GetCheckOutLength(CLng(clseaAsset.GetDataSet(intAssetID).Tables(0).Rows(0).Item("AssetTypeID")))
            intNumOfDays = clsGeneralMethods.GetNumberOfDaysBetween(Date.Now, dateCheckedOutTill)
            If lngNumOfDaysAllowed < intNumOfDays Then
                bln = False
            Else
                bln = True
            End If
        Catch ex As Exception
            Call LogError("frmBookingCheckOut - CheckIfAmountOfDaysAllowed:" & ex.Message)
            bln = False
        End Try
        Return bln
    End Function

#End Region

#End Region

#Region "Booking Processing"

    ''' <summary>
    ''' Loads the booking's return date and contact into dtCheckOutTo and lngCheckOutToContactID,
    ''' then fills both grids. Both check-out paths read these fields, so this must run before the
    ''' Check Out button is used.
    ''' </summary>
    Private Sub PopulateForm(ByVal lngBookingID As Long)

        Dim strSql As String
        Dim dsBooking As System.Data.DataSet

        Try

            strSql = "SELECT BookingID, BookingDateTime, ContactID, BookingReturnDate, BookingIsReturn, BookingEnteredBy, BookingIsCancelled, JobID FROM iBookingSchedule WHERE(BookingID = " & lngBookingID & ")"
            dsBooking = SQLHelper.ExecuteDataSet(ApplicationVariables.gConnectionString, CommandType.Text, strSql, Nothing)

            If dsBooking.Tables(0).Rows.Count > 0 Then

                Me.dtCheckOutTo = CDate(dsBooking.Tables(0).Rows(0).Item("BookingReturnDate"))
                Me.lngCheckOutToContactID = CLng(dsBooking.Tables(0).Rows(0).Item("ContactID"))
                Call PopulatedgAsset(lngBookingID)
                Call PopulatedgConsumables(lngBookingID)

            End If

        Catch ex As Exception

        End Try

        ' Runs even when the booking query throws or finds no row, so the grids still load. In
        ' that case the two fields keep their defaults.
        Try

            Call PopulatedgAsset(lngBookingID)
            Call PopulatedgConsumables(lngBookingID)

        Catch ex As Exception

        End Try

    End Sub

#Region "Form Methods"

    ''' <summary>
    ''' A gBookingID of zero or less only changes the title. No data is loaded, the grids stay
    ''' empty, and the check-out fields keep their defaults.
    ''' </summary>
    Private Sub frmAssetEdit_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        If ApplicationVariables.gBookingID <= 0 Then
            Me.Text = "Booking Add"
        Else
            Me.Text = "Checking Out"
            Call PopulateForm(ApplicationVariables.gBookingID)
        End If

    End Sub

#End Region

#Region "Control Events"

    ''' <summary>
    ''' Shows instructions for the active tab. A tab key other than "Assets" or "Consumables" leaves
    ''' the label text unchanged.
    ''' </summary>
    Private Sub tabControl_ActiveTabChanged(sender As Object, e As Infragistics.Win.UltraWinTabControl.ActiveTabChangedEventArgs) Handles tabControl.ActiveTabChanged

        Try
            Select Case tabControl.ActiveTab.Key

                Case "Assets"

                    lblMsg.Text = "Click on the Select box to select asset to check out."

                Case "Consumables"

                    lblMsg.Text = "Enter the quantity in the check out quantity, to check out."

            End Select
        Catch ex As Exception

            MessageBox.Show("Error Changing Active tab: " & ex.Message)

        End Try

    End Sub

#End Region

#End Region

#Region "Buttons"

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Processes the asset grid first, then the consumables grid, then checks whether the booking
    ''' is complete, and finally reloads both grids. The completion check must come after both loops
    ''' so it sees the updated flags and quantities. Because the grids are reloaded, lines that were
    ''' fully handled drop out of view.
    ''' </summary>
    Private Sub btnCheckOut_Click(sender As System.Object, e As System.EventArgs) Handles btnCheckOut.Click

        Dim lngAssetID As Long = 0
        Dim lngInventoryID As Long
        Dim intQty, intAlreadyCheckedOutQty, intCheckQty As Integer
        Dim assetRow As Infragistics.Win.UltraWinGrid.UltraGridRow
        For Each assetRow In Me.dg.Rows
            ' Selected is compared as display text, so only a cell whose text is exactly "True" is
            ' processed.
            If assetRow.Cells("Selected").Text = "True" Then
                lngAssetID = assetRow.Cells(0).Value
                Call doCheckOut(lngAssetID)
                ' The line is flagged only if doCheckOut finished. After a cancelled prompt or an
                ' error, the asset stays on the grid after the reload.
                If blnItemCheckedOut Then Call BookingMarkAssetCheckedOut(ApplicationVariables.gBookingID, lngAssetID)
            End If
        Next

        lngInventoryID = 0
        intQty = 0
        Dim consumableRow As Infragistics.Win.UltraWinGrid.UltraGridRow
        For Each consumableRow In Me.dgConsumables.Rows
            ' TryParse skips blank or non-numeric entries, and the > 0 test skips zero and
            ' negative quantities.
            If Integer.TryParse(consumableRow.Cells("Check Qty").Text, intCheckQty) AndAlso intCheckQty > 0 Then
                lngInventoryID = consumableRow.Cells(0).Value
                intQty = intCheckQty
                ' This is the total checked out when the grid was last loaded, read before the
                ' stock is changed.
                intAlreadyCheckedOutQty = consumableRow.Cells("lnkBookingCheckedOutQty").Value
                Call doCheckOutConsumables(lngInventoryID, intQty)
                ' Turns the amount just issued into the running total that
                ' BookingMarkConsumableCheckedOut stores. For example, 3 now plus 4 already gives
                ' 7.
                intQty = intQty + intAlreadyCheckedOutQty
                If blnItemCheckedOut Then Call BookingMarkConsumableCheckedOut(ApplicationVariables.gBookingID, lngInventoryID, intQty)
            End If
        Next

        ' Each PopulatedgAsset and PopulatedgConsumables call rebinds its grid, which fires
        ' InitializeLayout again.
        Call BookingCheckIfComplete(ApplicationVariables.gBookingID)
        Call PopulatedgAsset(ApplicationVariables.gBookingID)
        Call PopulatedgConsumables(ApplicationVariables.gBookingID)
        lblMsg.Text = "Assets checked out..successfully"

    End Sub

#End Region

End Class

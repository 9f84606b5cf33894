' Checks in the items issued against the booking whose ID is in ApplicationVariables.gBookingID.
' On load it reads the booking and fills two Infragistics grids: dg lists the booking's
' non-consumable assets still flagged as checked out, and dgConsumables lists its consumable lines
' with an editable Check Qty prefilled from the outstanding amount. The check-in button walks both
' grids. Ticked assets are cleared of their checked-out flag and a transaction is logged for each.
' Each consumable row with a positive quantity updates inventory, logs a transaction and adds to
' the line's return total, and then both grids are reloaded from the database. The form also holds
' helpers that insert, update and search bookings and assets, all built as SQL text and run
' against ApplicationVariables.gConnectionString.
Imports System.Data.SqlClient
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid


Public Class frmBookingCheckIn
    Private lngBookingID As Long = 0
    ''' <summary>
    ''' Return date and contact of the loaded booking, copied from iBookingSchedule by PopulateForm.
    ''' </summary>
    Private dtCheckOutTo As Date
    Private lngCheckOutToContactID As Long

#Region "Booking"

    '------------------------------------------------------------------------------------------------------------------------------------------
    Private Function UpdateBooking(ByVal lngBookingID As Long, ByVal lngContactID As Long, ByVal dtDateTime As Date, ByVal dtReturnDate As Date, ByVal blnIsReturn As Boolean, ByVal lngEnteredByID As Long, ByVal blnIsCancelled As Boolean, ByVal lngJobID As Long) As Long
        ' Rewrites the scheduling columns of one iBookingSchedule row and returns the row count
        ' reported by the UPDATE. 1 means the booking was matched; 0 means no match or an
        ' exception, because the exception is caught and lngTotalAffected keeps its default of 0.
        Dim sSQL As String
        Dim lngTotalAffected As Long
        Try
            ' JobID is written only for a positive job, so passing 0 leaves the stored JobID
            ' unchanged. Booleans become bits through Math.Abs(CInt(...)) because CInt(True) is -1
            ' in Visual Basic, so True gives 1 and False gives 0.
            If (lngJobID > 0) Then
                sSQL = "UPDATE iBookingSchedule SET BookingDateTime = CONVERT(DATETIME, '" & Format(dtDateTime, "yyyy-MM-dd HH:mm:ss") & "', 102), ContactID = " & CStr(lngContactID) & ", BookingReturnDate = CONVERT(DATETIME, '" & Format(dtReturnDate, "yyyy-MM-dd HH:mm:ss") & "', 102), BookingIsReturn = " & Math.Abs(CInt(blnIsReturn)) & ", BookingEnteredBy = " & CStr(lngEnteredByID) & ", BookingIsCancelled = " & Math.Abs(CInt(blnIsCancelled)) & ", JobID = " & CStr(lngJobID) & " WHERE(BookingID = " & CStr(lngBookingID) & ")"
            Else
                sSQL = "UPDATE iBookingSchedule SET BookingDateTime = CONVERT(DATETIME, '" & Format(dtDateTime, "yyyy-MM-dd HH:mm:ss") & "', 102), ContactID = " & CStr(lngContactID) & ", BookingReturnDate = CONVERT(DATETIME, '" & Format(dtReturnDate, "yyyy-MM-dd HH:mm:ss") & "', 102), BookingIsReturn = " & Math.Abs(CInt(blnIsReturn)) & ", BookingEnteredBy = " & CStr(lngEnteredByID) & ", BookingIsCancelled = " & Math.Abs(CInt(blnIsCancelled)) & " WHERE(BookingID = " & CStr(lngBookingID) & ")"
            End If
            lngTotalAffected = SQLHelper.ExecuteNonQuery(ApplicationVariables.gConnectionString, CommandType.Text, sSQL)
        Catch ex As Exception
        End Try
        Return lngTotalAffected
    End Function

    '------------------------------------------------------------------------------------------------------------------------------------------
    Private Function SaveBooking(ByVal lngContactID As Long, ByVal dtDateTime As Date, ByVal dtReturnDate As Date, ByVal blnIsReturn As Boolean, ByVal lngEnteredByID As Long, ByVal blnIsCancelled As Boolean, ByVal lngJobID As Long) As Long
        ' Inserts a booking and returns its new BookingID. The batch ends with select
        ' scope_identity(), so ExecuteScalar yields the identity created by this insert. On any
        ' exception the local keeps its default, and 0 is returned.
        Dim sSQL As String
        Dim lngBookingID As Long

        Try
            ' JobID is part of the column list only when positive; otherwise the database supplies
            ' that column. BookingIsCancelled is always inserted as 0, whatever blnIsCancelled
            ' holds.
            If (lngJobID > 0) Then
                sSQL = "INSERT INTO iBookingSchedule (BookingDateTime, ContactID, BookingReturnDate, BookingIsReturn, BookingEnteredBy, BookingIsCancelled, JobID) VALUES (CONVERT(DATETIME, '" & Format(dtDateTime, "yyyy-MM-dd HH:mm:ss") & "', 102), " & CStr(lngContactID) & ", CONVERT(DATETIME, '" & Format(dtReturnDate, "yyyy-MM-dd HH:mm:ss") & "', 102), " & Math.Abs(CInt(blnIsReturn)) & ", " & CStr(lngEnteredByID) & ", 0, " & CStr(lngJobID) & ") ;select scope_identity()"
            Else
                sSQL = "INSERT INTO iBookingSchedule (BookingDateTime, ContactID, BookingReturnDate, BookingIsReturn, BookingEnteredBy, BookingIsCancelled) VALUES (CONVERT(DATETIME, '" & Format(dtDateTime, "yyyy-MM-dd HH:mm:ss") & "', 102), " & CStr(lngContactID) & ", CONVERT(DATETIME, '" & Format(dtReturnDate, "yyyy-MM-dd HH:mm:ss") & "', 102), " & Math.Abs(CInt(blnIsReturn)) & ", " & CStr(lngEnteredByID) & ", 0) ;select scope_identity()"
            End If
            lngBookingID = clsSQLHelper.ExecuteScalar(ApplicationVariables.gConnectionString, sSQL)
        Catch ex As Exception
        End Try
        Return lngBookingID
    End Function

    '------------------------------------------------------------------------------------------------------------------------------------------
    Private Function SearchAsset(ByVal strLocationName As String, ByVal strSiteName As String, ByVal strConditionDescription As String, ByVal strSerialNo As String, ByVal strDepartmentName As String, ByVal strCategoryDescription As String, ByVal strAssetNo As String) As DataSet
        ' Returns non-consumable assets whose site, location, asset number, condition and serial
        ' number each start with the given text. An empty argument turns its filter into LIKE '%',
        ' which drops only rows where that column is NULL. Single quotes are doubled so text such
        ' as St John's stays inside the literal. On error the message is logged and the function
        ' returns Nothing.
        Dim sSQL As String
        Try
            sSQL = "SELECT eaAsset.AssetID, eaAsset.AssetNo, eaAsset.AssetSerialNo, eaAssetType.AssetTypeDescription, eaSite.SiteDescription, eaLocation.LocationDescription, eaCondition.ConditionDescription, xDepartment.DepartmentName, eaAssetCategory.AssetCategoryDescription, eaAsset.AssetIsDisposed, eaAsset.AssetIsCheckedOut " &
                   "FROM eaAsset INNER JOIN " &
                   "eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID INNER JOIN " &
                   "eaLocation ON eaAsset.LocationID = eaLocation.LocationID INNER JOIN " &
                   "eaSite ON eaLocation.SiteID = eaSite.SiteID INNER JOIN " &
                   "eaCondition ON eaAsset.ConditionID = eaCondition.ConditionID INNER JOIN " &
                   "xDepartment ON eaAsset.DepartmentID = xDepartment.DepartmentID INNER JOIN " &
                   "eaAssetCategory ON eaAssetType.AssetCategoryID = eaAssetCategory.AssetCategoryID " &
                   "WHERE (eaSite.SiteDescription LIKE '" & Replace(strSiteName, "'", "''") & "%') AND (eaLocation.LocationDescription LIKE '" & Replace(strLocationName, "'", "''") & "%') AND (eaAsset.AssetNo LIKE '" & Replace(strAssetNo, "'", "''") & "%') AND (eaCondition.ConditionDescription LIKE '" & Replace(strConditionDescription, "'", "''") & "%') AND (eaAsset.AssetIsConsumable = 0) AND (eaAsset.AssetSerialNo LIKE '" & Replace(strSerialNo, "'", "''") & "%')"
            Return SQLHelper.ExecuteDataSet(ApplicationVariables.gConnectionString, CommandType.Text, sSQL, Nothing)
        Catch ex As Exception
            mdlLogging.LogError("frmBookingAddEdit - PopulateDG:" & ex.Message)
        End Try
    End Function

    '------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub PopulatedgAsset(ByVal lngBookingID As Long)
        ' Fills dg with the booking's non-consumable lines whose asset is still flagged checked
        ' out. For these lines AssetInventoryID holds an AssetID, and site and location come from
        ' the booking line's LocationID, not from the asset's own location.
        Dim sSQL As String
        Dim DS As DataSet
        Dim blnSelectAll As Boolean = False
        Try

            sSQL = "SELECT eaAsset.AssetID, eaAsset.AssetNo, eaAsset.AssetSerialNo, eaAssetCategory.AssetCategoryDescription, eaAssetType.AssetTypeDescription, eaSite.SiteDescription, " &
                "eaLocation.LocationDescription, ilnkBookingAsset.lnkBookingAssetQty, ilnkBookingAsset.BookingID, eaAsset.AssetIsCheckedOut " &
                "FROM eaAsset INNER JOIN eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID INNER JOIN " &
                "eaAssetCategory ON eaAssetType.AssetCategoryID = eaAssetCategory.AssetCategoryID INNER JOIN " &
                "ilnkBookingAsset INNER JOIN eaSite INNER JOIN eaLocation ON eaSite.SiteID = eaLocation.SiteID ON " &
                "ilnkBookingAsset.LocationID = eaLocation.LocationID ON eaAsset.AssetID = ilnkBookingAsset.AssetInventoryID " &
                "WHERE (ilnkBookingAsset.lnkBookingAssetISConsumable = 0) AND (ilnkBookingAsset.BookingID = " & CStr(lngBookingID) & ") AND (eaAsset.AssetIsCheckedOut = 1) "

            DS = SQLHelper.ExecuteDataSet(ApplicationVariables.gConnectionString, CommandType.Text, sSQL, Nothing)
            ' Adds an unbound Boolean Selected column, set to False on every row, to serve as the
            ' tick box that btnCheckOut_Click reads. Putting it on the table before binding gives
            ' the grid a real column for it.
            DS.Tables(0).Columns.Add("Selected", blnSelectAll.GetType)
            For Each oRow As DataRow In DS.Tables(0).Rows()
                oRow("Selected") = blnSelectAll
            Next

            If Not DS Is Nothing Then
                ' Binding raises dg.InitializeLayout, which hides the ID columns and locks the
                ' data columns.
                dg.DataSource = DS
            End If
        Catch ex As Exception
            mdlLogging.LogError("frmBookingAddEdit - PopulateDG:" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Column keys here must match the column names in PopulatedgAsset's query, or the lookup
    ''' fails. AllowUpdate is on for the band, but every visible data column is set to Disabled;
    ''' only Selected gets no activation setting, so it is the one visible cell a user can change.
    ''' </summary>
    Private Sub dg_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dg.InitializeLayout
        dg.DisplayLayout.BorderStyle = UIElementBorderStyle.Rounded1Etched
        dg.DisplayLayout.Bands(0).Override.AllowUpdate = DefaultableBoolean.True

        ' AssetID stays in the band while hidden because btnCheckOut_Click reads it as
        ' row.Cells(0).
        dg.DisplayLayout.Bands(0).Columns("AssetID").Hidden = True

        dg.DisplayLayout.Bands(0).Columns("AssetNo").Width = 50
        dg.DisplayLayout.Bands(0).Columns("AssetNo").Header.Caption = "Asset No"
        dg.DisplayLayout.Bands(0).Columns("AssetNo").CellActivation = Activation.Disabled

        dg.DisplayLayout.Bands(0).Columns("AssetSerialNo").Width = 50
        dg.DisplayLayout.Bands(0).Columns("AssetSerialNo").Header.Caption = "Serial No"
        dg.DisplayLayout.Bands(0).Columns("AssetSerialNo").CellActivation = Activation.Disabled

        dg.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").Width = 50
        dg.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").Header.Caption = "Category"
        dg.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").CellActivation = Activation.Disabled

        dg.DisplayLayout.Bands(0).Columns("AssetTypeDescription").Width = 100
        dg.DisplayLayout.Bands(0).Columns("AssetTypeDescription").Header.Caption = "Description"
        dg.DisplayLayout.Bands(0).Columns("AssetTypeDescription").CellActivation = Activation.Disabled

        dg.DisplayLayout.Bands(0).Columns("SiteDescription").Width = 100
        dg.DisplayLayout.Bands(0).Columns("SiteDescription").Header.Caption = "Site"
        dg.DisplayLayout.Bands(0).Columns("SiteDescription").CellActivation = Activation.Disabled

        dg.DisplayLayout.Bands(0).Columns("LocationDescription").Width = 50
        dg.DisplayLayout.Bands(0).Columns("LocationDescription").Header.Caption = "Location"
        dg.DisplayLayout.Bands(0).Columns("LocationDescription").CellActivation = Activation.Disabled

        ' The booked quantity and BookingID travel with each row but are hidden, since assets are
        ' checked in whole by ticking rather than by quantity.
        dg.DisplayLayout.Bands(0).Columns("lnkBookingAssetQty").Hidden = True
        dg.DisplayLayout.Bands(0).Columns("BookingID").Hidden = True

        ' Every listed row shows this flag set, because the query only returns assets with
        ' AssetIsCheckedOut = 1.
        dg.DisplayLayout.Bands(0).Columns("AssetIsCheckedOut").Width = 70
        dg.DisplayLayout.Bands(0).Columns("AssetIsCheckedOut").Header.Caption = "Checked Out"
        dg.DisplayLayout.Bands(0).Columns("AssetIsCheckedOut").CellActivation = Activation.Disabled

    End Sub
    ''' <summary>
    ''' Consumable counterpart of SearchAsset. It joins through iInventory, so each stock record (an
    ''' asset held at a location for a department) is its own row with InventoryInStockQty. Rows are
    ''' filtered by site, location and asset-number prefixes and sorted by AssetNo.
    ''' </summary>
    Private Function SearchConsumables(ByVal strLocationName As String, ByVal strSiteName As String, ByVal strConditionDescription As String, ByVal strSerialNo As String, ByVal strDepartmentName As String, ByVal strCategoryDescription As String, ByVal strAssetNo As String) As DataSet
        Dim sSQL As String
        Try
            sSQL = "SELECT iInventory.InventoryID, eaAsset.AssetID, eaAsset.AssetNo, eaAssetType.AssetTypeDescription, eaSite.SiteDescription, eaLocation.LocationDescription, " &
                "xDepartment.DepartmentName, eaAssetCategory.AssetCategoryDescription, iInventory.InventoryInStockQty " &
                "FROM eaAssetCategory INNER JOIN " &
                "eaAsset INNER JOIN eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID ON " &
                "eaAssetCategory.AssetCategoryID = eaAssetType.AssetCategoryID INNER JOIN " &
                "iInventory ON eaAsset.AssetID = iInventory.AssetID INNER JOIN " &
                "eaSite INNER JOIN eaLocation ON eaSite.SiteID = eaLocation.SiteID ON " &
                "iInventory.LocationID = eaLocation.LocationID INNER JOIN " &
                "xDepartment ON iInventory.DepartmentID = xDepartment.DepartmentID " &
                "WHERE (eaSite.SiteDescription LIKE '" & Replace(strSiteName, "'", "''") & "%') AND (eaLocation.LocationDescription LIKE '" & Replace(strLocationName, "'", "''") & "%') AND (eaAsset.AssetNo LIKE '" & Replace(strAssetNo, "'", "''") & "%') AND (eaAsset.AssetIsConsumable = 1) " &
                "ORDER BY eaAsset.AssetNo"
            Return SQLHelper.ExecuteDataSet(ApplicationVariables.gConnectionString, CommandType.Text, sSQL, Nothing)
        Catch ex As Exception
            mdlLogging.LogError("frmBookingAddEdit - PopulatedgConsumables:" & ex.Message)
        End Try
    End Function

    '------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub PopulatedgConsumables(ByVal lngBookingID As Long)
        ' Fills dgConsumables with the booking's consumable lines plus an editable Check Qty
        ' column.
        Dim sSQL As String
        Dim DS As DataSet
        Dim lngStockQty As Integer = 0
        Try
            sSQL = "SELECT iInventory.InventoryID, eaAsset.AssetID, eaAsset.AssetNo, eaAssetCategory.AssetCategoryDescription, eaAssetType.AssetTypeDescription, eaSite.SiteDescription, " &
                   "eaLocation.LocationDescription, ilnkBookingAsset.lnkBookingAssetQty, ilnkBookingAsset.BookingID, ilnkBookingAsset.lnkBookingReturnQty " &
                   "FROM eaSite INNER JOIN eaLocation ON eaSite.SiteID = eaLocation.SiteID INNER JOIN " &
                   "ilnkBookingAsset INNER JOIN iInventory ON ilnkBookingAsset.AssetInventoryID = iInventory.InventoryID INNER JOIN " &
                   "eaAsset ON iInventory.AssetID = eaAsset.AssetID ON eaLocation.LocationID = ilnkBookingAsset.LocationID INNER JOIN " &
                   "eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID INNER JOIN " &
                   "eaAssetCategory ON eaAssetType.AssetCategoryID = eaAssetCategory.AssetCategoryID " &
                   "WHERE (ilnkBookingAsset.lnkBookingAssetISConsumable = 1) AND (ilnkBookingAsset.BookingID = " & CStr(lngBookingID) & ") AND (ilnkBookingAsset.lnkBookingIsCheckedOut = 0)"

            ' For consumable lines AssetInventoryID holds an InventoryID, so the join goes through
            ' iInventory to reach the asset. OutstandingQty is worked out by SQL Server as
            ' checked-out minus returned; for example, 10 out and 10 back gives 0. A NULL in
            ' either column makes the result NULL.
            sSQL = "SELECT iInventory.InventoryID, eaAsset.AssetID, eaAsset.AssetNo, eaAssetCategory.AssetCategoryDescription, eaAssetType.AssetTypeDescription, eaSite.SiteDescription, " &
                "eaLocation.LocationDescription, ilnkBookingAsset.lnkBookingAssetQty, ilnkBookingAsset.BookingID, ilnkBookingAsset.lnkBookingReturnQty, ilnkBookingAsset.lnkBookingCheckedOutQty, " &
                "ilnkBookingAsset.lnkBookingCheckedOutQty - ilnkBookingAsset.lnkBookingReturnQty AS OutstandingQty " &
                "FROM eaSite INNER JOIN eaLocation ON eaSite.SiteID = eaLocation.SiteID INNER JOIN " &
                "ilnkBookingAsset INNER JOIN iInventory ON ilnkBookingAsset.AssetInventoryID = iInventory.InventoryID INNER JOIN " &
                "eaAsset ON iInventory.AssetID = eaAsset.AssetID ON eaLocation.LocationID = ilnkBookingAsset.LocationID INNER JOIN " &
                "eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID INNER JOIN " &
                "eaAssetCategory ON eaAssetType.AssetCategoryID = eaAssetCategory.AssetCategoryID " &
                "WHERE (ilnkBookingAsset.BookingID = " & CStr(lngBookingID) & ") AND (ilnkBookingAsset.lnkBookingAssetIsConsumable = 1) "

            DS = SQLHelper.ExecuteDataSet(ApplicationVariables.gConnectionString, CommandType.Text, sSQL, Nothing)

            ' Check Qty takes its type from lngStockQty, which is Integer, so the grid edits it as
            ' a whole number.
            DS.Tables(0).Columns.Add("Check Qty", lngStockQty.GetType)
            For Each oRow As DataRow In DS.Tables(0).Rows()
                ' Check Qty is pre-filled with the checked-out quantity less the quantity already
                ' returned. For example, checked out 6 and returned 2 gives 4. Staff then lower or
                ' clear it before saving.
                oRow("Check Qty") = oRow("OutstandingQty")
            Next

            If Not DS Is Nothing Then
                dgConsumables.DataSource = DS
            End If
        Catch ex As Exception
            mdlLogging.LogError("frmBookingAddEdit - PopulatedgConsumables:" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Check Qty is the one column set to AllowEdit, and every other visible column is Disabled.
    ''' InventoryID, AssetID, BookingID, OutstandingQty and lnkBookingCheckedOutQty are hidden but
    ''' stay in each row; InventoryID is read as Cells(0) at check-in, so it must remain the first
    ''' column.
    ''' </summary>
    Private Sub dgConsumables_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dgConsumables.InitializeLayout
        dgConsumables.DisplayLayout.BorderStyle = UIElementBorderStyle.Rounded1Etched
        dgConsumables.DisplayLayout.Bands(0).Override.AllowUpdate = DefaultableBoolean.True

        dgConsumables.DisplayLayout.Bands(0).Columns("InventoryID").Hidden = True
        dgConsumables.DisplayLayout.Bands(0).Columns("AssetID").Hidden = True
        dgConsumables.DisplayLayout.Bands(0).Columns("AssetNo").Width = 100
        dgConsumables.DisplayLayout.Bands(0).Columns("AssetNo").Header.Caption = "Asset No"
        dgConsumables.DisplayLayout.Bands(0).Columns("AssetNo").CellActivation = Activation.Disabled
        dgConsumables.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").Width = 100
        dgConsumables.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").Header.Caption = "Category"
        dgConsumables.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").CellActivation = Activation.Disabled
        dgConsumables.DisplayLayout.Bands(0).Columns("AssetTypeDescription").Width = 100
        dgConsumables.DisplayLayout.Bands(0).Columns("AssetTypeDescription").Header.Caption = "Description"
        dgConsumables.DisplayLayout.Bands(0).Columns("AssetTypeDescription").CellActivation = Activation.Disabled
        dgConsumables.DisplayLayout.Bands(0).Columns("SiteDescription").Width = 100
        dgConsumables.DisplayLayout.Bands(0).Columns("SiteDescription").Header.Caption = "Site"
        dgConsumables.DisplayLayout.Bands(0).Columns("SiteDescription").CellActivation = Activation.Disabled
        dgConsumables.DisplayLayout.Bands(0).Columns("LocationDescription").Width = 50
        dgConsumables.DisplayLayout.Bands(0).Columns("LocationDescription").Header.Caption = "Location"
        dgConsumables.DisplayLayout.Bands(0).Columns("LocationDescription").CellActivation = Activation.Disabled
        dgConsumables.DisplayLayout.Bands(0).Columns("lnkBookingAssetQty").Width = 50
        dgConsumables.DisplayLayout.Bands(0).Columns("lnkBookingAssetQty").Header.Caption = "Booked Qty"
        dgConsumables.DisplayLayout.Bands(0).Columns("lnkBookingAssetQty").CellActivation = Activation.Disabled
        dgConsumables.DisplayLayout.Bands(0).Columns("lnkBookingReturnQty").Width = 50
        dgConsumables.DisplayLayout.Bands(0).Columns("lnkBookingReturnQty").Header.Caption = "Return Qty"
        dgConsumables.DisplayLayout.Bands(0).Columns("lnkBookingReturnQty").CellActivation = Activation.Disabled
        ' Hidden because its value has already been copied into Check Qty when the grid was
        ' filled.
        dgConsumables.DisplayLayout.Bands(0).Columns("OutstandingQty").Hidden = True

        dgConsumables.DisplayLayout.Bands(0).Columns("Check Qty").Width = 50
        dgConsumables.DisplayLayout.Bands(0).Columns("Check Qty").Header.Caption = "Check Qty"
        dgConsumables.DisplayLayout.Bands(0).Columns("Check Qty").CellActivation = Activation.AllowEdit

        dgConsumables.DisplayLayout.Bands(0).Columns("BookingID").Hidden = True
        dgConsumables.DisplayLayout.Bands(0).Columns("lnkBookingCheckedOutQty").Hidden = True


    End Sub

    '------------------------------------------------------------------------------------------------------------------------------------------
    '------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub doCheckInConsumables(ByVal lngCurrentInventoryID As Long, ByVal intCheckInQty As Integer)
        ' Returns intCheckInQty units of one inventory record and logs the event. The asset is
        ' looked up from the inventory record so the transaction is filed against the asset. The
        ' note reads like "4 Item(s) was Checked In at <now> -" followed by the cleaned "Booking
        ' Return" text.
        Dim intNewStockQty As Integer
        Dim lngCurrentAssetID As Long
        Dim lngCurrentUserID As Long
        Dim strTransactionNote As String
        Dim lngReasonID As Long
        Dim lngWorkingMaintenanceID As Long
        Try
            lngCurrentUserID = ApplicationVariables.gUserID
            lngReasonID = mdlGeneralFunctions.FindReasonID("No Reason")
            strTransactionNote = "Booking Return"

            'Update Stock
            intNewStockQty = intCheckInQty
            ' Update Stock And Transaction Note
            lngCurrentAssetID = clsiInventory.GetAssetID(lngCurrentInventoryID)
            strTransactionNote = CStr(intNewStockQty) & " Item(s) was Checked In at " & CStr(Date.Now) & " -" & clsGeneralMethods.CleanInput(strTransactionNote)

            ' The returned count is passed with True as the third argument; what that flag does is
            ' decided inside InventoryUpdateQuantity.
            clsDatabaseFunctions.InventoryUpdateQuantity(lngCurrentInventoryID, intNewStockQty, True)

            ' lngWorkingMaintenanceID keeps its default 0 here, so 0 goes in the third argument,
            ' where doCheckIn passes a location. getTransactionTypeID(4) selects the same
            ' transaction type that doCheckIn uses.
            clsDatabaseFunctions.TransactionInsert(clsDatabaseFunctions.getTransactionTypeID(4), Date.Now, lngWorkingMaintenanceID, 0, lngCurrentAssetID, lngCurrentUserID, lngReasonID, strTransactionNote, 0, 0, "", "", "", ApplicationVariables.gDefaultContactID, Nothing)

        Catch ex As Exception
            ' Errors are shown per row. btnCheckOut_Click then carries on with the next row and
            ' still calls BookingMarkConsumableReturn for this one.
            MessageBox.Show("Error doCheckInConsumables " & ex.Message)
        End Try
    End Sub

    '---------------------------------------------
    '---------------------------------------------
    '----------------------------------------------------------------------------------------------------------------------------------------------
    Private Function ContactGetName(ByVal lngContactID As Long) As String
        ' Returns the contact's last name, a comma and space, then the first name. If no row
        ' matches, Rows(0) throws, the exception is caught, and the function falls through to
        ' return Nothing.
        Dim sSQL As String
        Dim DS As DataSet
        Try
            sSQL = "SELECT ContactLastName + N', ' + ContactFirstName AS Name FROM xContacts WHERE(ContactID = " & CStr(lngContactID) & ")"

            DS = SQLHelper.ExecuteDataSet(ApplicationVariables.gConnectionString, CommandType.Text, sSQL, Nothing)
            Return DS.Tables(0).Rows(0)("Name")
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Sets lnkBookingIsCheckedOut = 1 on the booking's non-consumable line for one asset. The
    ''' consumable test in the WHERE keeps it off a consumable line whose InventoryID happens to
    ''' equal the same number.
    ''' </summary>
    Private Sub BookingMarkAssetCheckedOut(ByVal lngBookingID As Long, ByVal lngAssetID As Long)
        Dim sSQL As String
        Try
            sSQL = "UPDATE ilnkBookingAsset SET lnkBookingIsCheckedOut = 1 WHERE(BookingID = " & CStr(lngBookingID) & ") And (lnkBookingAssetIsConsumable = 0) And (AssetInventoryID = " & CStr(lngAssetID) & ")"
            SQLHelper.ExecuteNonQuery(ApplicationVariables.gConnectionString, CommandType.Text, sSQL)
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Adds intQty to a consumable line's running return total by reading the stored value and
    ''' writing back the sum; for example, 2 already returned plus 3 now stores 5. The same UPDATE
    ''' also sets lnkBookingIsCheckedOut = 1.
    ''' </summary>
    Private Sub BookingMarkConsumableReturn(ByVal lngBookingID As Long, ByVal lngInventoryID As Long, ByVal intQty As Integer)
        Dim sSQL As String
        Dim DS As DataSet
        Dim intNewReturnQty As Integer = 0
        Try
            sSQL = "SELECT lnkBookingReturnQty FROM ilnkBookingAsset WHERE(BookingID = " & CStr(lngBookingID) & ") And (lnkBookingAssetIsConsumable = 1) And (AssetInventoryID = " & CStr(lngInventoryID) & ")"
            DS = SQLHelper.ExecuteDataSet(ApplicationVariables.gConnectionString, CommandType.Text, sSQL, Nothing)

            If DS.Tables(0).Rows.Count > 0 Then
                intNewReturnQty = DS.Tables(0).Rows(0)("lnkBookingReturnQty") + intQty
            Else
                ' With no matching line the total is just intQty, but the UPDATE below then
                ' matches no row, so nothing is stored.
                intNewReturnQty = intQty
            End If

            sSQL = "UPDATE ilnkBookingAsset SET lnkBookingIsCheckedOut = 1, lnkBookingReturnQty = " & CStr(intNewReturnQty) & " WHERE(BookingID = " & CStr(lngBookingID) & ") And (lnkBookingAssetIsConsumable = 1) And (AssetInventoryID = " & CStr(lngInventoryID) & ")"
            SQLHelper.ExecuteNonQuery(ApplicationVariables.gConnectionString, CommandType.Text, sSQL)
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Marks the booking complete once no line is outstanding. A line counts as outstanding while
    ''' lnkBookingIsCheckedOut is 0 or its booked quantity exceeds the checked-out quantity; for
    ''' example, booked 5 and checked out 3 leaves 2 and blocks completion.
    ''' </summary>
    Private Sub BookingCheckIfComplete(ByVal lngBookingId As Long)
        Dim sSQL As String
        Dim DS As DataSet
        Try
            ' check for consumable and asset issued still
            sSQL = "SELECT lnkBookingAssetID FROM ilnkBookingAsset WHERE (BookingID = " & lngBookingId & ") AND ((lnkBookingIsCheckedOut = 0) OR (lnkBookingAssetQty - lnkBookingCheckedOutQty > 0))"
            DS = SQLHelper.ExecuteDataSet(ApplicationVariables.gConnectionString, CommandType.Text, sSQL, Nothing)
            If DS.Tables(0).Rows.Count = 0 Then
                sSQL = "UPDATE iBookingSchedule SET BookingIsComplete = 1 WHERE(BookingID = " & lngBookingId & ")"
                SQLHelper.ExecuteNonQuery(ApplicationVariables.gConnectionString, CommandType.Text, sSQL)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Returns one asset: it looks up the previous site and location, clears AssetIsCheckedOut and
    ''' logs a transaction carrying that location. Both IDs start at 0, so if GetPreviousLocation
    ''' leaves them untouched the transaction records location 0.
    ''' </summary>
    Private Sub doCheckIn(ByVal intCurrentAssetID As Long)
        Try

            Dim lngCurrentAssetID As Long
            Dim lngCurrentUserID As Long
            Dim strTransactionNote As String
            Dim lngReasonID As Long
            Dim lngNewLocationID As Long
            Dim lngNewSiteID As Long

            lngCurrentAssetID = intCurrentAssetID
            lngCurrentUserID = ApplicationVariables.gUserID
            lngReasonID = mdlGeneralFunctions.FindReasonID("No Reason")
            strTransactionNote = "Booking Check in"
            lngNewLocationID = 0
            lngNewSiteID = 0

            'Update Asset and insert Transaction
            strTransactionNote = "Item was Checked In at " & CStr(Date.Now) & " -" & clsGeneralMethods.CleanInput(strTransactionNote)
            clseaAsset.GetPreviousLocation(lngCurrentAssetID, lngNewSiteID, lngNewLocationID)

            ' Only the asset's flag changes; the booking line is not touched. The asset leaves dg
            ' on reload because that query requires AssetIsCheckedOut = 1.
            clseaAsset.Update(lngCurrentAssetID, New SqlParameter("@AssetIsCheckedOut", False))
            clsDatabaseFunctions.TransactionInsert(clsDatabaseFunctions.getTransactionTypeID(4), Date.Now, lngNewLocationID, 0, lngCurrentAssetID, lngCurrentUserID, lngReasonID, strTransactionNote, 0, 0, "", "", "", ApplicationVariables.gDefaultContactID, Nothing)

        Catch ex As Exception
            MessageBox.Show("Error doCheckIn " & ex.Message)
        End Try
    End Sub
#End Region

#Region "Control Events"


    '------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub PopulateForm(ByVal lngBookingID As Long)

        ' Loads the booking header into dtCheckOutTo and lngCheckOutToContactID, then fills both
        ' grids. If no booking row is found, those fields keep their previous values.
        Try
            Dim sSQL As String
            Dim DS As DataSet
            sSQL = "SELECT BookingID, BookingDateTime, ContactID, BookingReturnDate, BookingIsReturn, BookingEnteredBy, BookingIsCancelled, JobID FROM iBookingSchedule WHERE(BookingID = " & CStr(lngBookingID) & ")"

            DS = SQLHelper.ExecuteDataSet(ApplicationVariables.gConnectionString, CommandType.Text, sSQL, Nothing)
            If DS.Tables(0).Rows.Count > 0 Then
                ' Assigned straight from the row. A NULL BookingReturnDate or ContactID throws
                ' here and skips the grid fills in this block.
                dtCheckOutTo = DS.Tables(0).Rows(0)("BookingReturnDate")
                lngCheckOutToContactID = DS.Tables(0).Rows(0)("ContactID")

                PopulatedgAsset(lngBookingID)
                PopulatedgConsumables(lngBookingID)
            End If
        Catch ex As Exception

        End Try

        ' The grids are filled again outside the first Try, so they still load when the header
        ' lookup finds nothing or throws. When the header loads normally, each grid is filled
        ' twice.
        Try
            PopulatedgAsset(lngBookingID)
            PopulatedgConsumables(lngBookingID)

        Catch ex As Exception

        End Try

    End Sub

    Private Sub frmAssetEdit_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' A zero or negative gBookingID only retitles the form. The grids stay unbound, their
        ' layout handlers never run, and the check-in button finds no rows.
        If ApplicationVariables.gBookingID <= 0 Then
            Me.Text = "Booking Add"
        Else
            Me.Text = "Checking In - Returning"
            PopulateForm(ApplicationVariables.gBookingID)
        End If
    End Sub
    Private Sub tabControl_ActiveTabChanged(sender As Object, e As Infragistics.Win.UltraWinTabControl.ActiveTabChangedEventArgs) Handles tabControl.ActiveTabChanged
        Try
            ' These strings must match the tab Key values set on tabControl; any other tab leaves
            ' lblMsg unchanged.
            Select Case tabControl.ActiveTab.Key
                Case "Assets"
                    lblMsg.Text = "Click on the Select box to select asset to check in."
                Case "Consumables"
                    lblMsg.Text = "Enter the quantity in the check in quantity, to return."
            End Select
        Catch ex As Exception
            MessageBox.Show("Error Changing Active tab: " & ex.Message)
        End Try
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Processes both grids in one pass: ticked assets first, then consumables with a positive
    ''' Check Qty, and finally both grids are reloaded so the screen shows what was stored.
    ''' </summary>
    Private Sub btnCheckOut_Click(sender As Object, e As EventArgs) Handles btnCheckOut.Click
        Dim lngAssetCurrentID As Long = 0
        Dim lngCurrentInventoryID As Long
        Dim intCheckInQty As Integer

        For Each row As UltraGridRow In dg.Rows
            ' The Selected cell's text is compared with "True", so only ticked rows are checked
            ' in. Cells(0) is AssetID, the first column of PopulatedgAsset's query.
            If row.Cells("Selected").Text = "True" Then
                lngAssetCurrentID = row.Cells(0).Value
                doCheckIn(lngAssetCurrentID)
            End If
        Next

        lngCurrentInventoryID = 0
        intCheckInQty = 0

        For Each row As UltraGridRow In dgConsumables.Rows
            ' An empty or non-numeric cell reads as 0, so that row is skipped and later
            ' consumable rows are still processed.
            If Val(row.Cells("Check Qty").Text) > 0 Then
                ' Here Cells(0) is InventoryID, the first column of the consumables query, and the
                ' Check Qty value is converted to Integer.
                lngCurrentInventoryID = row.Cells(0).Value
                intCheckInQty = row.Cells("Check Qty").Value
                If intCheckInQty > 0 Then
                    doCheckInConsumables(lngCurrentInventoryID, intCheckInQty)
                End If
                ' The return total is added even if doCheckInConsumables failed, because that
                ' method reports its own errors and returns normally.
                BookingMarkConsumableReturn(ApplicationVariables.gBookingID, lngCurrentInventoryID, intCheckInQty)
            End If
        Next

        ' Set whatever happened per row; failures show only through the message boxes in doCheckIn
        ' and doCheckInConsumables.
        lblMsg.Text = "Assets Checked In / Return ..successfully"
        ' After the reload, checked-in assets are gone from dg. A fully returned consumable line
        ' stays listed with Check Qty 0 because its outstanding amount is now zero, so clicking
        ' again skips it.
        PopulatedgAsset(ApplicationVariables.gBookingID)
        PopulatedgConsumables(ApplicationVariables.gBookingID)
    End Sub

#End Region



End Class

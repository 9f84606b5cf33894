' Lets a user pick an Excel workbook, preview its rows in the grid dg with incomplete rows shown
' in red, and then import every row as an asset. The path the user drives runs btnBrowse_Click,
' which fills txtLocation, then btnValidate_Click, which binds the workbook to the grid, then
' btnImport_Click, which reads the same workbook again and hands it to SaveAsset. For each row,
' SaveAsset finds or creates the region, zone, site, location, department, category, manufacturer
' and asset type. It then either inserts a new asset, with optional inventory, maintenance and
' depreciation records, or updates an existing one. The shared variables gAssetID, gOccursID and
' gMaintenanceID carry IDs between these steps and are zeroed before the loop and after each row.
' Import, GetOccurID, GetMantenanceID and ModifyData form a separate, simpler import and
' renumbering path.
Imports System.Data
Imports System.Data.SqlClient
Imports System.IO

Public Class frmImportManual
    ''' <summary>
    ''' Used only as a file picker by btnBrowse_Click, with the overwrite prompt turned off, so
    ''' choosing an existing workbook does not ask to replace it.
    ''' </summary>
    Private SaveFileDialog1 As New System.Windows.Forms.SaveFileDialog
    ''' <summary>
    ''' Set to Nothing just before it is passed to clseaAsset.Insert in Import, so assets created
    ''' there carry no picture.
    ''' </summary>
    Private m_objAssetPicture() As Byte

    ''' <summary>
    ''' Returns the first DepreciationID stored for the asset, or 0 when there is none or the query
    ''' fails. SaveAsset treats 0 as "no depreciation yet", so a failed query also leads to an
    ''' insert.
    ''' </summary>
    Private Function CheckDepreciation(ByVal lngAssetID As Long) As Long
        Dim ds As DataSet

        Try
            ds = clsGeneralMethods.returnSQLDataset("SELECT DepreciationID FROM eaDepreciation WHERE AssetID = " & lngAssetID, "table")

            ' When several depreciation rows exist, only the first returned row's ID is used.
            If ds.Tables(0).Rows.Count >= 1 Then
                Return CLng(ds.Tables(0).Rows(0)(0))
            Else
                Return 0
            End If

        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Reads the workbook named in txtLocation and binds it to dg for preview; any error is
    ''' swallowed, so a bad path leaves the grid as it was.
    ''' </summary>
    Private Function PopulateAssetDG() As Boolean
        Dim clsGen As New clsGeneralMethods
        Dim ds As DataSet

        Try
            ds = clsGen.ReadExcelIntoDataset(Me.txtLocation.Text, "")

            ' A Nothing result from the reader keeps the previous binding instead of clearing the
            ' grid.
            If Not ds Is Nothing Then
                Me.dg.DataSource = ds
                Me.dg.DataBind()
            End If

        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Runs for each row as the grid binds. The workbook needs columns named exactly "Asset Number"
    ''' and "Type", because the cells are looked up by those names.
    ''' </summary>
    Private Sub dg_InitializeRow(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeRowEventArgs) Handles dg.InitializeRow
        If IsDBNull(e.Row.Cells("Asset Number").Value) Then
            e.Row.Appearance.BackColor = Color.Red
        ElseIf IsDBNull(e.Row.Cells("Type").Value) Then
            e.Row.Appearance.BackColor = Color.Red
        End If
    End Sub
    ''' <summary>
    ''' Returns the highest MaintenanceOccursID and treats it as the row Import has just inserted,
    ''' so it must be called straight after MaintenanceOccursInsert. On an empty table MAX yields
    ''' NULL, CLng fails, and the Catch returns 0.
    ''' </summary>
    Private Function GetOccurID() As Long
        Dim ds As DataSet

        Try
            ds = clsGeneralMethods.returnSQLDataset("SELECT MAX(MaintenanceOccursID) AS ID FROM eaMaintenanceOccurs", "table")

            If ds.Tables(0).Rows.Count >= 1 Then
                Return CLng(ds.Tables(0).Rows(0)(0))
            End If

        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Same approach as GetOccurID for eaMaintenance: the highest MaintenanceID is taken as the row
    ''' just added by MaintenanceInsert, and an empty table gives 0.
    ''' </summary>
    Private Function GetMantenanceID() As Long
        Dim ds As DataSet

        Try
            ds = clsGeneralMethods.returnSQLDataset("SELECT MAX(MaintenanceID) AS ID FROM eaMaintenance", "table")

            If ds.Tables(0).Rows.Count >= 1 Then
                Return CLng(ds.Tables(0).Rows(0)(0))
            End If

        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Imports rows from the workbook in txtLocation, inserting an asset only when its asset number
    ''' is not yet stored. Unlike SaveAsset, it reads the user-defined status, base code and date
    ''' columns, and it never updates existing assets.
    ''' </summary>
    Private Sub Import()

        Dim clsGen As New clsGeneralMethods
        Dim ds As DataSet = New DataSet
        Dim i As Integer
        Dim iRecord As Integer

        Dim strRegion As String = ""
        Dim strZone As String = ""
        Dim strSite As String = ""
        Dim strLocation As String = ""
        Dim strDepartment As String = ""
        Dim sType As String = ""
        Dim strAdditional As String = ""
        Dim strCategory As String = ""
        Dim strAssetNo As String = ""
        Dim strSerial As String = ""
        Dim strStatus As String = ""
        Dim strCheck As String = ""
        Dim strDefined2 As String = ""

        ' These defaults apply when the workbook has no matching column or the cell is empty: each
        ' date becomes the current time, and each string stays blank.
        Dim dtePurchase As DateTime = Now
        Dim dteWarranty As DateTime = Now
        Dim dteExpiration As DateTime = Now
        Dim dteObsolete As DateTime = Now
        Dim intRegionID As Integer = 0
        Dim intZoneID As Integer = 0
        Dim intSiteID As Integer = 0
        Dim intLocationID As Integer = 0
        Dim intDepartmentID As Integer = 0
        Dim intCategoryID As Integer = 0
        Dim intStatus As Integer = 0
        Dim intTypeID As Integer = 0
        Dim intSupplierID As Integer = 0
        Dim lngID As Long = 0

        Try
            ds = clsGen.ReadExcelIntoDataset(Me.txtLocation.Text, "")

            ' The outer loop walks the rows. The inner loop switches on column names, so only the
            ' columns present are read, and unrecognised column names are ignored.
            For iRecord = 0 To ds.Tables(0).Rows.Count - 1
                For i = 0 To ds.Tables(0).Columns.Count - 1
                    Select Case ds.Tables(0).Columns(i).ColumnName
                        Case "Region"
                            If Not ds.Tables(0).Rows(iRecord).Item("Region") Is System.DBNull.Value Then
                                ' Trim on the cell object converts it to a string, so numeric
                                ' cells arrive as their text form.
                                strRegion = Trim(ds.Tables(0).Rows(iRecord).Item("Region"))
                            End If
                        Case "Zone"
                            If Not ds.Tables(0).Rows(iRecord).Item("Zone") Is System.DBNull.Value Then
                                strZone = Trim(ds.Tables(0).Rows(iRecord).Item("Zone"))
                            End If
                        Case "Site"
                            If Not ds.Tables(0).Rows(iRecord).Item("Site") Is System.DBNull.Value Then
                                strSite = Trim(ds.Tables(0).Rows(iRecord).Item("Site"))
                            End If
                        Case "Location"
                            If Not ds.Tables(0).Rows(iRecord).Item("Location") Is System.DBNull.Value Then
                                strLocation = Trim(ds.Tables(0).Rows(iRecord).Item("Location"))
                            End If
                        Case "Department"
                            If Not ds.Tables(0).Rows(iRecord).Item("Department") Is System.DBNull.Value Then
                                strDepartment = Trim(ds.Tables(0).Rows(iRecord).Item("Department"))
                            End If
                        Case "Type"
                            If Not ds.Tables(0).Rows(iRecord).Item("Type") Is System.DBNull.Value Then
                                sType = Trim(ds.Tables(0).Rows(iRecord).Item("Type"))
                                ' Keeps at most the first 50 characters. For example, a
                                ' 60-character type name is cut to 50, and lookups and inserts use
                                ' the cut name.
                                sType = Mid(sType, 1, 50)
                            End If
                        Case "Additional Information"
                            If Not ds.Tables(0).Rows(iRecord).Item("Additional Information") Is System.DBNull.Value Then
                                strAdditional = Trim(ds.Tables(0).Rows(iRecord).Item("Additional Information"))
                                ' Doubles every apostrophe, so O'Brien is stored as O''Brien.
                                strAdditional = Replace(strAdditional, "'", "''")
                            End If
                        Case "Category"
                            If Not ds.Tables(0).Rows(iRecord).Item("Category") Is System.DBNull.Value Then
                                strCategory = Trim(ds.Tables(0).Rows(iRecord).Item("Category"))
                            End If
                        Case "Asset Number"
                            If Not ds.Tables(0).Rows(iRecord).Item("Asset Number") Is System.DBNull.Value Then
                                strAssetNo = Trim(ds.Tables(0).Rows(iRecord).Item("Asset Number"))
                            End If
                        Case "Serial Number"
                            If Not ds.Tables(0).Rows(iRecord).Item("Serial Number") Is System.DBNull.Value Then
                                strSerial = Trim(ds.Tables(0).Rows(iRecord).Item("Serial Number"))
                            End If
                        ' The text of the "StatusGrp" column is passed to the asset insert as its
                        ' status text, and the "BaseCode" column is passed as strCheck.
                        Case "StatusGrp - AssetUserDefined1"
                            If Not ds.Tables(0).Rows(iRecord).Item("StatusGrp - AssetUserDefined1") Is System.DBNull.Value Then
                                strStatus = Trim(ds.Tables(0).Rows(iRecord).Item("StatusGrp - AssetUserDefined1"))
                            End If
                        Case "BaseCode - AssetUserDefined3"
                            If Not ds.Tables(0).Rows(iRecord).Item("BaseCode - AssetUserDefined3") Is System.DBNull.Value Then
                                strCheck = Trim(ds.Tables(0).Rows(iRecord).Item("BaseCode - AssetUserDefined3"))
                            End If
                        Case "CheckDate - AssetUserDefined2"
                            If Not ds.Tables(0).Rows(iRecord).Item("CheckDate - AssetUserDefined2") Is System.DBNull.Value Then
                                ' The four user-defined date columns fill the purchase, warranty,
                                ' expiration and obsolete date slots, in that order. A cell that
                                ' CDate cannot parse throws to the outer Catch, which silently
                                ' ends the import and leaves earlier rows committed.
                                dtePurchase = CDate(Trim(ds.Tables(0).Rows(iRecord).Item("CheckDate - AssetUserDefined2")))
                            End If
                        Case "CalibrationDate - AssetUserDefined4"
                            If Not ds.Tables(0).Rows(iRecord).Item("CalibrationDate - AssetUserDefined4") Is System.DBNull.Value Then
                                dteWarranty = CDate(Trim(ds.Tables(0).Rows(iRecord).Item("CalibrationDate - AssetUserDefined4")))
                            End If
                        Case "FollowUpDateMissing - AssetUserDefined5"
                            If Not ds.Tables(0).Rows(iRecord).Item("FollowUpDateMissing - AssetUserDefined5") Is System.DBNull.Value Then
                                dteExpiration = CDate(Trim(ds.Tables(0).Rows(iRecord).Item("FollowUpDateMissing - AssetUserDefined5")))
                            End If
                        Case "FollowUpDateObsolete - AssetUserDefined6"
                            If Not ds.Tables(0).Rows(iRecord).Item("FollowUpDateObsolete - AssetUserDefined6") Is System.DBNull.Value Then
                                dteObsolete = CDate(Trim(ds.Tables(0).Rows(iRecord).Item("FollowUpDateObsolete - AssetUserDefined6")))
                            End If
                    End Select
                Next

                ' Rows with a blank or empty asset number are not imported.
                If Not String.IsNullOrEmpty(strAssetNo) And Not String.IsNullOrEmpty("type") Then

                    ' Each level of the hierarchy is looked up first and inserted only when the
                    ' lookup returns 0. The insert's return value becomes the ID, and its
                    ' description is "Imported -" followed by today's date as dd/MM/yyyy.
                    intRegionID = clseaRegion.GetID(strRegion, 0)

                    If intRegionID = 0 Then
                        intRegionID = clseaRegion.Insert(strRegion, strRegion, "Imported -" & System.DateTime.Now.ToString("dd/MM/yyyy"), True)
                    End If

                    ' Zones are looked up within the region just resolved, and sites within the
                    ' zone. As a result, the same zone name under two regions produces two
                    ' separate zones.
                    intZoneID = clseaZone.GetIDInRegion(intRegionID, strZone, 0)

                    If intZoneID = 0 Then
                        intZoneID = clseaZone.Insert(intRegionID, strZone, strZone, "Imported -" & System.DateTime.Now.ToString("dd/MM/yyyy"), True)
                    End If

                    intSiteID = clseaSite.GetIDInZone(intZoneID, strSite, 0)

                    If intSiteID = 0 Then
                        intSiteID = clseaSite.Insert(strSite.Trim, strSite.Trim, "Imported -" & System.DateTime.Now.ToString("dd/MM/yyyy"), True, intZoneID, Nothing, Nothing, Nothing)
                    End If

                    ' For location, department, category and type, the insert's result is not
                    ' used. The ID is read back with a second lookup after the insert, and values
                    ' of 0 or below count as "not found", except for category, which tests only
                    ' for 0.
                    intLocationID = clsDatabaseFunctions.LocationGetID(strLocation, intSiteID)

                    If intLocationID <= 0 Then
                        clseaLocation.Insert(intSiteID, strLocation, strLocation, "Imported on " & DateTime.Now, True)
                        intLocationID = clsDatabaseFunctions.LocationGetID(strLocation, intSiteID)
                    End If

                    intDepartmentID = clsDatabaseFunctions.DepartmentGetRecordID(strDepartment)

                    If intDepartmentID <= 0 Then
                        clsDatabaseFunctions.DepartmentInsert(strDepartment, strDepartment)
                        intDepartmentID = clsDatabaseFunctions.DepartmentGetRecordID(strDepartment)
                    End If

                    intCategoryID = clsDatabaseFunctions.AssetCategoryGetID(strCategory)

                    If intCategoryID = 0 Then
                        clsDatabaseFunctions.AssetCategoryInsert(strCategory, strCategory, True)
                        intCategoryID = clsDatabaseFunctions.AssetCategoryGetID(strCategory)
                    End If

                    ' This fixed status value is passed both to new asset types and to the asset
                    ' insert for every imported row.
                    intStatus = 2

                    intTypeID = clsDatabaseFunctions.AssetTypeGetID(sType, -1)

                    If intTypeID <= 0 Then
                        ' A new asset type always gets the company named "Unassigned" of type
                        ' "Supplier" as its supplier.
                        intSupplierID = clsxCompanies.CompanyGetID("Unassigned", "Supplier")
                        clsDatabaseFunctions.AssetTypeInsert(sType, sType, "", 0, intSupplierID, 0, 0, 0, 1, intCategoryID, intStatus, True)
                        intTypeID = clsDatabaseFunctions.AssetTypeGetID(sType, -1)
                    End If

                    ' An asset number that already exists means the row is skipped without
                    ' changes.
                    If clsDatabaseFunctions.AssetGetID(strAssetNo) = 0 Then

                        ' The occurrence and maintenance rows are inserted first, and their IDs
                        ' are then read back with MAX queries. This relies on no other insert to
                        ' those tables happening in between.
                        clsDatabaseFunctions.MaintenanceOccursInsert("", 0, 0, 0, 0, True, True, 1)
                        clsDatabaseFunctions.MaintenanceInsert(CInt(GetOccurID), "", 0, DateTime.Now, DateTime.Now, DateTime.Now, "", True)
                        Dim lngMaintenanceID As Integer = GetMantenanceID()

                        m_objAssetPicture = Nothing

                        'Insert the new asset
                        clseaAsset.Insert(intLocationID, intDepartmentID, strSerial, 3, strAdditional, intStatus, strStatus, "", strCheck, "", "", "",
                                                  0, 0, 0, 0, dtePurchase, dteWarranty, dteExpiration, dteObsolete, Nothing,
                                                  intTypeID, strAssetNo, False, m_objAssetPicture, False, Now, False, Now, False, Nothing, Nothing, Nothing)

                    End If

                    ' Each column case assigns a value only when its cell is non-null, so these
                    ' resets stop one row's values leaking into the next. For example, if row 1
                    ' has serial "A1" and row 2's serial is blank, row 2 stays blank instead of
                    ' inheriting "A1".
                    strRegion = ""
                    strZone = ""
                    strSite = ""
                    strLocation = ""
                    strDepartment = ""
                    sType = ""
                    strAdditional = ""
                    strCategory = ""
                    strAssetNo = ""
                    strSerial = ""
                    strStatus = ""
                    strCheck = ""
                    strDefined2 = ""

                    dtePurchase = Now
                    dteWarranty = Now
                    dteExpiration = Now
                    dteObsolete = Now
                    intRegionID = 0
                    intZoneID = 0
                    intSiteID = 0
                    intLocationID = 0
                    intDepartmentID = 0
                    intCategoryID = 0
                    intStatus = 0
                    intTypeID = 0
                    intSupplierID = 0
                    lngID = 0
                End If

            Next

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Left-pads every stored asset number shorter than four characters with zeros: "7" becomes
    ''' "0007", "42" becomes "0042" and "123" becomes "0123". Numbers that are empty or four or more
    ''' characters long are written back unchanged.
    ''' </summary>
    Private Sub ModifyData()
        Dim ds As DataSet = New DataSet
        Dim sSQL As String
        Dim lngAssetID As Integer
        Dim strAsset As String
        Dim intAssetNoLength As Integer

        Try
            sSQL = "SELECT AssetID, AssetNo FROM eaAsset"

            ' All AssetID/AssetNo pairs are loaded into memory before any update runs, so the
            ' updates do not change the set being read.
            Using cnn As New SqlConnection(gConnectionString)
                Dim cmd As New SqlCommand(sSQL, cnn)
                cnn.Open()

                Dim da As New SqlClient.SqlDataAdapter(cmd)

                da.Fill(ds, "eaAsset")

                cnn.Close()
            End Using

            For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                lngAssetID = ds.Tables(0).Rows(i).Item("AssetID")
                strAsset = ds.Tables(0).Rows(i).Item("AssetNo")

                intAssetNoLength = strAsset.Length

                ' Only lengths 1 to 3 are padded, and each case adds just enough zeros to reach
                ' exactly four characters.
                Select Case (intAssetNoLength)
                    Case 1
                        strAsset = "000" & strAsset
                    Case 2
                        strAsset = "00" & strAsset
                    Case 3
                        strAsset = "0" & strAsset
                    Case Else

                End Select

                ' Each row gets its own parameterised UPDATE on a fresh connection. An error on
                ' any row ends the pass silently, leaving the rows before it already renumbered.
                sSQL = "UPDATE eaAsset SET AssetNo = @AssetNo WHERE (AssetID = @AssetID)"

                Using cnn As New SqlConnection(gConnectionString)
                    cnn.Open()

                    Using cmd As New SqlCommand(sSQL, cnn)
                        cmd.Parameters.AddWithValue("@AssetNo", strAsset)
                        cmd.Parameters.AddWithValue("@AssetID", lngAssetID)
                        cmd.ExecuteNonQuery()
                    End Using

                    cnn.Close()
                End Using
            Next

        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Main import used by btnImport_Click. It reads each row's columns with defaults, resolves the
    ''' location hierarchy, category, manufacturer and type, and then inserts or updates the asset.
    ''' An exception anywhere shows a message box and skips all remaining rows, while rows already
    ''' saved stay in the database.
    ''' </summary>
    Private Sub SaveAsset(dsData As DataSet)
        Dim m_dblPurchaseValue As Double
        Dim m_strAssetUserDefined1 As String = ""
        Dim m_strAssetUserDefined2 As String = ""
        Dim m_strAssetUserDefined3 As String = ""
        Dim m_strAssetUserDefined4 As String = ""
        Dim m_strAssetUserDefined5 As String = ""
        Dim m_intWarrantyRemind As Integer = 0
        Dim m_intWarrantyRemindDays As Integer = 0
        Dim m_intCalibrationRemind As Integer = 0
        Dim m_intCalibrationRemindDays As Integer = 0
        Dim m_intMaintRemind As Integer = 0
        Dim m_intMaintRemindDays As Integer = 0
        Dim m_blnLive As Boolean = False
        Dim m_lngTypeID As Long
        Dim dteDepreciationStartDate As DateTime
        Dim m_intStatusID As Long
        Dim m_lngSupplierID As Long
        Dim m_lngManufacturerID As Long

        Dim m_strRegion As String = ""
        Dim m_strZone As String = ""
        Dim m_strSite As String = ""
        Dim m_strLocation As String = ""
        Dim m_strDepartment As String = ""
        Dim m_sType As String = ""
        Dim m_strAdditional As String = ""
        Dim m_strCategory As String = ""
        Dim m_strAssetNo As String = ""
        Dim m_strSerial As String = ""
        Dim m_strStatus As String = ""
        Dim m_strCheck As String = ""
        Dim m_strDefined2 As String = ""

        Dim dtePurchase As Object = Now
        Dim dteWarranty As Object = Now
        Dim dteExpiration As Object = Now
        Dim dteObsolete As Object = Now
        Dim dteDisposal As Object = Now


        Dim intRegionID As Integer = 0
        Dim intZoneID As Integer = 0
        Dim intSiteID As Integer = 0
        Dim intLocationID As Integer = 0
        Dim intDepartmentID As Long = 0
        Dim intCategoryID As Long = 0
        Dim intStatus As Integer = 0
        Dim intTypeID As Long = 0
        Dim intManufacturerTypeID As Integer = 0
        Dim intSupplierID As Long = 0
        Dim lngID As Long = 0
        Dim iRecord As Integer
        Dim sPurchaseByID As Integer = 0

        Dim strManufacturer As String = ""
        Dim strType As String = ""
        Dim strCategory As String = ""
        Dim strModel As String = ""

        Dim blnEnableBooking As Boolean = False

        Dim strAssetNo As String = ""
        Dim strAdditional As String = ""
        Dim objValue As Object
        Dim objQty As Integer = 0
        Dim objMin As Integer = 0
        Dim objMax As Integer = 0
        Dim objReorder As Integer = 0
        Dim lngManufacturerID As Long

        ' These shared IDs are zeroed here and again at the end of every row, so each row starts
        ' without IDs from the previous one.
        gAssetID = 0
        gOccursID = 0
        gMaintenanceID = 0

        Try


            ProgressBar1.Minimum = 0
            ' The maximum equals the row count and the step is 1, so the bar is full after the
            ' last row.
            ProgressBar1.Maximum = dsData.Tables(0).Rows.Count
            ProgressBar1.Step = 1

            For iRecord = 0 To dsData.Tables(0).Rows.Count - 1
                ProgressBar1.PerformStep()
                ' Lets the form repaint during the long loop. btnImport_Click disables its buttons
                ' beforehand, so these pumped messages cannot start a second import or close the
                ' form mid-run.
                Application.DoEvents()

                For i As Integer = 0 To dsData.Tables(0).Columns.Count - 1
                    Select Case dsData.Tables(0).Columns(i).ColumnName
                        Case "Region"

                            If Not dsData.Tables(0).Rows(iRecord).Item("Region") Is System.DBNull.Value Then
                                m_strRegion = Trim(dsData.Tables(0).Rows(iRecord).Item("Region"))
                            End If

                        Case "Zone"
                            If Not dsData.Tables(0).Rows(iRecord).Item("Zone") Is System.DBNull.Value Then
                                m_strZone = Trim(dsData.Tables(0).Rows(iRecord).Item("Zone"))
                            End If
                        Case "Site"
                            If Not dsData.Tables(0).Rows(iRecord).Item("Site") Is System.DBNull.Value Then
                                m_strSite = Trim(dsData.Tables(0).Rows(iRecord).Item("Site"))
                            End If
                        Case "Location"
                            If Not dsData.Tables(0).Rows(iRecord).Item("Location") Is System.DBNull.Value Then
                                m_strLocation = Trim(dsData.Tables(0).Rows(iRecord).Item("Location"))
                            End If
                        Case "Department"
                            If Not dsData.Tables(0).Rows(iRecord).Item("Department") Is System.DBNull.Value Then
                                m_strDepartment = Trim(dsData.Tables(0).Rows(iRecord).Item("Department"))

                            Else
                                ' A null Department cell becomes "Default". If the workbook has no
                                ' Department column at all, the name stays blank instead.
                                m_strDepartment = "Default"
                            End If
                        Case "Type"
                            If Not dsData.Tables(0).Rows(iRecord).Item("Type") Is System.DBNull.Value Then
                                m_sType = Trim(dsData.Tables(0).Rows(iRecord).Item("Type"))
                                m_sType = Mid(m_sType, 1, 50)
                            End If
                        Case "Category"
                            If Not dsData.Tables(0).Rows(iRecord).Item("Category") Is System.DBNull.Value Then
                                m_strCategory = Trim(dsData.Tables(0).Rows(iRecord).Item("Category"))
                            End If
                        Case "Asset Number"
                            If Not dsData.Tables(0).Rows(iRecord).Item("Asset Number") Is System.DBNull.Value Then
                                m_strAssetNo = Trim(dsData.Tables(0).Rows(iRecord).Item("Asset Number"))
                                ' A blank or null asset number is replaced with "Empty_" plus the
                                ' zero-based row index; for example, the third data row gets
                                ' "Empty_2". Such rows are therefore still imported, and
                                ' re-importing the same file matches them by that generated
                                ' number.
                                If String.IsNullOrEmpty(m_strAssetNo) Then
                                    m_strAssetNo = "Empty_" & iRecord
                                End If
                            Else
                                m_strAssetNo = "Empty_" & iRecord
                            End If
                        Case "Serial Number"
                            If Not dsData.Tables(0).Rows(iRecord).Item("Serial Number") Is System.DBNull.Value Then
                                m_strSerial = Trim(dsData.Tables(0).Rows(iRecord).Item("Serial Number"))
                            End If
                        Case "Additional Information"
                            If Not dsData.Tables(0).Rows(iRecord).Item("Additional Information") Is System.DBNull.Value Then
                                strAdditional = Trim(dsData.Tables(0).Rows(iRecord).Item("Additional Information"))
                                strAdditional = Replace(strAdditional, "'", "''")
                            End If
                        Case "Qty"
                            If Not dsData.Tables(0).Rows(iRecord).Item("Qty") Is System.DBNull.Value Then
                                ' A null Qty becomes -1, which later means "no inventory bin". If
                                ' the workbook has no Qty column, objQty keeps its reset value of
                                ' 0, so a bin with quantity 0 is still created.
                                objQty = Trim(dsData.Tables(0).Rows(iRecord).Item("Qty"))
                            Else
                                objQty = -1
                            End If
                        Case "Min Order Value"
                            If Not dsData.Tables(0).Rows(iRecord).Item("Min Order Value") Is System.DBNull.Value Then
                                ' Min, Max and Reorder default to 0 when the cell is null. Their
                                ' text is converted to Integer implicitly, so non-numeric text
                                ' throws to the outer Catch.
                                objMin = Trim(dsData.Tables(0).Rows(iRecord).Item("Min Order Value"))
                            Else
                                objMin = 0
                            End If
                        Case "Max Order Value"
                            If Not dsData.Tables(0).Rows(iRecord).Item("Max Order Value") Is System.DBNull.Value Then
                                objMax = Trim(dsData.Tables(0).Rows(iRecord).Item("Max Order Value"))
                            Else
                                objMax = 0
                            End If

                        Case "Reorder Quantity"
                            If Not dsData.Tables(0).Rows(iRecord).Item("Reorder Quantity") Is System.DBNull.Value Then
                                objReorder = Trim(dsData.Tables(0).Rows(iRecord).Item("Reorder Quantity"))
                            Else
                                objReorder = 0
                            End If

                        Case "Manufacturer"
                            If Not dsData.Tables(0).Rows(iRecord).Item("Manufacturer") Is System.DBNull.Value Then
                                strManufacturer = Trim(dsData.Tables(0).Rows(iRecord).Item("Manufacturer"))
                            Else
                                strManufacturer = "Unassigned"
                            End If
                        Case "Model"
                            If Not dsData.Tables(0).Rows(iRecord).Item("Model") Is System.DBNull.Value Then
                                strModel = Trim(dsData.Tables(0).Rows(iRecord).Item("Model"))
                            Else
                                strModel = ""
                            End If

                        Case "Purchase Cost"
                            ' This inner Try turns a non-numeric cost into 0 instead of ending the
                            ' whole import.
                            Try
                                If Not dsData.Tables(0).Rows(iRecord).Item("Purchase Cost") Is System.DBNull.Value Then
                                    m_dblPurchaseValue = Trim(dsData.Tables(0).Rows(iRecord).Item("Purchase Cost"))
                                End If
                            Catch ex As Exception
                                m_dblPurchaseValue = 0
                            End Try

                        Case "UserDefined1"
                            If Not dsData.Tables(0).Rows(iRecord).Item("UserDefined1") Is System.DBNull.Value Then
                                m_strAssetUserDefined1 = Trim(dsData.Tables(0).Rows(iRecord).Item("UserDefined1"))
                            End If


                    End Select
                Next


                ' The dates are set to the current time for every row, since this path reads no
                ' date columns from the workbook.
                m_intMaintRemind = 0

                dtePurchase = Now
                dteWarranty = Now
                dteExpiration = Now
                dteObsolete = Now
                dteDisposal = Now
                ' The location hierarchy is resolved exactly as in Import: look up the ID, insert
                ' when it is 0 or less, and scope each level to its parent's ID.
                intRegionID = clseaRegion.GetID(m_strRegion, 0)

                If intRegionID = 0 Then
                    intRegionID = clseaRegion.Insert(m_strRegion, m_strRegion, "Imported -" & System.DateTime.Now.ToString("dd/MM/yyyy"), True)
                End If

                intZoneID = clseaZone.GetIDInRegion(intRegionID, m_strZone, 0)

                If intZoneID = 0 Then
                    intZoneID = clseaZone.Insert(intRegionID, m_strZone, m_strZone, "Imported -" & System.DateTime.Now.ToString("dd/MM/yyyy"), True)
                End If

                intSiteID = clseaSite.GetIDInZone(intZoneID, m_strSite, 0)

                If intSiteID = 0 Then
                    intSiteID = clseaSite.Insert(m_strSite.Trim, m_strSite.Trim, "Imported -" & System.DateTime.Now.ToString("dd/MM/yyyy"), True, intZoneID, Nothing, Nothing, Nothing)
                End If

                intLocationID = clsDatabaseFunctions.LocationGetID(m_strLocation, intSiteID)

                If intLocationID <= 0 Then
                    clseaLocation.Insert(intSiteID, m_strLocation, m_strLocation, "Imported on " & DateTime.Now, True)
                    intLocationID = clsDatabaseFunctions.LocationGetID(m_strLocation, intSiteID)
                End If

                intDepartmentID = clsDatabaseFunctions.DepartmentGetRecordID(m_strDepartment)

                If intDepartmentID <= 0 Then
                    clsDatabaseFunctions.DepartmentInsert(m_strDepartment, m_strDepartment)
                    intDepartmentID = clsDatabaseFunctions.DepartmentGetRecordID(m_strDepartment)
                End If

                intCategoryID = clsDatabaseFunctions.AssetCategoryGetID(m_strCategory)

                If intCategoryID = 0 Then
                    ' The new category's name and description are stored with apostrophes doubled,
                    ' while both lookups pass the name unchanged.
                    clsDatabaseFunctions.AssetCategoryInsert(Replace(m_strCategory, "'", "''"), Replace(m_strCategory, "'", "''"), True)
                    intCategoryID = clsDatabaseFunctions.AssetCategoryGetID(m_strCategory)
                End If

                ' The company-type ID for "Manufacturer" is passed to clsxCompanies.Insert when a
                ' new manufacturer has to be created.
                intManufacturerTypeID = clsxCompanyTypes.GetID("Manufacturer", True)

                ' This catches both an empty Manufacturer cell and a workbook without the column,
                ' so every row has a manufacturer name to look up.
                If String.IsNullOrEmpty(strManufacturer) Then
                    strManufacturer = "Unassigned"
                End If

                m_lngManufacturerID = clsxCompanies.CompanyGetID(strManufacturer, "Manufacturer")

                If (m_lngManufacturerID = 0) Then

                    ' The first argument is the first four characters of the name; for example,
                    ' "Acme Tools" gives "Acme".
                    m_lngManufacturerID = clsxCompanies.Insert(Mid(strManufacturer, 1, 4), strManufacturer, "", Now, True, "", intManufacturerTypeID, "", Nothing)
                End If

                intTypeID = clsDatabaseFunctions.AssetTypeGetID(m_sType, -1)

                ' Only new types receive the model, the Unassigned supplier, the category and the
                ' manufacturer ID. An existing type is reused as it is, even if the row names a
                ' different model or manufacturer.
                If intTypeID <= 0 Then
                    m_lngSupplierID = clsxCompanies.CompanyGetID("Unassigned", "Supplier")

                    If String.IsNullOrEmpty(strModel) Then
                        strModel = ""
                    End If
                    clsDatabaseFunctions.AssetTypeInsert(m_sType, m_sType, strModel, 0, m_lngSupplierID, 0, 0, 0, 1, intCategoryID, m_lngManufacturerID, True)
                    intTypeID = clsDatabaseFunctions.AssetTypeGetID(m_sType, -1)
                End If

                ' Every asset inserted or updated by this method gets status 3.
                m_intStatusID = 3

                ' The asset number alone decides whether the row becomes an insert or an update.
                lngID = clseaAsset.GetID(m_strAssetNo)

                If lngID = 0 Then

                    ' Rows with a quantity of 0 or more are inserted with True as the second-last
                    ' argument and get an inventory bin. Rows with a null Qty (objQty -1) are
                    ' inserted with False and get no bin.
                    If objQty >= 0 Then

                        clsDatabaseFunctions.AssetInsert(intLocationID, intDepartmentID, m_strSerial, m_intStatusID, strAdditional, 0, m_strAssetUserDefined1, m_strAssetUserDefined2, m_strAssetUserDefined3, m_strAssetUserDefined4, m_strAssetUserDefined5, m_intWarrantyRemind, m_intWarrantyRemindDays, m_intCalibrationRemind, m_intCalibrationRemindDays, m_intMaintRemind, dtePurchase, dteWarranty, dteExpiration, dteObsolete, dteDisposal, m_strAssetNo, intTypeID, False, Nothing, m_blnLive, Now, True, True)

                        ' The asset's ID is read back by asset number, because AssetInsert's
                        ' return value is not used.
                        gAssetID = clseaAsset.GetID(m_strAssetNo)

                        'Create Bin Record
                        clsDatabaseFunctions.InventoryInsert(objMin, objMax, objReorder, 1, objQty, gAssetID, "", 0, intLocationID, intDepartmentID)
                    Else

                        clsDatabaseFunctions.AssetInsert(intLocationID, intDepartmentID, m_strSerial, m_intStatusID, strAdditional, 0, m_strAssetUserDefined1, m_strAssetUserDefined2, m_strAssetUserDefined3, m_strAssetUserDefined4, m_strAssetUserDefined5, m_intWarrantyRemind, m_intWarrantyRemindDays, m_intCalibrationRemind, m_intCalibrationRemindDays, m_intMaintRemind, dtePurchase, dteWarranty, dteExpiration, dteObsolete, dteDisposal, m_strAssetNo, intTypeID, False, Nothing, m_blnLive, Now, False, True)

                        gAssetID = clseaAsset.GetID(m_strAssetNo)

                    End If

                    ' One maintenance occurrence is created per new asset, keyed by the asset ID
                    ' as text. The loop below keeps the ID of the last matching row returned.
                    clsDatabaseFunctions.MaintenanceOccursInsert(gAssetID.ToString, 0, 0, 0, 0, True, True, 1)
                    ' Each new asset waits 0.5 s here and another 0.5 s after the maintenance
                    ' insert. Importing 1000 new assets therefore adds about 1000 seconds of
                    ' pauses on the UI thread.
                    Threading.Thread.Sleep(500)

                    Dim ds As DataSet = clsDatabaseFunctions.MaintenanceOccursGetDataset(gAssetID.ToString)

                    For Each row As DataRow In ds.Tables(0).Rows
                        gOccursID = row("MaintenanceOccursID")
                    Next
                    ds = Nothing

                    clsDatabaseFunctions.MaintenanceInsert(gOccursID, "", 0, DateTime.Now, DateTime.Now, DateTime.Now, "", True)
                    Threading.Thread.Sleep(500)

                    Dim mData As ZenlaRix.sMaintenanceDataSet = New ZenlaRix.sMaintenanceDataSet()
                    Dim mAdapter As ZenlaRix.sMaintenanceDataAdapter = New ZenlaRix.sMaintenanceDataAdapter

                    ' The typed adapter loads maintenance rows for the occurrence, and the first
                    ' row's ID is taken. If no row comes back, the index fails and the outer Catch
                    ' ends the import.
                    mAdapter.Fill(mData, CInt(gOccursID))

                    gMaintenanceID = mData.eaMaintenance(0).MaintenanceID

                    ' A zero ID triggers a second MaintenanceInsert for the same occurrence, but
                    ' gMaintenanceID keeps the value already read.
                    If gMaintenanceID = 0 Then
                        clsDatabaseFunctions.MaintenanceInsert(gOccursID, "", 0, DateTime.Now, DateTime.Now, DateTime.Now, "", True)
                    End If

                    ' Only @MaintenanceID is supplied, so this Update overload links the new asset
                    ' to its maintenance record without touching its other fields.
                    Dim params(0) As SqlParameter
                    params(0) = New SqlParameter("@MaintenanceID", gMaintenanceID)

                    clseaAsset.Update(gAssetID, params)

                    Dim lngDepreciationID As Integer = 0

                    ' A depreciation record is created only when the asset has none. The row's
                    ' purchase cost is passed for both value arguments.
                    If CheckDepreciation(gAssetID) = 0 Then
                        clseaDepreciation.Insert("", dteDepreciationStartDate, dteDepreciationStartDate, dteDepreciationStartDate, m_dblPurchaseValue, m_dblPurchaseValue, gAssetID, lngDepreciationID, 0)

                    End If

                    clseaAsset.UpdateBarcode(gAssetID, "")

                Else
                    ' Existing assets are updated only for rows with a null Qty cell. Rows that
                    ' carry a quantity leave the stored asset as it is.
                    If objQty < 0 Then
                        clseaAsset.Update(gAssetID, intLocationID, intDepartmentID, m_strSerial, m_intStatusID, strAdditional, gMaintenanceID, m_strAssetUserDefined1, m_strAssetUserDefined3, m_strAssetUserDefined2, m_strAssetUserDefined4, m_strAssetUserDefined5, m_intWarrantyRemind, m_intWarrantyRemindDays, m_intCalibrationRemind, m_intCalibrationRemindDays, m_intMaintRemind, dtePurchase, dteWarranty, dteExpiration, dteObsolete, dteDisposal, intTypeID, m_strAssetNo, False, Nothing, False, Now, False, Now, False, Nothing, Nothing, Nothing)
                    End If

                    ' Each row whose asset number already exists is appended to that day's log as
                    ' "number , type".
                    WriteLog("c:\Asset Number", m_strAssetNo & " , " & m_sType)
                End If

                ' These resets stop values carrying over between rows, because most column cases
                ' assign a value only when the cell is non-null.
                m_strRegion = ""
                m_strZone = ""
                m_strSite = ""
                m_strLocation = ""
                m_strDepartment = ""
                m_sType = ""
                strAdditional = ""
                m_strCategory = ""
                m_strAssetNo = ""
                m_strSerial = ""
                m_strAssetUserDefined1 = ""
                m_strCheck = ""
                m_strDefined2 = ""

                dtePurchase = Now
                dteWarranty = Now
                dteExpiration = Now
                dteObsolete = Now
                dteDisposal = Now
                intRegionID = 0
                intZoneID = 0
                intSiteID = 0
                intLocationID = 0
                intDepartmentID = 0
                intCategoryID = 0
                intStatus = 0
                intTypeID = 0
                intManufacturerTypeID = 0
                intSupplierID = 0
                lngID = 0
                sPurchaseByID = 0

                strType = Nothing
                strCategory = Nothing
                strAssetNo = Nothing
                objValue = Nothing
                lngManufacturerID = 0

                blnEnableBooking = False
                gAssetID = 0
                gOccursID = 0
                gMaintenanceID = 0

                objQty = 0
                objMin = 0
                objMax = 0
                objReorder = 0
            Next

        Catch ex As Exception
            ' Rows handled before the failure stay saved, and the form still closes afterwards in
            ' btnImport_Click.
            MessageBox.Show("Error Populating Maintenance - " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Appends one line to a daily text file named Log_dd-MM-yy.txt in the given folder, creating
    ''' the folder first when it is missing. Any error is swallowed, so a logging failure never
    ''' stops the import.
    ''' </summary>
    Private Sub WriteLog(ByVal strLocation As String, ByVal strmessage As String)
        Dim logStream As FileStream = Nothing
        Dim logWriter As StreamWriter
        Dim fileName As String

        Try
            If Not Directory.Exists(strLocation) Then
                Directory.CreateDirectory(strLocation)
            End If

            fileName = strLocation & "\Log_" & Format(Today, "dd-MM-yy").ToString & ".txt"
            ' The first open, with OpenOrCreate, makes sure the file exists. It is then closed and
            ' reopened in Append mode, so each message is added to the end and never overwrites
            ' earlier lines.
            logStream = New FileStream(fileName, FileMode.OpenOrCreate, FileAccess.ReadWrite)
            logWriter = New StreamWriter(logStream)
            logWriter.Close()
            logStream.Close()
            logStream = New FileStream(fileName, FileMode.Append, FileAccess.Write)
            logWriter = New StreamWriter(logStream)
            logWriter.WriteLine(strmessage)
            logWriter.Close()
            logStream.Close()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The save dialog serves as a picker for an .xls or .xlsx file; filter index 1 preselects
    ''' .xls. The ShowDialog result is not checked, so cancelling copies whatever FileName already
    ''' holds into txtLocation.
    ''' </summary>
    Private Sub btnBrowse_Click(sender As Object, e As EventArgs) Handles btnBrowse.Click
        SaveFileDialog1.DefaultExt = "c:\"
        SaveFileDialog1.Filter = "Excel workbook (*.xls)|*.xls|Excel workbook (*.xlsx)|*.xlsx"
        SaveFileDialog1.FilterIndex = 1
        SaveFileDialog1.RestoreDirectory = True
        SaveFileDialog1.AddExtension = True
        SaveFileDialog1.OverwritePrompt = False
        SaveFileDialog1.ShowDialog()

        Me.txtLocation.Text = SaveFileDialog1.FileName

    End Sub

    ''' <summary>
    ''' Previews the workbook so rows missing an asset number or type show up in red before
    ''' importing.
    ''' </summary>
    Private Sub btnValidate_Click(sender As Object, e As EventArgs) Handles btnValidate.Click
        PopulateAssetDG()
    End Sub

    ''' <summary>
    ''' Disables Close, Validate and Import so the DoEvents calls during SaveAsset cannot re-enter
    ''' or close the form. It then re-reads the workbook from txtLocation, so edits made to the file
    ''' after validation are imported. After one second it closes the form, so the buttons are never
    ''' re-enabled.
    ''' </summary>
    Private Sub btnImport_Click(sender As Object, e As EventArgs) Handles btnImport.Click
        Dim clsGen As clsGeneralMethods
        Dim ds As DataSet

        Me.btnClose.Enabled = False
        Me.btnValidate.Enabled = False
        Me.btnImport.Enabled = False

        Application.DoEvents()

        clsGen = New clsGeneralMethods
        ds = clsGen.ReadExcelIntoDataset(Me.txtLocation.Text, "")

        Call SaveAsset(ds)

        Threading.Thread.Sleep(1000)

        Me.Close()

    End Sub

    ''' <summary>
    ''' Closes the form without importing anything.
    ''' </summary>
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class

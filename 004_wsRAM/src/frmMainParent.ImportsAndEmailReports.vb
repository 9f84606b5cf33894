' Imports a spreadsheet-driven transfer of assets in two stages, and emails queued report files,
' each on a BackgroundWorker. Load_Transist and Load_Received scan the configured transfer folder
' and fill the shared m_ds table with one row per asset. When any asset's database location
' differs from the expected one, they set m_blnWrongLocation, and completion shows a desktop alert
' whose link opens frmImportTransferFiles; otherwise Transit or Received writes the moves at once.
' A normal transit completion leads into the location stage, directly or once its alert dialog
' closes, and the location completion re-arms m_tmrImportFile for a minute. Reports given to
' EmailReport wait in m_lstEmailReports, go out in a background pass and are retried each minute
' by m_tmrReportEmailing.
Imports ZenlaRixBusinessFramework
Imports System.Data.SqlClient
Imports System.IO
Imports Valtatia.Utils

Partial Public Class frmMainParent
    Inherits System.Windows.Forms.Form

#Region " Variables "
    ''' <summary>
    ''' Re-enabled with a 60-second interval at the end of every location-stage completion, whatever
    ''' its outcome.
    ''' </summary>
    Private WithEvents m_tmrImportFile As System.Windows.Forms.Timer

#End Region

#Region " Transit Import "
    ''' <summary>
    ''' A failed transit stage still starts the location stage, whose end restarts the timer; the
    ''' cancel branch does nothing.
    ''' </summary>
    Private Sub bg_TransistsImport_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bg_TransistsImport.RunWorkerCompleted
        If e.Error IsNot Nothing Then
            bg_LocationImport_Start()
        ElseIf e.Cancelled = True Then
        Else
            ' An exception in this block is logged, and the location stage is then started unless
            ' it is already running, so the timer restart at its end still happens.
            Try
                ' With no rows there is nothing to move, so the location stage starts straight
                ' away.
                If m_ds.Tables(0).Rows.Count > 0 Then
                    ' When flagged, only the alert is shown here; the location stage then waits
                    ' until the alert link is clicked and DesktopAlert_Transit starts it.
                    If m_blnWrongLocation Then
                        Dim objCriteria As New Infragistics.Win.Misc.UltraDesktopAlertShowWindowInfo("Detected Transfer Request", "System detected a transfer with asset at different location.")
                        objCriteria.ScreenPosition = Infragistics.Win.Misc.ScreenPosition.BottomRight
                        objCriteria.PinButtonVisible = True
                        If System.IO.File.Exists(Application.StartupPath & "\alert sound.wav") Then
                            objCriteria.Sound = Application.StartupPath & "\alert sound.wav"
                        End If
                        objCriteria.Pinned = True
                        ' 30000 ms is 30 seconds, and the alert window is fixed at 400 by 100
                        ' pixels.
                        DesktopAlertTransit.AutoCloseDelay = 30000
                        DesktopAlertTransit.FixedSize = New Size(400, 100)
                        Me.DesktopAlertTransit.Show(objCriteria)
                    Else
                        ' The moves are written here without asking the user, because no row was
                        ' flagged.
                        Transit()
                        ' Example: three rows in m_ds give "Transit Move: 3 assets were moved to
                        ' transit."; Transit leaves the row count unchanged.
                        m_strTansactionNotification = "Transit Move: " & m_ds.Tables(0).Rows.Count & " assets were moved to transit."
                        bg_LocationImport_Start()
                    End If
                Else
                    bg_LocationImport_Start()
                End If
                ' Reached on every path that does not throw, including the one that shows the
                ' alert.
                m_ds.Dispose()
            Catch ex As Exception
                LogError("frmMainParent - bg_TransistsImport:" & ex.Message)
                If Not bg_LocationImport.IsBusy Then bg_LocationImport_Start()

            End Try

        End If
    End Sub
    ''' <summary>
    ''' The dialog gets the transit table and True, where the location alert passes False; the
    ''' location stage starts only after the modal dialog closes.
    ''' </summary>
    Private Sub DesktopAlert_Transit(ByVal sender As System.Object, ByVal e As Infragistics.Win.Misc.DesktopAlertLinkClickedEventArgs) Handles DesktopAlertTransit.DesktopAlertLinkClicked
        Dim fInternal As New frmImportTransferFiles(m_ds, True)
        fInternal.ShowDialog()
        bg_LocationImport_Start()
    End Sub
    ''' <summary>
    ''' Builds m_ds from every "requested" spreadsheet in the transfer folder. Each asset row is
    ''' marked Valid when its database location matches sheet column 5, and is otherwise marked
    ''' invalid and flagged.
    ''' </summary>
    Private Sub Load_Transist(ByVal SqlConnection As SqlConnection)
        Dim objGeneralMethods As New clsGeneralMethods
        ' Reads the folder through the GetValue overload that takes no connection, so the
        ' connection passed in serves only the location lookups.
        Dim strFiles() As String = Directory.GetFiles(clsxConfigurations.GetValue("DefaultImportTransferFolder"))
        Dim strAssetNo As String
        Dim objDataset As DataSet
        Dim rowNew As DataRow
        Dim arrFile() As String
        Dim strCheck As String
        Dim strLocation As String
        Dim strFolder As String

        ' Replaces m_ds with a new empty table, so rows from any earlier scan are gone. This
        ' method only ever sets m_blnWrongLocation to True; Load_Received is where it is cleared.
        CreateDataset()

        For Each strFile As String In strFiles
            ' The ".xls" test alone already matches ".xlsx", so any path containing ".xls" passes,
            ' and both tests search the whole lowercased path, folders included.
            If InStr(LCase(strFile), ".xls") > 0 Or InStr(LCase(strFile), ".xlsx") > 0 Then
                ' LCase makes the "requested" match case-insensitive, and a folder name containing
                ' the word also qualifies.
                If InStr(LCase(strFile), "requested") > 0 Then
                    ' Each file is read from the sheet named "Page1".
                    objDataset = objGeneralMethods.ReadExcelIntoDataset(strFile, "Page1")
                    ' Data starts at row index 12, so rows 0 to 11 are never read; a sheet with 12
                    ' rows or fewer adds nothing.
                    For i = 12 To objDataset.Tables(0).Rows.Count - 1
                        ' The first row with a blank asset cell (column 2) ends that file's rows,
                        ' and later rows are ignored.
                        If objDataset.Tables(0).Rows(i)(2) Is DBNull.Value Then
                            Exit For
                        Else
                            ' A file name with fewer than six comma-separated parts is skipped,
                            ' as arrFile(5) and arrFile(3) would throw.
                            arrFile = Split(Path.GetFileName(strFile), ",")
                            If arrFile.Length < 6 Then Exit For
                            ' The asset number comes from column 2 and the description from column
                            ' 1.
                            strAssetNo = objDataset.Tables(0).Rows(i)(2)

                            ' An empty asset number also stops the file, like a null cell.
                            If String.IsNullOrEmpty(strAssetNo) Then
                                Exit For
                            End If

                            ' The expected location here comes from sheet column 5, trimmed.
                            strLocation = Trim(objDataset.Tables(0).Rows(i)(5).ToString())
                            ' Replace removes every "T-" in the database name, so "T-North Bay"
                            ' compares as "North Bay".
                            strCheck = Replace(Trim(clseaAsset.GetLocationName(SqlConnection, strAssetNo)), "T-", "")
                            ' Both sides are lowercased, so "North Bay" matches "NORTH BAY".
                            If LCase(strLocation) = LCase(strCheck) Then
                                rowNew = m_ds.Tables(0).NewRow
                                rowNew("AssetNo") = objDataset.Tables(0).Rows(i)(2)
                                rowNew("Description") = objDataset.Tables(0).Rows(i)(1)
                                rowNew("Database Location") = strCheck
                                rowNew("File Location") = objDataset.Tables(0).Rows(i)(5)
                                ' Example: for "x,y,z, Bay 2 ,w,North.xls", arrFile(5) is
                                ' "North.xls", which has no ".xlsx", so the join gives "North.xls
                                ' Bay 2", and the next line strips ".xls" to give "North Bay 2".
                                ' ".xlsx" has to go first, because removing ".xls" first would
                                ' leave a stray "x".
                                strFolder = Replace(arrFile(5), ".xlsx", "") & " " & Trim(arrFile(3))
                                strFolder = Replace(strFolder, ".xls", "")
                                rowNew("New Location") = strFolder
                                ' Select starts True for matching and mismatching rows alike; only
                                ' Valid tells them apart.
                                rowNew("Select") = True
                                rowNew("Valid") = True
                                rowNew("FileName") = strFile
                                m_ds.Tables(0).Rows.Add(rowNew)
                            Else
                                rowNew = m_ds.Tables(0).NewRow
                                rowNew("AssetNo") = objDataset.Tables(0).Rows(i)(2)
                                rowNew("Description") = objDataset.Tables(0).Rows(i)(1)
                                rowNew("Database Location") = strCheck
                                rowNew("File Location") = objDataset.Tables(0).Rows(i)(5)
                                strFolder = Replace(arrFile(5), ".xlsx", "") & " " & Trim(arrFile(3))
                                strFolder = Replace(strFolder, ".xls", "")
                                rowNew("New Location") = strFolder
                                rowNew("Select") = True
                                rowNew("Valid") = False
                                rowNew("FileName") = strFile
                                m_ds.Tables(0).Rows.Add(rowNew)
                                ' A single mismatch in any file flags the whole scan, so
                                ' completion shows the alert instead of moving anything.
                                m_blnWrongLocation = True
                            End If
                        End If
                    Next i
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Replaces m_ds with a DataSet holding one table of eight columns: six strings and the two
    ''' booleans Select and Valid.
    ''' </summary>
    Private Sub CreateDataset()
        m_ds = New DataSet()
        Dim dtAsset As New DataTable()
        Dim rowNew As DataRow
        Dim dclAsset As New DataColumn("AssetNo", Type.GetType("System.String"))
        Dim dclDescription As New DataColumn("Description", Type.GetType("System.String"))
        Dim dclLocation As New DataColumn("Database Location", Type.GetType("System.String"))
        Dim dclFileLocation As New DataColumn("File Location", Type.GetType("System.String"))
        Dim dclNewLocation As New DataColumn("New Location", Type.GetType("System.String"))
        Dim dclImport As New DataColumn("Select", Type.GetType("System.Boolean"))
        Dim dclValid As New DataColumn("Valid", Type.GetType("System.Boolean"))
        Dim dclFileName As New DataColumn("FileName", Type.GetType("System.String"))

        dtAsset.Columns.Add(dclAsset)
        dtAsset.Columns.Add(dclDescription)
        dtAsset.Columns.Add(dclLocation)
        dtAsset.Columns.Add(dclFileLocation)
        dtAsset.Columns.Add(dclNewLocation)
        dtAsset.Columns.Add(dclImport)
        dtAsset.Columns.Add(dclValid)
        dtAsset.Columns.Add(dclFileName)

        ' A placeholder row filled with empty strings and False values is added to the table.
        rowNew = dtAsset.NewRow
        rowNew("AssetNo") = ""
        rowNew("Description") = ""
        rowNew("Database Location") = ""
        rowNew("File Location") = ""
        rowNew("New Location") = ""
        rowNew("Select") = False
        rowNew("Valid") = False
        rowNew("FileName") = ""
        dtAsset.Rows.Add(rowNew)
        m_ds.Tables.Add(dtAsset)
        ' Clear empties every table in the DataSet, so the placeholder row is removed and the
        ' table keeps its columns with zero rows.
        m_ds.Clear()
    End Sub
    ''' <summary>
    ''' Writes each m_ds asset's move into a transit location: it finds or creates the import
    ''' contact and the "T-" location, records two Move transactions, updates the asset's location
    ''' and renames the source file.
    ''' </summary>
    Private Sub Transit()
        Dim lngAssetID, lngContactID, lngTransactionTypeID, lngFromLocationID As Long
        Dim lngLocationID As Long
        Dim strDescription, strFromSite, strFromLocation As String
        Dim lngTransitSiteID As Long
        Dim strContact As String = "..."
        ' All moves are recorded against one contact, first name "File Import" with "..." in the
        ' second name field.
        Dim strFirstName As String = "File Import"
        Dim lngSalutationID, lngCompanyID, lngDepartmentID As Long
        Dim strNewFileName As String

        Using SqlConnection As New SqlConnection(gConnectionString)
            SqlConnection.Open()

            ' A result of 0 means no such contact exists, and one is created below.
            lngContactID = clsxContacts.GetID(SqlConnection, strFirstName, strContact)
            If lngContactID = 0 Then
                lngSalutationID = clsxConfigurations.GetValue(SqlConnection, "DefaultImportSalutation")
                lngCompanyID = clsxConfigurations.GetValue(SqlConnection, "DefaultImportCompany")
                lngDepartmentID = clsxDepartment.GetID(SqlConnection, "Default")

                ' Mid(strFirstName, 1, 5) passes "File " as the first value, and the salutation,
                ' company and department come from configuration and the "Default" department.
                lngContactID = clsxContacts.Insert(SqlConnection, _
                                                   Mid(strFirstName, 1, 5), _
                                                   "", _
                                                   strFirstName, _
                                                   strContact, _
                                                   "", _
                                                   "", _
                                                   "", _
                                                   "", _
                                                   "", _
                                                   "", _
                                                   "Created from import", _
                                                   True, _
                                                   lngSalutationID, _
                                                   lngCompanyID, _
                                                   lngDepartmentID, _
                                                   Nothing, _
                                                   True, _
                                                   Nothing, _
                                                   False)

            End If

            ' Both looked up once before the loop, then shared by every row.
            lngTransactionTypeID = clseaTransactionTypes.GetID(SqlConnection, "Move")
            lngTransitSiteID = clseaSite.GetID(SqlConnection, "Transit")

            ' Every row is processed; neither Select nor Valid is read here.
            For Each Item As DataRow In m_ds.Tables(0).Rows
                lngAssetID = clseaAsset.GetID(SqlConnection, Item("AssetNo")) 'Get asset ID
                ' An asset number that the database does not know (ID 0) is skipped without any
                ' record.
                If lngAssetID > 0 Then
                    lngFromLocationID = clseaAsset.GetLocationID(SqlConnection, Item("AssetNo")) 'Get from LocationID

                    ' Transit locations carry a "T-" prefix; e.g. New Location "North Bay 2" is
                    ' looked up as "T-North Bay 2". This is the prefix that the Load methods strip
                    ' before comparing.
                    lngLocationID = clseaLocation.GetID(SqlConnection, "T-" & Item("New Location"))
                    If lngLocationID = 0 Then
                        ' A missing transit location is created under the Transit site, with the
                        ' prefixed string passed for both of the first two text values.
                        lngLocationID = clseaLocation.Insert(SqlConnection, _
                                                             lngTransitSiteID, _
                                                             "T-" & Item("New Location"), _
                                                             "T-" & Item("New Location"), _
                                                             "Imported from file import", _
                                                             True)
                    End If
                    ' GetNames clears both strings first, so a location with no row gives empty
                    ' names.
                    GetNames(SqlConnection, lngFromLocationID, strFromSite, strFromLocation)
                    ' Example: site "Depot" and location "Bay 1" give "Move from Depot at Bay 1";
                    ' with no row the text reads "Move from  at ".
                    strDescription = "Move from " & strFromSite & " at " & strFromLocation

                    ' Both transaction rows carry the same to and from IDs, type and contact, and
                    ' differ only in their description.
                    clseaTransaction.Insert(SqlConnection, _
                                            Now, _
                                            lngLocationID, _
                                            lngFromLocationID, _
                                            lngAssetID, _
                                            1, _
                                            1 _
                                            , strDescription _
                                            , lngTransactionTypeID _
                                            , "" _
                                            , "" _
                                            , 0 _
                                            , 0 _
                                            , "" _
                                            , lngContactID _
                                            , False _
                                            , Nothing _
                                            , Nothing _
                                            )

                    ' The same two strings are reused to hold the destination's site and location
                    ' names.
                    GetNames(SqlConnection, lngLocationID, strFromSite, strFromLocation)
                    strDescription = "Move to " & strFromSite & " at " & strFromLocation

                    clseaTransaction.Insert(SqlConnection, _
                                            Now, _
                                            lngLocationID, _
                                            lngFromLocationID, _
                                            lngAssetID, _
                                            1, _
                                            1 _
                                            , strDescription _
                                            , lngTransactionTypeID _
                                            , "" _
                                            , "" _
                                            , 0 _
                                            , 0 _
                                            , "" _
                                            , lngContactID _
                                            , False _
                                            , Nothing _
                                            , Nothing _
                                            )

                    ' This update runs after both transactions have been written, so the asset's
                    ' old location ID was read before it changed.
                    clseaAsset.Update(lngAssetID, New SqlParameter("@LocationID", lngLocationID))

                    ' Rows from one sheet share a FileName, so the first row with a known asset
                    ' renames the file and later rows find it gone and skip the rename.
                    If System.IO.File.Exists(Item("FileName")) Then
                        strNewFileName = Path.GetFileName(Item("FileName"))
                        ' Replace ignores case and replaces every occurrence in the name.
                        ' RenameFile takes a bare name, so the file stays in its folder.
                        strNewFileName = Replace(strNewFileName, "Requested", "Shipped", 1, -1, CompareMethod.Text)
                        My.Computer.FileSystem.RenameFile(Item("FileName"), strNewFileName)
                    End If
                End If
            Next

            SqlConnection.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Fills site and location names for a location ID over its own connection from
    ''' gConnectionString, not the one passed in. No row or a null LocationName leaves both empty.
    ''' </summary>
    Private Sub GetNames(ByVal SqlConnection As SqlConnection, ByVal lngLocationID As Long, ByRef strSiteName As String, ByRef strLocationName As String)
        ' The inner join returns no row when the location or its site is missing, and the names
        ' then stay empty.
        Dim strSQL As String = "SELECT eaLocation.LocationName, eaSite.SiteName " & _
                                "FROM eaLocation INNER JOIN eaSite ON eaLocation.SiteID = eaSite.SiteID " & _
                                "WHERE (eaLocation.LocationID = @LocationID)"

        ' Cleared first so that values from an earlier call never carry over.
        strSiteName = Nothing
        strLocationName = Nothing

        Using objConnection As New SqlConnection(gConnectionString)
            objConnection.Open()
            Using SqlCommand As New SqlCommand(strSQL, objConnection)
                SqlCommand.Parameters.AddWithValue("@LocationID", lngLocationID)
                Dim SqlDataReader As SqlDataReader = SqlCommand.ExecuteReader
                ' If several rows come back, the last one read wins.
                While SqlDataReader.Read
                    ' Column 0 is LocationName, so only a null location name is checked before
                    ' both values are assigned.
                    If SqlDataReader.Item(0) IsNot DBNull.Value Then
                        strSiteName = SqlDataReader("SiteName")
                        strLocationName = SqlDataReader("LocationName")
                    End If
                End While
                SqlDataReader.Close()
            End Using
            objConnection.Close()
        End Using

    End Sub
#End Region

#Region " Location Import "
    Private WithEvents bg_LocationImport As System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' RunWorkerAsync throws InvalidOperationException when the worker is already running, which is
    ''' why the transit catch block checks IsBusy before calling this.
    ''' </summary>
    Private Sub bg_LocationImport_Start()
        bg_LocationImport.WorkerSupportsCancellation = True
        bg_LocationImport.RunWorkerAsync()
    End Sub
    Private Sub bg_LocationImport_Cancel()
        ' CancelAsync throws unless WorkerSupportsCancellation is set, so it only works after
        ' bg_LocationImport_Start has run once.
        bg_LocationImport.CancelAsync()
    End Sub
    ''' <summary>
    ''' Runs on a worker thread, and Load_Received replaces m_ds there. Every exception is
    ''' passed on, so RunWorkerCompleted sees it in e.Error.
    ''' </summary>
    Private Sub bg_LocationImport_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bg_LocationImport.DoWork
        Try
            Using SqlConnection As New SqlConnection(gConnectionString)
                SqlConnection.Open()

                Dim strPath As String
                ' The folder setting is read over this stage's own connection.
                strPath = clsxConfigurations.GetValue(SqlConnection, "DefaultImportTransferFolder")
                ' When the setting is missing or empty, "c:\temp" is used and also stored as the
                ' setting, so Load_Received reads the same folder and later runs find it set.
                If String.IsNullOrEmpty(strPath) Then
                    strPath = "c:\temp"
                    clsxConfigurations.Insert(SqlConnection, "DefaultImportTransferFolder", strPath, "Default Import Transfer Folder")
                End If

                Dim strFiles() As String = Directory.GetFiles(strPath)

                ' Load_Received rebuilds m_ds and the flag, and the completion handler reads both.
                Load_Received(SqlConnection)
                SqlConnection.Close()
            End Using
        Catch ex As Exception
            Throw

        End Try
    End Sub
    Private Sub bg_LocationImport_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bg_LocationImport.RunWorkerCompleted
        ' Errors and cancellation are not reported here, but they still reach the timer restart at
        ' the end of this method.
        If e.Error IsNot Nothing Then
        ElseIf e.Cancelled = True Then
        Else
            'Transaction Move 2 New Site Scan
            If m_ds.Tables(0).Rows.Count > 0 Then
                ' When flagged, the alert waits for the user, and DesktopAlert_Location opens the
                ' review dialog.
                If m_blnWrongLocation Then
                    Dim objCriteria As New Infragistics.Win.Misc.UltraDesktopAlertShowWindowInfo("Detected Transfer Request", "System detected a transfer with asset at different location.")
                    objCriteria.ScreenPosition = Infragistics.Win.Misc.ScreenPosition.BottomRight
                    objCriteria.PinButtonVisible = True
                    If System.IO.File.Exists(Application.StartupPath & "\alert sound.wav") Then
                        objCriteria.Sound = Application.StartupPath & "\alert sound.wav"
                    End If
                    objCriteria.Pinned = True
                    DesktopAlertLocation.AutoCloseDelay = 30000
                    DesktopAlertLocation.FixedSize = New Size(400, 100)
                    Me.DesktopAlertLocation.Show(objCriteria)
                Else
                    ' Received runs on the form's thread inside this handler, so the form waits
                    ' until all moves, file renames and message boxes are done.
                    Received()
                    ' Example: two rows give "Transit Move: 2 assets were moved to location."
                    m_strTansactionNotification = "Transit Move: " & m_ds.Tables(0).Rows.Count & " assets were moved to location."
                End If

            End If
        End If
        ' 60000 ms is one minute; the import timer is re-armed whether the stage succeeded, failed
        ' or was cancelled.
        m_tmrImportFile.Interval = 60000
        m_tmrImportFile.Enabled = True
    End Sub
#End Region

#Region "Temp Placement"
    ''' <summary>
    ''' Works like Load_Transist for "received" sheets. The expected location comes from the sixth
    ''' comma part of the file name without its extension, followed by a space and the trimmed
    ''' fourth part, not from sheet column 5.
    ''' </summary>
    Private Sub Load_Received(ByVal SqlConnection As SqlConnection)
        Dim objGeneralMethods As New clsGeneralMethods
        ' This is the same configuration key DoWork may have just filled with its default.
        Dim strFiles() As String = Directory.GetFiles(clsxConfigurations.GetValue("DefaultImportTransferFolder"))
        Dim strAssetNo As String
        Dim objDataset As DataSet
        Dim rowNew As DataRow
        Dim arrFile() As String
        Dim strCheck As String
        Dim strLocation As String
        Dim strFolder As String

        CreateDataset()

        ' Cleared after the table is rebuilt, so only mismatches found in this scan can flag it.
        m_blnWrongLocation = False
        For Each strFile As String In strFiles
            If InStr(LCase(strFile), ".xls") > 0 Or InStr(LCase(strFile), ".xlsx") > 0 Then
                ' Picks up "received" files, found case-insensitively anywhere in the path, with
                ' the same row and file-name rules as Load_Transist.
                If InStr(LCase(strFile), "received") > 0 Then
                    objDataset = objGeneralMethods.ReadExcelIntoDataset(strFile, "Page1")
                    For i = 12 To objDataset.Tables(0).Rows.Count - 1
                        If objDataset.Tables(0).Rows(i)(2) Is DBNull.Value Then
                            Exit For
                        Else
                            arrFile = Split(Path.GetFileName(strFile), ",")
                            If arrFile.Length < 6 Then Exit For
                            strAssetNo = objDataset.Tables(0).Rows(i)(2)

                            If String.IsNullOrEmpty(strAssetNo) Then
                                Exit For
                            End If

                            ' Example: "a,b,c,Dock,e,Main.xlsx" gives "Main Dock", and the asset's
                            ' database location, with "T-" removed, must equal it
                            ' case-insensitively.
                            strLocation = Replace(Replace(arrFile(5), ".xlsx", "") & " " & Trim(arrFile(3)), ".xls", "")
                            ' The database name loses every "T-", so an asset still sitting in
                            ' "T-Main Dock" matches "Main Dock".
                            strCheck = Replace(Trim(clseaAsset.GetLocationName(SqlConnection, strAssetNo)), "T-", "")
                            If LCase(strLocation) = LCase(strCheck) Then
                                rowNew = m_ds.Tables(0).NewRow
                                rowNew("AssetNo") = objDataset.Tables(0).Rows(i)(2)
                                rowNew("Description") = objDataset.Tables(0).Rows(i)(1)
                                rowNew("Database Location") = strCheck
                                ' File Location still shows sheet column 5 for review, even though
                                ' it plays no part in the comparison.
                                rowNew("File Location") = objDataset.Tables(0).Rows(i)(5)
                                ' New Location ends up equal to strLocation, the value just
                                ' compared.
                                strFolder = Replace(arrFile(5), ".xlsx", "") & " " & Trim(arrFile(3))
                                strFolder = Replace(strFolder, ".xls", "")
                                rowNew("New Location") = strFolder
                                rowNew("Select") = True
                                rowNew("Valid") = True
                                rowNew("FileName") = strFile
                                m_ds.Tables(0).Rows.Add(rowNew)
                            Else
                                rowNew = m_ds.Tables(0).NewRow
                                rowNew("AssetNo") = objDataset.Tables(0).Rows(i)(2)
                                rowNew("Description") = objDataset.Tables(0).Rows(i)(1)
                                rowNew("Database Location") = strCheck
                                rowNew("File Location") = objDataset.Tables(0).Rows(i)(5)
                                strFolder = Replace(arrFile(5), ".xlsx", "") & " " & Trim(arrFile(3))
                                strFolder = Replace(strFolder, ".xls", "")
                                rowNew("New Location") = strFolder
                                rowNew("Select") = True
                                rowNew("Valid") = False
                                rowNew("FileName") = strFile
                                m_ds.Tables(0).Rows.Add(rowNew)
                                ' One mismatch anywhere makes completion show the alert instead of
                                ' calling Received.
                                m_blnWrongLocation = True
                            End If
                        End If
                    Next i
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' The review dialog gets m_ds and False. Nothing restarts after it closes, because the
    ''' location completion has already re-armed the import timer.
    ''' </summary>
    Private Sub DesktopAlert_Location(ByVal sender As System.Object, ByVal e As Infragistics.Win.Misc.DesktopAlertLinkClickedEventArgs) Handles DesktopAlertLocation.DesktopAlertLinkClicked
        Dim fInternal As New frmImportTransferFiles(m_ds, False)
        fInternal.ShowDialog()
    End Sub
    ''' <summary>
    ''' Writes each m_ds asset's move to its final location and then moves its file from the source
    ''' folder to the completed folder, using the same steps as Transit.
    ''' </summary>
    Private Sub Received()
        Dim lngAssetID As Long
        Dim lngLocationID As Long
        Dim strDescription, strFromSite, strFromLocation As String
        Dim lngSiteID As Long
        Dim strContact As String = "..."
        Dim strFirstName As String = "File Import"
        Dim lngSalutationID, lngCompanyID, lngDepartmentID As Long
        Dim strNewFileName As String
        Dim strSourceFolder, strCompleteFolder As String

        Using SqlConnection As New SqlConnection(gConnectionString)
            SqlConnection.Open()
            ' Both folders are read before the loop; the source is the folder Load_Received
            ' scanned, so the renamed file is found there.
            strSourceFolder = clsxConfigurations.GetValue(SqlConnection, "DefaultImportTransferFolder")
            strCompleteFolder = clsxConfigurations.GetValue(SqlConnection, "DefaultImportTransferFolderCompleted")

            ' The contact is found or created in the same way as in Transit.
            Dim lngContactID As Long = clsxContacts.GetID(SqlConnection, strFirstName, strContact)
            If lngContactID = 0 Then
                lngSalutationID = clsxConfigurations.GetValue(SqlConnection, "DefaultImportSalutation")
                lngCompanyID = clsxConfigurations.GetValue(SqlConnection, "DefaultImportCompany")
                lngDepartmentID = clsxDepartment.GetID(SqlConnection, "Default")

                lngContactID = clsxContacts.Insert(SqlConnection,
                                                   Mid(strFirstName, 1, 5),
                                                   "",
                                                   strFirstName,
                                                   strContact,
                                                   "",
                                                   "",
                                                   "",
                                                   "",
                                                   "",
                                                   "",
                                                   "Created from import",
                                                   True,
                                                   lngSalutationID,
                                                   lngCompanyID,
                                                   lngDepartmentID,
                                                   Nothing,
                                                   True,
                                                   Nothing,
                                                   False)
            End If

            Dim lngTransactionTypeID As Long = clseaTransactionTypes.GetID(SqlConnection, "Move")
            Dim lngFromLocationID As Long
            ' New locations here are created under the "Location" site instead of "Transit".
            lngSiteID = clseaSite.GetID(SqlConnection, "Location")

            For Each Item As DataRow In m_ds.Tables(0).Rows
                lngAssetID = clseaAsset.GetID(SqlConnection, Item("AssetNo")) 'Get asset ID
                If lngAssetID > 0 Then
                    lngFromLocationID = clseaAsset.GetLocationID(SqlConnection, Item("AssetNo")) 'Get from LocationID

                    ' No "T-" prefix is added, so "Main Dock" is looked up and created as given.
                    lngLocationID = clseaLocation.GetID(SqlConnection, Item("New Location"))
                    If lngLocationID = 0 Then
                        lngLocationID = clseaLocation.Insert(SqlConnection,
                                                             lngSiteID,
                                                             Item("New Location"),
                                                             Item("New Location"),
                                                             "Imported from file import",
                                                             True)
                    End If
                    ' The from-location is the asset's current one, which is usually a "T-"
                    ' transit location after the transit stage.
                    GetNames(SqlConnection, lngFromLocationID, strFromSite, strFromLocation)
                    strDescription = "Move from " & strFromSite & " at " & strFromLocation

                    clseaTransaction.Insert(SqlConnection,
                                                Now,
                                                lngLocationID,
                                                lngFromLocationID,
                                                lngAssetID,
                                                1,
                                                1,
                                                strDescription,
                                                lngTransactionTypeID,
                                                "",
                                                "",
                                                0,
                                                0,
                                                "",
                                                lngContactID,
                                                False,
                                                Nothing,
                                                Nothing)

                    ' The from-strings are reused for the destination names, as in Transit.
                    GetNames(SqlConnection, lngLocationID, strFromSite, strFromLocation)
                    strDescription = "Move to " & strFromSite & " at " & strFromLocation
                    clseaTransaction.Insert(SqlConnection,
                                                Now,
                                                lngLocationID,
                                                lngFromLocationID,
                                                lngAssetID,
                                                1,
                                                1,
                                                strDescription,
                                                lngTransactionTypeID,
                                                "",
                                                "",
                                                0,
                                                0,
                                                "",
                                                lngContactID,
                                                False,
                                                Nothing,
                                                Nothing)

                    ' The asset's location changes only after both transactions have been written.
                    clseaAsset.Update(lngAssetID,
                                      New SqlParameter("@LocationID", lngLocationID))

                    ' After the first row with a known asset has renamed and moved the file, later
                    ' rows of that sheet fail this check.
                    If System.IO.File.Exists(Item("FileName")) Then
                        strNewFileName = Path.GetFileName(Item("FileName"))
                        ' Example: "a,Received,c,Dock,e,Main.xlsx" becomes
                        ' "a,Completed,c,Dock,e,Main.xlsx"; the match ignores case and replaces
                        ' every occurrence.
                        strNewFileName = Replace(strNewFileName, "Received", "Completed", 1, -1, CompareMethod.Text)
                        My.Computer.FileSystem.RenameFile(Item("FileName"), strNewFileName)
                        ' Both message boxes are modal, so the file move waits until the user has
                        ' closed each of them, once for every file.
                        MessageBox.Show("Source - " & strSourceFolder & "\" & strNewFileName)
                        MessageBox.Show("Destination - " & strCompleteFolder & "\" & strNewFileName)
                        ' The source path is rebuilt from the source folder and the new name, so
                        ' it points at the file just renamed; File.Move throws an IOException if
                        ' the destination already holds that name.
                        File.Move(strSourceFolder & "\" & strNewFileName, strCompleteFolder & "\" & strNewFileName)
                    End If
                End If
            Next

            SqlConnection.Close()
        End Using
    End Sub
#End Region

#Region " Email Reports "
    ''' <summary>
    ''' Sends a snapshot of the queued reports and returns the list of those sent in e.Result.
    ''' </summary>
    Private WithEvents bg_EmailReports As System.ComponentModel.BackgroundWorker
    ' The reports written by the automatic exports that are not emailed yet
    Private ReadOnly m_lstEmailReports As New List(Of String)

    ''' <summary>
    ''' Queues the file and tries to start a sending round at once.
    ''' </summary>
    Private Sub EmailReport(ByVal strFile As String)
        m_lstEmailReports.Add(strFile)
        bg_EmailReports_Start()
    End Sub

    Private Sub bg_EmailReports_Start()
        ' The retry timer is turned off first, and only the completion handler turns it back on
        ' when reports are still pending.
        Me.m_tmrReportEmailing.Enabled = False
        ' If a round is already running, nothing starts; the new file stays queued, is still
        ' pending when that round ends, and so gets the one-minute retry. ToArray gives the worker
        ' its own copy, so files queued meanwhile do not disturb its loop.
        If Not Me.bg_EmailReports.IsBusy Then Me.bg_EmailReports.RunWorkerAsync(m_lstEmailReports.ToArray())
    End Sub

    ''' <summary>
    ''' Each retry tick starts a round, which switches this timer off again.
    ''' </summary>
    Private Sub m_tmrReportEmailing_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_tmrReportEmailing.Tick
        bg_EmailReports_Start()
    End Sub

    ''' <summary>
    ''' Emails each report as frmReports' Email does (the file's name as subject, the report
    ''' attached), to the configured recipient and SMTP server (clsSendEmail); returns the ones sent.
    ''' </summary>
    Private Sub bg_EmailReports_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bg_EmailReports.DoWork
        ' Only files whose SendEmail call returns True go into the result list.
        Dim lstSent As New List(Of String)
        For Each strFile As String In CType(e.Argument, String())
            ' A False result leaves the file out of lstSent, so it stays queued for the next
            ' round.
            If clsSendEmail.SendEmail("", "", Path.GetFileNameWithoutExtension(strFile), "Cyrofen Asset Consumable Manager, Report attached.", strFile, False) Then lstSent.Add(strFile)
        Next
        e.Result = lstSent
    End Sub

    ''' <summary>
    ''' Reports not sent (no recipient, the server not answering) are tried again a minute later;
    ''' an error (SMTP settings missing) is logged and ends the round.
    ''' </summary>
    Private Sub bg_EmailReports_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bg_EmailReports.RunWorkerCompleted
        ' On an error the whole queue is dropped, and the timer stays off until EmailReport is
        ' called again.
        If e.Error IsNot Nothing Then
            LogError("frmMainParent - bg_EmailReports:" & e.Error.Message)
            m_lstEmailReports.Clear()
            Exit Sub
        End If
        ' Each sent entry removes one matching entry, so a file queued twice is sent twice and
        ' both copies are removed.
        For Each strFile As String In CType(e.Result, List(Of String))
            m_lstEmailReports.Remove(strFile)
            ' The label is overwritten for each file, so it ends up showing the last one sent.
            Me.lblStatus.Text = "Emailed: " & Path.GetFileName(strFile)
        Next
        ' Example: three queued and two sent leaves one, which is retried by the timer a minute
        ' later; when none remain, the timer stays off.
        If m_lstEmailReports.Count > 0 Then
            Me.m_tmrReportEmailing.Interval = 60000
            Me.m_tmrReportEmailing.Enabled = True
        End If
    End Sub
#End Region

End Class

' Lets a user review asset moves listed in transfer spreadsheets and approve them in bulk. The
' constructor takes the rows to show as a DataSet, plus a flag that chooses the transit path or
' the receive path. Load binds that DataSet to the grid, and Approve sends the ticked grid rows to
' Transit or Received. Both share one open connection for their lookups and inserts. For each
' asset they write two Move transactions, update the asset's location and rename the source
' spreadsheet, then close the form. GetNames supplies the site and location text for the
' transaction messages, and the two Load_ methods can rebuild the grid rows from the import
' folder.
Imports ZenlaRixBusinessFramework.clsAssets

Imports Infragistics.Win.UltraWinGrid

Public Class frmImportTransferFiles

    ''' <summary>
    ''' Rows shown in the grid. Table 0 must have a Boolean "Select" column for the select buttons,
    ''' and the Load and InitializeRow handlers also read a "Valid" column from the bound band.
    ''' </summary>
    Dim m_ds As DataSet
    ''' <summary>
    ''' True sends Approve to Transit and labels the button for transit; False sends it to Received.
    ''' </summary>
    Dim m_blnIsTransit As Boolean

    Public Sub New(ByVal ds As DataSet, ByVal blnIsTransit As Boolean)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_ds = ds
        ' Only the reference is stored, so ticks changed through the grid are changes to the
        ' caller's DataSet.
        m_blnIsTransit = blnIsTransit
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Ticks every row of table 0, then resets the data source and rebinds so the grid shows the
    ''' new values.
    ''' </summary>
    Private Sub btnSelectAll_Click(sender As Object, e As EventArgs) Handles btnSelectAll.Click
        For Each dr As DataRow In m_ds.Tables(0).Rows
            dr("Select") = True
        Next
        dg.DataSource = m_ds
        dg.DataBind()
    End Sub

    ''' <summary>
    ''' Same as Select All but unticks every row.
    ''' </summary>
    Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click
        For Each dr As DataRow In m_ds.Tables(0).Rows
            dr("Select") = False
        Next
        dg.DataSource = m_ds
        dg.DataBind()
    End Sub

    ''' <summary>
    ''' Replaces m_ds with a new DataSet that holds one table with the six columns the Load_ methods
    ''' fill.
    ''' </summary>
    Private Sub CreateDataset()
        m_ds = New DataSet
        Dim Tbl As DataTable = New DataTable
        Dim NewRow As DataRow
        Dim Col1 As DataColumn = New DataColumn("AssetNo", Type.GetType("System.String"))
        Dim Col2 As DataColumn = New DataColumn("Description", Type.GetType("System.String"))
        Dim Col3 As DataColumn = New DataColumn("Current Location", Type.GetType("System.String"))
        Dim Col4 As DataColumn = New DataColumn("New Location", Type.GetType("System.String"))
        Dim Col5 As DataColumn = New DataColumn("Select", Type.GetType("System.Boolean"))
        Dim Col6 As DataColumn = New DataColumn("FileName", Type.GetType("System.String"))

        Tbl.Columns.Add(Col1)
        Tbl.Columns.Add(Col2)
        Tbl.Columns.Add(Col3)
        Tbl.Columns.Add(Col4)
        Tbl.Columns.Add(Col5)
        Tbl.Columns.Add(Col6)
        NewRow = Tbl.NewRow
        NewRow.Item("AssetNo") = ""
        NewRow.Item("Description") = ""
        NewRow.Item("Current Location") = ""
        NewRow.Item("New Location") = ""
        NewRow.Item("Select") = False
        NewRow.Item("FileName") = ""
        Tbl.Rows.Add(NewRow)
        m_ds.Tables.Add(Tbl)
        ' Clear removes the blank row added just above, so the table ends up empty and keeps only
        ' its schema.
        m_ds.Clear()
    End Sub

    Private Sub frmImportTransferFiles_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If m_blnIsTransit = True Then
            btnApprove.Text = "Approve To Transist"
        Else
            btnApprove.Text = "Approve To Location"
        End If
        dg.DataSource = m_ds
        dg.DataBind()
        ' Sorting a Boolean column in descending order puts True above False, so rows marked valid
        ' come first.
        dg.DisplayLayout.Bands(0).Columns("Valid").SortIndicator = SortIndicator.Descending

        ' With no active row and active appearance turned off, no row looks selected when the form
        ' opens.
        dg.ActiveRow = Nothing
        dg.DisplayLayout.Override.ActiveAppearancesEnabled = Infragistics.Win.DefaultableBoolean.False
    End Sub

    Private Sub btnApprove_Click(sender As Object, e As EventArgs) Handles btnApprove.Click
        If m_blnIsTransit = True Then
            Transit()
        Else
            Received()
        End If
    End Sub


    ''' <summary>
    ''' Rebuilds m_ds from every spreadsheet in the configured import folder whose path contains
    ''' "requested", adding one ticked grid row per asset line, and then rebinds the grid.
    ''' </summary>
    Private Sub Load_Transist()
        Dim objGeneralMethods As New clsGeneralMethods
        Dim strFiles As String() = System.IO.Directory.GetFiles(clsxConfigurations.GetValue("DefaultImportTransferFolder"))
        Dim strFile As String
        Dim tDS As Data.DataSet
        Dim strRow As String()
        Dim strName As String

        CreateDataset()

        For Each strFile In strFiles
            ' The path is lower-cased before matching, so case is ignored here, and any path
            ' containing ".xlsx" already contains ".xls".
            If InStr(LCase(strFile), ".xls") > 0 Or InStr(LCase(strFile), ".xlsx") > 0 Then
                ' The match is made against the whole path, so a folder name containing
                ' "requested" also qualifies.
                If InStr(LCase(strFile), "requested") > 0 Then
                    tDS = objGeneralMethods.ReadExcelIntoDataset(strFile, "Page1")

                    ' Asset lines start at row index 12 of the sheet's table. Reading stops at the
                    ' first row whose third column (the asset number) is null or empty, so rows
                    ' below a blank asset number are never read.
                    For i = 12 To tDS.Tables(0).Rows.Count - 1
                        If tDS.Tables(0).Rows(i)(2) Is DBNull.Value OrElse String.IsNullOrEmpty(tDS.Tables(0).Rows(i)(2)) Then Exit For

                        ' The file name without its folder is split on commas. Indexes 3 and 5 are
                        ' used below, so a name with fewer than six comma-separated parts throws
                        ' here.
                        strRow = Split(System.IO.Path.GetFileName(strFile), ",")
                        Dim Row As DataRow

                        Row = m_ds.Tables(0).NewRow
                        Row.Item("AssetNo") = tDS.Tables(0).Rows(i)(2) 'asset no
                        Row.Item("Description") = tDS.Tables(0).Rows(i)(1) 'asset description
                        Row.Item("Current Location") = tDS.Tables(0).Rows(i)(5) 'current location 
                        ' Example: for "a,b,c, Bay 2 ,e,Depot.xlsx", strRow(3) is " Bay 2 " and
                        ' strRow(5) is "Depot.xlsx", giving "Depot Bay 2". Removing ".xlsx" before
                        ' ".xls" matters, because the opposite order would leave "Depotx". Replace
                        ' is case-sensitive here, so ".XLSX" is not removed.
                        strName = Replace(strRow(5), ".xlsx", "") & " " & Trim(strRow(3))
                        strName = Replace(strName, ".xls", "")

                        Row.Item("New Location") = strName
                        Row.Item("Select") = True
                        ' The full path is kept so the approve step can find and rename the file;
                        ' the grid hides this column.
                        Row.Item("FileName") = strFile
                        m_ds.Tables(0).Rows.Add(Row)
                    Next
                End If
            End If
        Next
        dg.DataSource = m_ds
        dg.DataBind()
    End Sub
    ''' <summary>
    ''' Works the same way as Load_Transist, but takes files whose path contains "received".
    ''' </summary>
    Private Sub Load_Received()
        Dim objGeneralMethods As New clsGeneralMethods
        Dim strFiles As String() = System.IO.Directory.GetFiles(clsxConfigurations.GetValue("DefaultImportTransferFolder"))
        Dim strFile As String
        Dim tDS As Data.DataSet
        Dim strRow As String()
        Dim strName As String

        CreateDataset()

        For Each strFile In strFiles
            If InStr(LCase(strFile), ".xls") > 0 Or InStr(LCase(strFile), ".xlsx") > 0 Then
                If InStr(LCase(strFile), "received") > 0 Then
                    tDS = objGeneralMethods.ReadExcelIntoDataset(strFile, "Page1")

                    For i = 12 To tDS.Tables(0).Rows.Count - 1
                        If tDS.Tables(0).Rows(i)(2) Is DBNull.Value OrElse String.IsNullOrEmpty(tDS.Tables(0).Rows(i)(2)) Then Exit For

                        strRow = Split(System.IO.Path.GetFileName(strFile), ",")
                        Dim Row As DataRow

                        Row = m_ds.Tables(0).NewRow
                        Row.Item("AssetNo") = tDS.Tables(0).Rows(i)(2) 'asset no
                        Row.Item("Description") = tDS.Tables(0).Rows(i)(1) 'asset description
                        Row.Item("Current Location") = tDS.Tables(0).Rows(i)(5) 'current location 
                        strName = Replace(strRow(5), ".xlsx", "") & " " & Trim(strRow(3))
                        strName = Replace(strName, ".xls", "")

                        Row.Item("New Location") = strName
                        Row.Item("Select") = True
                        Row.Item("FileName") = strFile
                        m_ds.Tables(0).Rows.Add(Row)
                    Next
                End If
            End If
        Next
        dg.DataSource = m_ds
        dg.DataBind()
    End Sub

    ''' <summary>
    ''' Moves every ticked asset to a "T-" location under the Transit site, records the move, and
    ''' renames its spreadsheet from Requested to Shipped.
    ''' </summary>
    Private Sub Transit()
        Dim lngTransactionTypeID As Long
        Dim lngAssetID As Long
        Dim lngCurrentLocationID As Long
        Dim lngNewLocationID As Long
        Dim strMessage As String

        Dim strSiteName As String = Nothing
        Dim strLocationName As String = Nothing
        Dim lngOriginatingPersonID As Long
        Dim strOriginatingUser As String = "..."

        Dim lngSiteID As Long
        Dim strOriginatingPerson As String = "File Import"
        Dim lngSalutationID As Long
        Dim lngCompanyID As Long
        Dim lngDepartmentID As Long

        Using SqlConnection = New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
            SqlConnection.Open()
            ' Finds the "File Import" contact. If GetID returns 0, it creates one with the
            ' configured salutation and company and the "Default" department. Mid passes the first
            ' five characters, "File ", as the first field.
            lngOriginatingPersonID = clsxContacts.GetID(SqlConnection, strOriginatingPerson, strOriginatingUser)
            If lngOriginatingPersonID = 0 Then
                lngSalutationID = clsxConfigurations.GetValue(SqlConnection, "DefaultImportSalutation")
                lngCompanyID = clsxConfigurations.GetValue(SqlConnection, "DefaultImportCompany")
                lngDepartmentID = clsxDepartment.GetID(SqlConnection, "Default")
                lngOriginatingPersonID = clsxContacts.Insert(SqlConnection, Mid(strOriginatingPerson, 1, 5), "", strOriginatingPerson, strOriginatingUser, "", "", "", "", "", "", "Created from import", True, lngSalutationID, lngCompanyID, lngDepartmentID, Nothing, True, Nothing, False)
            End If
            lngTransactionTypeID = clseaTransactionTypes.GetID(SqlConnection, "Move")

            ' Locations created below are placed under the site named "Transit".
            lngSiteID = clseaSite.GetID(SqlConnection, "Transit")

            For Each dgRow As UltraGridRow In dg.Rows
                If CBool(dgRow.Cells("Select").Value) = True Then
                    lngAssetID = clseaAsset.GetID(SqlConnection, dgRow.Cells("AssetNo").Value)
                    ' An asset number that is not found (ID 0) is skipped: no transactions are
                    ' written, the location is not changed and the file is not renamed.
                    If lngAssetID > 0 Then
                        lngCurrentLocationID = clseaAsset.GetLocationID(SqlConnection, dgRow.Cells("AssetNo").Value)
                        ' Transit looks up and creates the location under the prefixed name, for
                        ' example "T-Depot Bay 2", while Received uses the name as it stands. A
                        ' missing location is created with the prefixed name in both name fields.
                        lngNewLocationID = clseaLocation.GetID(SqlConnection, "T-" & dgRow.Cells("New Location").Value)
                        If lngNewLocationID = 0 Then
                            lngNewLocationID = clseaLocation.Insert(SqlConnection, lngSiteID, "T-" & dgRow.Cells("New Location").Value, "T-" & dgRow.Cells("New Location").Value, "Imported from file import", True)
                        End If
                        ' GetNames clears both names first. If the location has no row, the names
                        ' are left empty.
                        GetNames(SqlConnection, lngCurrentLocationID, strSiteName, strLocationName)
                        ' The current location's names are read before the asset's location is
                        ' changed. Both transactions carry the same new and current location IDs
                        ' and differ only in the message.
                        strMessage = "Move from " & strSiteName & " at " & strLocationName
                        clseaTransaction.Insert(SqlConnection, Now(), lngNewLocationID, lngCurrentLocationID, lngAssetID, 1, 1, strMessage, lngTransactionTypeID, "", "", 0, 0, "", lngOriginatingPersonID, False, Nothing, Nothing)
                        GetNames(SqlConnection, lngNewLocationID, strSiteName, strLocationName)
                        strMessage = "Move to " & strSiteName & " at " & strLocationName
                        clseaTransaction.Insert(SqlConnection, Now(), lngNewLocationID, lngCurrentLocationID, lngAssetID, 1, 1, strMessage, lngTransactionTypeID, "", "", 0, 0, "", lngOriginatingPersonID, False, Nothing, Nothing)
                        ' This update is called without the open connection that the other calls
                        ' use.
                        clseaAsset.Update(lngAssetID, New SqlClient.SqlParameter("@LocationID", lngNewLocationID))

                        Dim strFileName As String
                        ' Several grid rows can come from one spreadsheet. The first of them
                        ' renames the file, so File.Exists is false for the rest and they skip
                        ' this step but still record their moves.
                        If System.IO.File.Exists(dgRow.Cells("FileName").Value) Then
                            strFileName = System.IO.Path.GetFileName(dgRow.Cells("FileName").Value)
                            ' RenameFile takes only the new name, so the file stays in its folder.
                            ' Replace ignores case, so "requested" also becomes "Shipped".
                            My.Computer.FileSystem.RenameFile(dgRow.Cells("FileName").Value, Replace(strFileName, "Requested", "Shipped", 1, -1, CompareMethod.Text))

                        End If
                    End If
                End If
            Next

            SqlConnection.Close()
        End Using
        ' The form closes after the loop even if no row was ticked or no asset was found.
        Me.Close()
    End Sub
    ''' <summary>
    ''' Moves every ticked asset to a location of that exact name under the Location site, records
    ''' the move, renames its spreadsheet from Received to Completed, and moves it into the
    ''' completed folder.
    ''' </summary>
    Private Sub Received()
        Dim lngTransactionTypeID As Long
        Dim lngAssetID As Long
        Dim lngCurrentLocationID As Long
        Dim lngNewLocationID As Long
        Dim strMessage As String

        Dim strSiteName As String = Nothing
        Dim strLocationName As String = Nothing
        Dim lngOriginatingPersonID As Long
        Dim strOriginatingUser As String = "..."

        Dim lngSiteID As Long
        Dim strOriginatingPerson As String = "File Import"
        Dim lngSalutationID As Long
        Dim lngCompanyID As Long
        Dim lngDepartmentID As Long

        Using SqlConnection = New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
            SqlConnection.Open()
            Dim strFolder As String
            Dim strFolderCompleted As String
            ' Both folders are read through the open connection. The completed folder is the
            ' destination of the move below.
            strFolder = clsxConfigurations.GetValue(SqlConnection, "DefaultImportTransferFolder")
            strFolderCompleted = clsxConfigurations.GetValue(SqlConnection, "DefaultImportTransferFolderCompleted")

            lngOriginatingPersonID = clsxContacts.GetID(SqlConnection, strOriginatingPerson, strOriginatingUser)
            If lngOriginatingPersonID = 0 Then
                lngSalutationID = clsxConfigurations.GetValue(SqlConnection, "DefaultImportSalutation")
                lngCompanyID = clsxConfigurations.GetValue(SqlConnection, "DefaultImportCompany")
                lngDepartmentID = clsxDepartment.GetID(SqlConnection, "Default")
                lngOriginatingPersonID = clsxContacts.Insert(SqlConnection, Mid(strOriginatingPerson, 1, 5), "", strOriginatingPerson, strOriginatingUser, "", "", "", "", "", "", "Created from import", True, lngSalutationID, lngCompanyID, lngDepartmentID, Nothing, True, Nothing, False)
            End If
            lngTransactionTypeID = clseaTransactionTypes.GetID(SqlConnection, "Move")

            ' Locations created below are placed under the site named "Location".
            lngSiteID = clseaSite.GetID(SqlConnection, "Location")

            For Each dgRow As UltraGridRow In dg.Rows
                If CBool(dgRow.Cells("Select").Value) = True Then
                    lngAssetID = clseaAsset.GetID(SqlConnection, dgRow.Cells("AssetNo").Value)
                    If lngAssetID > 0 Then
                        lngCurrentLocationID = clseaAsset.GetLocationID(SqlConnection, dgRow.Cells("AssetNo").Value)
                        ' No prefix is added here, so a received asset goes to the plain location
                        ' name built from the file name.
                        lngNewLocationID = clseaLocation.GetID(SqlConnection, dgRow.Cells("New Location").Value)
                        If lngNewLocationID = 0 Then
                            lngNewLocationID = clseaLocation.Insert(SqlConnection, lngSiteID, dgRow.Cells("New Location").Value, dgRow.Cells("New Location").Value, "Imported from file import", True)

                        End If
                        GetNames(SqlConnection, lngCurrentLocationID, strSiteName, strLocationName)
                        strMessage = "Move from " & strSiteName & " at " & strLocationName
                        clseaTransaction.Insert(SqlConnection, Now(), lngNewLocationID, lngCurrentLocationID, lngAssetID, 1, 1, strMessage, lngTransactionTypeID, "", "", 0, 0, "", lngOriginatingPersonID, False, Nothing, Nothing)
                        GetNames(SqlConnection, lngNewLocationID, strSiteName, strLocationName)
                        strMessage = "Move to " & strSiteName & " at " & strLocationName
                        clseaTransaction.Insert(SqlConnection, Now(), lngNewLocationID, lngCurrentLocationID, lngAssetID, 1, 1, strMessage, lngTransactionTypeID, "", "", 0, 0, "", lngOriginatingPersonID, False, Nothing, Nothing)
                        clseaAsset.Update(lngAssetID, New SqlClient.SqlParameter("@LocationID", lngNewLocationID))

                        Dim strFileName As String
                        If System.IO.File.Exists(dgRow.Cells("FileName").Value) Then
                            strFileName = System.IO.Path.GetFileName(dgRow.Cells("FileName").Value)
                            ' The compare ignores case, so "received" or "RECEIVED" in the name
                            ' also becomes "Completed".
                            strFileName = Replace(strFileName, "Received", "Completed", 1, -1, CompareMethod.Text)
                            My.Computer.FileSystem.RenameFile(dgRow.Cells("FileName").Value, strFileName)
                            ' The source path is built from the configured import folder plus the
                            ' new name. RenameFile left the file in its own folder, so this works
                            ' only when the file came from that configured folder.
                            System.IO.File.Move(strFolder & "\" & strFileName, strFolderCompleted & "\" & strFileName)
                        End If
                    End If
                End If
            Next

            SqlConnection.Close()
        End Using
        Me.Close()
    End Sub

    ''' <summary>
    ''' Looks up the site and location names for one location ID through the join of eaLocation and
    ''' eaSite, and returns them in the ByRef arguments.
    ''' </summary>
    Private Sub GetNames(SqlConnection As SqlClient.SqlConnection, lngLocationID As Long, ByRef strSiteName As String, ByRef strLocationName As String)
        Dim strSQL As String

        strSiteName = Nothing
        strLocationName = Nothing

        strSQL = "SELECT eaLocation.LocationName, eaSite.SiteName FROM eaLocation INNER JOIN eaSite ON eaLocation.SiteID = eaSite.SiteID WHERE (eaLocation.LocationID = @LocationID)"

        ' Each call opens its own connection, so every approved asset opens two extra connections
        ' besides the caller's.
        Using sqlConnection2 = New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
            sqlConnection2.Open()
            Using SqlCommand As New SqlClient.SqlCommand(strSQL, sqlConnection2)
                SqlCommand.Parameters.AddWithValue("@LocationID", lngLocationID)

                Dim SqlDataReader As SqlClient.SqlDataReader = SqlCommand.ExecuteReader
                ' If several rows match, the last one wins. A row whose first column,
                ' LocationName, is null leaves both names as Nothing, and so does an ID with no
                ' row, such as 0.
                While SqlDataReader.Read
                    If SqlDataReader(0) IsNot DBNull.Value Then
                        strSiteName = SqlDataReader("SiteName")
                        strLocationName = SqlDataReader("LocationName")
                    End If
                End While
                SqlDataReader.Close()
            End Using
            sqlConnection2.Close()
        End Using
    End Sub

    Private Sub dg_InitializeLayout(sender As Object, e As InitializeLayoutEventArgs) Handles dg.InitializeLayout
        ' The full file path stays in the data for the approve step but is not shown to the user.
        e.Layout.Bands(0).Columns("FileName").Hidden = True
    End Sub

    Private Sub dg_InitializeRow(sender As Object, e As InitializeRowEventArgs) Handles dg.InitializeRow

        ' Rows whose Valid value is False get a light blue background. Setting BackColor2 to the
        ' same colour keeps any gradient appearance solid.
        If e.Row.Cells("Valid").Value = False Then
            e.Row.Appearance.BackColor = Color.LightBlue
            e.Row.Appearance.BackColor2 = Color.LightBlue
        End If
    End Sub
End Class

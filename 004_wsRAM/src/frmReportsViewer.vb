' Shows, prints or exports one Crystal Reports layout. The layout is chosen by the global
' gRptFileName, and its data comes from global filter values that the caller sets before the form
' is shown. The constructor only stores the export path. The Load handler then does everything in
' order: it resolves the layout file, loads it, fills dsLogo through LoadImage and CreateTable,
' builds dsData in the Case for gRptFileName, and binds the logo table to the first subreport and
' dsData.Tables(0) to the main report. CreateTable imports the logo image into xLogo once and
' reads it back on every load. The consumable transaction report gets its rows from
' GetConsumableTransactionDataSet, which copies query rows into the fixed table shape built by
' CreateDataset and looks up cost and unit row by row.
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports System.Drawing.Image
Imports Microsoft
Imports System.Drawing.Printing

Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports CrystalDecisions
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

''' <summary>
''' The form keeps only three pieces of state between construction and load: the logo DataSet, the
''' preview flag and the export path. Everything else it uses is read from module-level globals at
''' load time, and several of those globals are written back or cleared during the load. Opening two
''' viewers with different settings therefore depends on the globals being set again before each one
''' is shown.
''' </summary>
Public Class frmReportsViewer
    ''' <summary>
    ''' Holds the xLogo rows bound to the first subreport of every layout; filled by CreateTable.
    ''' </summary>
    Dim dsLogo As New DataSet
    Dim dtLogo As New DataTable("tb1")
    ''' <summary>
    ''' True shows the report in the viewer. Only the per-contact check-out list sets it False,
    ''' which prints directly and closes the form.
    ''' </summary>
    Dim m_blnPreview As Boolean = True
    ''' <summary>
    ''' Only tested for being empty; the PDF name and folder are fixed in the export code.
    ''' </summary>
    Dim m_strExportPath As String

    ''' <summary>
    ''' strExportPath decides the output when the form loads. Nothing or empty previews or prints;
    ''' anything else exports a PDF.
    ''' </summary>
    Public Sub New()
        ' The parameterless form chains to the other constructor with an empty string, so
        ' InitializeComponent runs in one place. The Load handler's IsNullOrEmpty test treats the
        ' empty value the same as Nothing.
        Me.New("")
    End Sub

    ''' <summary>
    ''' The path is only stored here. Nothing is loaded, queried or exported until the Load event
    ''' fires, so the output mode is fixed by the value passed when the form is built.
    ''' </summary>
    Public Sub New(ByVal strExportPath As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.m_strExportPath = strExportPath
    End Sub


    ''' <summary>
    ''' Fills dsLogo; it must run before any report data is bound.
    ''' </summary>
    Private Sub LoadImage()
        ' No other work happens here. Any exception from CreateTable therefore passes through
        ' unchanged to the Load handler's outer Catch, which shows its message and skips the
        ' report.
        CreateTable()
    End Sub

    ''' <summary>
    ''' Reads the ReportLogo configuration value in the form "path;;marker". While it has no ";;"
    ''' part, the image at the path is copied into xLogo and the value is rewritten as
    ''' "path;;Imported", so the file is read only once. A value of "logo.png" triggers the import;
    ''' "logo.png;;Imported" skips it. xLogo is then always read back into dsLogo.
    ''' </summary>
    Private Sub CreateTable()


        ' The connection is only opened on the import path. The Finally closes it on every exit,
        ' and Close on a SqlConnection that was never opened does nothing, so the read-only path
        ' needs no separate handling.
        Dim cn = New SqlConnection(gConnectionString)
        Dim strSql As String
        Dim olecmd As SqlCommand
        Dim objImportLOB() As Byte
        Dim intRecLen As Integer
        ' After Split, element 0 is the image path. A second element exists only after the import
        ' has appended the ";;" marker to the stored value.
        Dim arrLogos() As String

        Try
            ' Called first on every report load, so it runs even when the ReportLogo lookup that
            ' follows throws and the report is abandoned.
            clsCrystalReports.DeleteCrystalTempFiles()

            ' Takes column 1 of the first row returned for the ReportLogo% key. With no such row,
            ' Rows(0) throws, and the Throw below passes the error to the Load handler.
            arrLogos = Split(clsxConfigurations.GetDataSetLike(New SqlParameter("@ConfigurationKey", "ReportLogo%")).Tables(0).Rows(0)(1), ";;")

            ' Any text after ";;" counts as the marker, not only the word Imported. A stored value
            ' such as "logo.png;;done" also skips the import, because the test only looks at how
            ' many parts Split returned.
            If arrLogos.Length < 2 Then
                ' The read comes before the DELETE. If this call raises an exception, xLogo still
                ' holds its previous row and the configuration value is not rewritten, so the next
                ' load tries the import again.
                objImportLOB = clsGeneralMethods.ReadImageToByteArray(arrLogos(0), intRecLen)

                ' The delete runs before the insert so that xLogo holds a single logo row, with
                ' LinkID 1.
                strSql = "DELETE FROM xLogo"

                ' The delete runs on its own connection through SQLHelper and shares no
                ' transaction with the insert below. If the insert then fails, xLogo stays empty
                ' and the marker is not written, so the next load repeats the import.
                SQLHelper.ExecuteNonQuery(gConnectionString, CommandType.Text, strSql)

                ' The adapter only carries InsertCommand. The insert runs by calling
                ' ExecuteNonQuery on that command directly, not through the adapter's Update.
                Dim oledat As New SqlDataAdapter
                ' Opened here because the insert and the configuration update below both need this
                ' one open connection.
                cn.Open()

                olecmd = New SqlCommand("INSERT INTO xLogo (Logo, LinkID) VALUES (@Val1,@Val2)", cn)
                With olecmd
                    ' The size is the byte count returned by ReadImageToByteArray, so the whole
                    ' image is sent.
                    .Parameters.Add("@Val1", SqlDbType.VarBinary, intRecLen).Value = objImportLOB
                    .Parameters.Add("@Val2", SqlDbType.BigInt, 8).Value = 1

                End With

                oledat.InsertCommand = olecmd
                ' The affected-row count it returns is ignored. If the insert throws, control
                ' leaves the block before the configuration update, so the marker is written only
                ' after a successful insert.
                oledat.InsertCommand.ExecuteNonQuery()

                ' Written on the same open connection as the insert. The Imported marker makes the
                ' next load skip the import.
                clsxConfigurations.Update(cn, "ReportLogo", arrLogos(0) & ";;" & "Imported", "")
                ' Closing here and again in the Finally is harmless, because the second Close on
                ' an already closed connection does nothing.
                cn.Close()

            End If

            ' Runs whether or not an import happened, so dsLogo always reflects xLogo as stored.
            strSql = "SELECT * FROM xLogo"

            ' This replaces the New DataSet from the field initializer with the one returned here.
            ' Tables(0) holds whatever rows xLogo contains. After an import that is the single row
            ' just inserted, and this table is later bound to Subreports(0).
            dsLogo = SQLHelper.ExecuteDataSet(gConnectionString, CommandType.Text, strSql, Nothing)

        Catch em As Exception
            ' Rethrown unchanged; frmReportsViewer_Load catches it and shows the message.
            Throw

        Finally
            cn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Doubles single quotes so the value can sit inside a quoted SQL literal: it's becomes it''s.
    ''' LIKE wildcards % and _ in the value are left untouched, so they still act as patterns.
    ''' </summary>
    Private Function SqlText(ByVal strValue As String) As String
        Return Replace(strValue, "'", "''")
    End Function

    ''' <summary>
    ''' Loads the layout named by gRptFileName, fills dsData through the matching Case using the
    ''' global filter values, then previews, prints or exports. Several branches reset the globals
    ''' they read (gEmployeeID, gAssetID, gLocationName, gSiteName, gSupplierString, gCompanyString)
    ''' so that later reports start unfiltered.
    ''' </summary>
    Private Sub frmReportsViewer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only rptDisposal fills this set, with copies of its data table and the logo table. It
        ' then becomes dsData. Every other branch leaves it empty.
        Dim ds As New DataSet
        ' Set by whichever Case runs. It stays Nothing when no Case matches or a branch fails
        ' before assigning it, and both the output code and the Finally depend on that.
        Dim dsData As DataSet
        Dim strSql As String
        ' Built up into the full path of the layout file that is actually loaded, which may differ
        ' from gRptFileName after the customer substitution.
        Dim strIntro As String
        Dim strEmployee As String
        Dim strCustomer As String
        ' Used only by rptBooking to carry the completion filter as -1, 0 or 1.
        Dim intStatus As Integer
        ' Used only by rptBooking to hold the whole WHERE clause, which is appended straight after
        ' the FROM text.
        Dim strWhere As String
        ' Stays 0 unless gstrOption is Consumables. It is written into the rptAssetCheckedIn SQL
        ' only when that branch builds its filtered query.
        Dim cmb As Integer
        ' An instance is created because MarkCurrentTransactions is called as an instance member.
        ' The other clsGeneralMethods calls in this method are made through the class name.
        Dim objClass As New clsGeneralMethods

        ' Declared outside the Try so the outer Catch can still reach the document to close and
        ' dispose it.
        Dim crReportDocument As ReportDocument = Nothing

        Try
            crReportDocument = New ReportDocument
            Dim objText As CrystalDecisions.CrystalReports.Engine.TextObject
            Dim strCompany As String
            Dim strCondition As String


            ' Runs before the layout file is checked and before any report query, on every load,
            ' including loads that stop early because the layout file is missing.
            objClass.MarkCurrentTransactions()

            ' strIntro starts as Nothing, so this yields gRptFileName itself. gRptFileName begins
            ' with a backslash, so appending it to StartupPath gives a path under the Reports
            ' folder beside the executable.
            strIntro += gRptFileName

            ' Example: a StartupPath of C:\App and a gRptFileName of \Reports\rptAssets.rpt give
            ' C:\App\Reports\rptAssets.rpt. The customer cases below rebuild the value from
            ' StartupPath in the same way.
            strIntro = Application.StartupPath & strIntro

            ' Only the layout file path changes in this Select; everything after it still keys off
            ' gRptFileName.
            Select Case gRptFileName
                Case "\Reports\rptConsumables.rpt"
                    ' The Customer setting is compared in lower case, so the stored value may use
                    ' any casing.
                    If LCase(clsxConfigurations.GetValue("Customer")) = "brarinor" Then
                        ' Replace changes only the file-name part and keeps the \Reports\ prefix.
                        ' \Reports\rptConsumables.rpt becomes \Reports\rptConsumables_Civ.rpt, and
                        ' StartupPath is put in front as above.
                        strIntro = Application.StartupPath & Replace(gRptFileName, "rptConsumables.rpt", "rptConsumables_Civ.rpt")

                    End If
                Case "\Reports\rptConsumableTransaction.rpt"
                    If LCase(clsxConfigurations.GetValue("Customer")) = "brarinor" Then
                        ' This request is sent to the same rptConsumables_Civ.rpt layout that the
                        ' rptConsumables request uses under this Customer value. The data is still
                        ' built by the rptConsumableTransaction branch, which renames columns to
                        ' suit that layout.
                        strIntro = Application.StartupPath & Replace(gRptFileName, "rptConsumableTransaction.rpt", "rptConsumables_Civ.rpt")

                    End If
                Case "\Reports\rptAssetCheckedOut.rpt"
                    ' Any other Customer value goes to the Else branch, which reads the layout
                    ' file name from the ReportAssetCheckedOutName configuration key.
                    If LCase(clsxConfigurations.GetValue("Customer")) = "zalvitia_clb_mm" Then
                        strIntro = Application.StartupPath & Replace(gRptFileName, "rptAssetCheckedOut.rpt", "rptAssetCheckedOut_clb.rpt")
                    Else
                        ' Change the file path depending on the customer
                        Dim assetCheckedOutFile As String = clsxConfigurations.GetValue("ReportAssetCheckedOutName")
                        ' When the setting is missing or empty, the default file name is stored,
                        ' so later runs read it from configuration instead of inserting it again.
                        If String.IsNullOrEmpty(assetCheckedOutFile) Then
                            assetCheckedOutFile = "rptAssetCheckedOut.rpt"
                            clsxConfigurations.Insert("ReportAssetCheckedOutName", assetCheckedOutFile, "Report Asset Checked Out Name")
                        End If
                        ' The configured value replaces only the file name, so it is read as a
                        ' bare name inside the Reports folder. A setting of
                        ' rptAssetCheckedOut_X.rpt gives StartupPath followed by
                        ' \Reports\rptAssetCheckedOut_X.rpt.
                        strIntro = Application.StartupPath & Replace(gRptFileName, "rptAssetCheckedOut.rpt", assetCheckedOutFile)
                    End If
            End Select

            ' Checked after the customer substitution, so the message names the path that was
            ' actually tried.
            If Not System.IO.File.Exists(strIntro) Then
                ' The user sees the full path that was tried. After Exit Sub the form stays open
                ' with an empty viewer, because nothing has been bound yet, and the Finally still
                ' runs.
                MessageBox.Show("Report file cannot be found - " & strIntro)
                Exit Sub
            End If

            ' The layout is read from disk here. A damaged or incompatible file raises an
            ' exception, which the outer Catch reports before any query runs.
            crReportDocument.Load(strIntro)

            ' Looked up on every load. Its value goes into txtCompanyName on the line below,
            ' before any report-specific code runs.
            strCompany = clsxCompanies.GetInternalCompanyName


            ' This assumes every layout contains a TextObject named txtCompanyName. The
            ' rptAssetCheckedOut branches later overwrite this text with the contact code.
            objText = crReportDocument.ReportDefinition.ReportObjects("txtCompanyName")

            objText.Text = strCompany

            ' LoadImage must run before the Select below. rptDisposal copies dsLogo.Tables(0), and
            ' every output path binds dsLogo to the subreport.
            LoadImage()

            ' The data branch is chosen by gRptFileName, not by the file actually loaded. A layout
            ' swapped in above by the Customer setting is therefore filled by the branch for the
            ' requested name. For example, a rptConsumableTransaction request under the matching
            ' Customer value loads rptConsumables_Civ.rpt but still runs the
            ' rptConsumableTransaction branch below.
            Select Case gRptFileName

                Case "\Reports\rptCheckOutList.rpt"

                    ' With IsIndependantParts set, check-outs of all contacts are listed and
                    ' previewed. Otherwise only gContactID's check-outs are listed and the report
                    ' is printed directly.
                    If IsIndependantParts Then

                        ' The lower bound is gdtFrom cut to the whole minute. The upper bound is
                        ' the current time plus 15 minutes, also cut to the minute. For gdtFrom at
                        ' 09:41:37 the lower bound is 09:41:00, so the rest of that minute is
                        ' included.
                        strSql = "SELECT xContacts.ContactFirstName + N' ' + xContacts.ContactLastName AS Name, eaTransaction.TransactionDate, eaTransaction.TransactionComments, eaAsset.AssetNo, eaAssetType.AssetTypeName, " & _
                                 "eaAsset.AssetUserDefined1, eaAsset.AssetUserDefined2, eaAsset.AssetUserDefined3, eaAsset.AssetUserDefined4, eaAsset.AssetUserDefined5, " & _
                                 "eaAsset.AssetUserDefined6, eaAsset.AssetUserDefined7, eaAsset.AssetUserDefined8, eaAsset.AssetUserDefined9, eaAsset.AssetUserDefined10, " & _
                                 "eaAsset.AssetUserDefined11, eaAsset.AssetUserDefined12, eaAsset.AssetUserDefined13, eaAsset.AssetUserDefined14, eaAsset.AssetUserDefined15 " & _
                                 "FROM eaTransaction INNER JOIN eaTransactionTypes ON eaTransaction.TransactionTypeID = eaTransactionTypes.TransactionTypeID " & _
                                 "INNER JOIN xContacts ON eaTransaction.ContactID = xContacts.ContactID INNER JOIN eaAsset ON eaTransaction.AssetID = eaAsset.AssetID " & _
                                 "INNER JOIN eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID " & _
                                 "WHERE (eaTransactionTypes.TransactionTypeDescription = N'Check Out') " & _
                                 "AND (eaTransaction.TransactionDate BETWEEN CONVERT(DATETIME, '" & Format(gdtFrom, "yyyy-MM-dd HH:mm:00") & "', 102) And CONVERT(DATETIME, '" & Format(Now.AddMinutes(15), "yyyy-MM-dd HH:mm:00") & "', 102)) " & _
                                 "ORDER BY eaTransaction.TransactionDate DESC"


                        ' Using disposes the connection on every exit. If Fill throws, the
                        ' exception is not caught inside this Case and goes to the outer Catch,
                        ' which shows it, so no report is shown or printed.
                        Using conn = New SqlConnection(gConnectionString)


                            Dim oleCommand As New SqlCommand(strSql, conn)
                            conn.Open()
                            dsData = New DataSet
                            Dim oleDa As New SqlDataAdapter(oleCommand)
                            ' Fill creates a table named eaTransaction holding the query's
                            ' columns. The output code binds dsData.Tables(0) by position, so the
                            ' table name is not what binding relies on.
                            oleDa.Fill(dsData, "eaTransaction")
                            conn.Close()
                        End Using

                    Else


                        ' Same query as the all-contacts version, plus a parameterised ContactID
                        ' test. The two time bounds are still written into the SQL text as
                        ' formatted strings.
                        strSql = "SELECT xContacts.ContactFirstName + N' ' + xContacts.ContactLastName AS Name, eaTransaction.TransactionDate, eaTransaction.TransactionComments, eaAsset.AssetNo, eaAssetType.AssetTypeName, " & _
                                 "eaAsset.AssetUserDefined1, eaAsset.AssetUserDefined2, eaAsset.AssetUserDefined3, eaAsset.AssetUserDefined4, eaAsset.AssetUserDefined5, " & _
                                 "eaAsset.AssetUserDefined6, eaAsset.AssetUserDefined7, eaAsset.AssetUserDefined8, eaAsset.AssetUserDefined9, eaAsset.AssetUserDefined10, " & _
                                 "eaAsset.AssetUserDefined11, eaAsset.AssetUserDefined12, eaAsset.AssetUserDefined13, eaAsset.AssetUserDefined14, eaAsset.AssetUserDefined15 " & _
                                 "FROM eaTransaction INNER JOIN eaTransactionTypes ON eaTransaction.TransactionTypeID = eaTransactionTypes.TransactionTypeID " & _
                                 "INNER JOIN xContacts ON eaTransaction.ContactID = xContacts.ContactID INNER JOIN eaAsset ON eaTransaction.AssetID = eaAsset.AssetID " & _
                                 "INNER JOIN eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID " & _
                                 "WHERE (eaTransactionTypes.TransactionTypeDescription = N'Check Out') " & _
                                 "AND (eaTransaction.ContactID = @ContactID) AND (eaTransaction.TransactionDate BETWEEN CONVERT(DATETIME, '" & Format(gdtFrom, "yyyy-MM-dd HH:mm:00") & "', 102) And CONVERT(DATETIME, '" & Format(Now.AddMinutes(15), "yyyy-MM-dd HH:mm:00") & "', 102)) " & _
                                 "ORDER BY eaTransaction.TransactionDate DESC"


                        Using conn = New SqlConnection(gConnectionString)

                            Dim oleCommand As New SqlCommand(strSql, conn)
                            conn.Open()

                            ' AddWithValue infers the parameter type from gContactID. The trailing
                            ' .Value assignment then sets the same value again, so the parameter
                            ' ends up holding gContactID either way.
                            oleCommand.Parameters.AddWithValue("@ContactID", gContactID).Value = gContactID

                            dsData = New DataSet
                            Dim oleDa As New SqlDataAdapter(oleCommand)
                            oleDa.Fill(dsData, "eaTransaction")
                            conn.Close()
                        End Using

                        ' Sends this case to PrintToPrinter instead of the viewer.
                        m_blnPreview = False

                    End If

                Case "\Reports\rptMaintenanceSchedule.rpt"
                    ' Rows are limited to the one maintenance group passed in
                    ' gg_guidMaintenanceGroupID.
                    strSql = "SELECT  eaMaintenanceAdditional.AdditionalDateTime, eaMaintenanceAdditional.MaintenanceDateTime, eaMaintenanceAdditional.AssetID, " & _
                             "eaMaintenanceAdditional.AdditionalNote, eaAssetType.AssetTypeDescription, eaAssetType.AssetTypeModel, eaAsset.AssetUserDefined10, " & _
                             "eaAsset.AssetNextMaintenance, eaMaintenanceOccurs.MaintenanceOccursTabSelected, eaAsset.AssetNo, eaMaintenanceAdditional.AdditionalAction, " & _
                             "eaMaintenanceAdditional.AdditionalAssignTo, eaAsset.AssetUserDefined1, eaAsset.AssetUserDefined3, eaAsset.AssetUserDefined2, " & _
                             "eaAsset.AssetUserDefined4, eaAsset.AssetUserDefined5, eaAsset.AssetUserDefined6, eaAsset.AssetUserDefined7, eaAsset.AssetUserDefined8, " & _
                             "eaAsset.AssetUserDefined9, eaAsset.AssetUserDefined11, eaAsset.AssetUserDefined12, eaAsset.AssetUserDefined13, eaAsset.AssetUserDefined14, " & _
                             "eaAsset.AssetUserDefined15 " & _
                             "FROM eaMaintenanceAdditional INNER JOIN eaAsset ON eaMaintenanceAdditional.AssetID = eaAsset.AssetID INNER JOIN " & _
                             "eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID INNER JOIN eaAssetCategory ON " & _
                             "eaAssetType.AssetCategoryID = eaAssetCategory.AssetCategoryID INNER JOIN eaMaintenance ON eaAsset.MaintenanceID = eaMaintenance.MaintenanceID " & _
                             "INNER JOIN eaMaintenanceOccurs ON eaMaintenance.MaintenanceOccursID = eaMaintenanceOccurs.MaintenanceOccursID " & _
                             "WHERE (eaMaintenanceAdditional.AdditionalGroupID = @AdditionalGroupID)"

                    ' Every join in this query is INNER, so a group entry is left out if its asset
                    ' lacks a type, category, maintenance record or occurrence row, even when its
                    ' AdditionalGroupID matches.
                    Using conn = New SqlConnection(gConnectionString)

                        Dim oleCommand As New SqlCommand(strSql, conn)
                        conn.Open()


                        ' The parameter type is inferred from gg_guidMaintenanceGroupID, and the
                        ' value is then set to the same global, so the comparison uses that value
                        ' exactly as given.
                        oleCommand.Parameters.AddWithValue("@AdditionalGroupID", gg_guidMaintenanceGroupID).Value = gg_guidMaintenanceGroupID

                        dsData = New DataSet
                        Dim oleDa As New SqlDataAdapter(oleCommand)
                        oleDa.Fill(dsData, "eaTransaction")
                        conn.Close()
                    End Using


                Case "\Reports\rptConsumableUsage.rpt"
                    ' The data comes whole from clsConsumableUsageReport. This branch only adds
                    ' the date caption, so filtering of the rows is left to that class.
                    dsData = clsConsumableUsageReport.CreateDatasetDepartment()
                    Dim tbFilter As CrystalDecisions.CrystalReports.Engine.TextObject
                    ' This branch has no Try of its own. A layout without a txtFilter object makes
                    ' this step fail, and the error reaches the outer Catch, which shows it and
                    ' skips output.
                    tbFilter = crReportDocument.ReportDefinition.ReportObjects("txtFilter")
                    ' The range is shown in day, month, year order whatever the regional date
                    ' order.
                    tbFilter.Text = "Date Range : " & Format(gdtFrom, "dd/MM/yyyy") & " to " & Format(gdtTo, "dd/MM/yyyy")

                Case "\Reports\rptConsumableUsageContact.rpt"
                    ' Same pattern as the department usage report, using the contacts dataset and
                    ' the same day-first date caption.
                    dsData = clsConsumableUsageReport.CreateDatasetContacts()
                    Dim tbFilter As CrystalDecisions.CrystalReports.Engine.TextObject
                    tbFilter = crReportDocument.ReportDefinition.ReportObjects("txtFilter")
                    tbFilter.Text = "Date Range : " & Format(gdtFrom, "dd/MM/yyyy") & " to " & Format(gdtTo, "dd/MM/yyyy")

                Case "\Reports\rptCheckOutSummary.rpt"

                    ' The four LIKE values are used exactly as the caller set them, with no %
                    ' added. The caller therefore decides whether each is a prefix, contains or
                    ' exact match.
                    strSql = "SELECT eaTransaction.TransactionDate, eaTransactionTypes.TransactionTypeDescription, eaAsset.AssetNo, eaAssetType.AssetTypeName, " & _
                             "eaAsset.AssetIsConsumable, eaTransaction.TransactionComments, eaAssetCategory.AssetCategoryDescription, xCompanies.CompanyName, " & _
                             "xDepartment.DepartmentName, xContacts.ContactFirstName + N' ' + xContacts.ContactLastName AS Name " & _
                             "FROM eaTransaction INNER JOIN eaTransactionTypes ON eaTransaction.TransactionTypeID = eaTransactionTypes.TransactionTypeID " & _
                             "INNER JOIN eaAsset ON eaTransaction.AssetID = eaAsset.AssetID INNER JOIN eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID " & _
                             "INNER JOIN eaAssetCategory ON eaAssetType.AssetCategoryID = eaAssetCategory.AssetCategoryID INNER JOIN xContacts ON " & _
                             "eaTransaction.ContactID = xContacts.ContactID INNER JOIN xCompanies ON xContacts.CompanyID = xCompanies.CompanyID " & _
                             "INNER JOIN xDepartment ON xContacts.DepartmentID = xDepartment.DepartmentID " & _
                             "WHERE (eaTransactionTypes.TransactionTypeDescription Like @TransactionType) And " & _
                             "(eaTransaction.TransactionDate BETWEEN CONVERT(DATETIME, '" & Format(gdtFrom, "yyyy-MM-dd") & " 00:00:00', 102) AND CONVERT(DATETIME, '" & Format(gdtTo, "yyyy-MM-dd") & " 23:59:59', 102)) " & _
                             "AND (xCompanies.CompanyName Like @CompanyName) And (xDepartment.DepartmentName Like @Department) " & _
                             "And (xContacts.ContactFirstName + N' ' + xContacts.ContactLastName LIKE @Name)"


                    ' gdtFrom and gdtTo contribute only their date parts here. The range runs from
                    ' midnight on the first day to 23:59:59 on the last day, so any time of day
                    ' set on either value is ignored.
                    Using conn = New SqlConnection(gConnectionString)

                        Dim oleCommand As New SqlCommand(strSql, conn)
                        conn.Open()

                        With oleCommand
                            ' The parameters are named, so the order they are added in does not
                            ' matter. Each value is the global as set by the caller, with no
                            ' wildcard added.
                            .Parameters.AddWithValue("@Name", gEmployeeString).Value = gEmployeeString
                            .Parameters.AddWithValue("@TransactionType", gReportFilter).Value = gReportFilter
                            .Parameters.AddWithValue("@CompanyName", g_strCompanyName).Value = g_strCompanyName
                            .Parameters.AddWithValue("@Department", g_strDepartment).Value = g_strDepartment
                        End With

                        dsData = New DataSet
                        Dim oleDa As New SqlDataAdapter(oleCommand)
                        oleDa.Fill(dsData, "eaTransaction")
                        conn.Close()
                    End Using

                Case "\Reports\rptTempAsset.rpt"
                    ' Lists only rows with TemporyAssetIsActive false. The received-by and for
                    ' filters match anywhere in the text, so "ann" matches "Joanne". The date
                    ' range covers whole days from gdtFrom through gdtTo.
                    strSql = "Select TemporyAssetID, TemporyAssetPO, TemporyAssetCode, TemporyAssetDescription, TemporyAssetReceivedDate, " & _
                                "TemporyAssetReceivedBy, TemporyAssetFor, TemporyAssetPickupDate, TemporyAssetPickupBy, TemporyAssetIsActive " & _
                                "FROM aTemporyAsset " & _
                             "WHERE (TemporyAssetIsActive = @TemporyAssetIsActive) And (TemporyAssetReceivedBy Like @TemporyAssetReceivedBy) And (TemporyAssetFor Like @TemporyAssetFor)" & _
                             " And (TemporyAssetReceivedDate BETWEEN CONVERT(DATETIME, '" & Format(gdtFrom, "yyyy-MM-dd") & " 00:00:00', 102) AND CONVERT(DATETIME, '" & Format(gdtTo, "yyyy-MM-dd") & " 23:59:59', 102))"

                    Using conn = New SqlConnection(gConnectionString)

                        Dim oleCommand As New SqlCommand(strSql, conn)
                        conn.Open()

                        With oleCommand
                            .Parameters.AddWithValue("@TemporyAssetIsActive", False).Value = False
                            ' The value given to AddWithValue only sets the parameter type; Value
                            ' is then overwritten with the pattern.
                            .Parameters.AddWithValue("@TemporyAssetReceivedBy", g_strReceivedBy).Value = "%" & g_strReceivedBy & "%"
                            .Parameters.AddWithValue("@TemporyAssetFor", g_strFor).Value = "%" & g_strFor & "%"
                        End With

                        dsData = New DataSet
                        Dim oleDa As New SqlDataAdapter(oleCommand)
                        ' The table is named aTemporyAsset here, unlike the eaTransaction name
                        ' used by several other branches. Only Tables(0) is bound later, so the
                        ' name does not affect binding.
                        oleDa.Fill(dsData, "aTemporyAsset")
                        conn.Close()
                    End Using


                Case "\Reports\rptAssetOutstanding.rpt"
                    Dim tbDate As CrystalDecisions.CrystalReports.Engine.TextObject

                    tbDate = crReportDocument.ReportDefinition.ReportObjects("txtDate")
                    ' Cleared because this report applies no date filter.
                    tbDate.Text = ""


                    ' Counts current check-out transactions of checked-out assets per contact
                    ' code, asset type and company. The Check Out test sits in HAVING on a grouped
                    ' column, so it filters like a WHERE. The contact code is a prefix match, and
                    ' an empty code becomes "%", which lists all contacts.
                    strSql = "SELECT xContacts.ContactCode, eaTransactionTypes.TransactionTypeDescription AS TransactionType, eaAssetType.AssetTypeName AS AssetType, " & _
                             "COUNT(*) AS Quantity, xCompanies.CompanyName " & _
                             "FROM eaTransaction INNER JOIN xContacts ON eaTransaction.ContactID = xContacts.ContactID INNER JOIN " & _
                             "eaTransactionTypes ON eaTransaction.TransactionTypeID = eaTransactionTypes.TransactionTypeID " & _
                             "INNER JOIN eaAsset ON eaTransaction.AssetID = eaAsset.AssetID INNER JOIN " & _
                             "eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID INNER JOIN xCompanies " & _
                             "ON xContacts.CompanyID = xCompanies.CompanyID WHERE(eaAsset.AssetIsCheckedOut = 1) AND (eaTransaction.TransactionIsCurrent = 1) " & _
                             "GROUP BY xContacts.ContactCode, eaTransactionTypes.TransactionTypeDescription, eaAssetType.AssetTypeName, xCompanies.CompanyName " & _
                             "HAVING (eaTransactionTypes.TransactionTypeDescription LIKE N'Check Out') AND " & _
                             "(xContacts.ContactCode LIKE @ContactCode) ORDER BY xContacts.ContactCode"

                    Using conn = New SqlConnection(gConnectionString)

                        Dim oleCommand As New SqlCommand(strSql, conn)
                        conn.Open()

                        ' Example of the prefix pattern: the code AB becomes AB%, which matches
                        ' AB1 and ABX but not XAB. The value given to AddWithValue only sets the
                        ' parameter type.
                        oleCommand.Parameters.AddWithValue("@ContactCode", gContactCode).Value = gContactCode & "%"

                        dsData = New DataSet
                        Dim oleDa As New SqlDataAdapter(oleCommand)
                        ' Filled into a table named tTransactions. Each row is one group from the
                        ' GROUP BY, carrying its COUNT as Quantity.
                        oleDa.Fill(dsData, "tTransactions")
                        conn.Close()
                    End Using

                Case "\Reports\rptAssetDailySummary.rpt"
                    Dim tbDate As CrystalDecisions.CrystalReports.Engine.TextObject

                    ' This report writes its date range into txtDate, while rptAssetOutstanding
                    ' blanks the same object name, so both layouts need a text object called
                    ' txtDate.
                    tbDate = crReportDocument.ReportDefinition.ReportObjects("txtDate")
                    tbDate.Text = "Report date :" & Format(gdtFrom, "dd/MM/yyyy") & " To " & Format(gdtTo, "dd/MM/yyyy")

                    ' Transactions are grouped by the date as text in style 103 (dd/mm/yyyy), so
                    ' counts are per calendar day. ORDER BY uses the contact code only, so days
                    ' within one contact come in no set order.
                    strSql = "SELECT CONVERT(varchar, eaTransaction.TransactionDate, 103) AS TransactionDate, xContacts.ContactCode, eaTransaction.ContactID, " & _
                             "eaAssetType.AssetTypeName AS AssetType, COUNT(eaTransaction.ContactID) AS Quantity, eaTransactionTypes.TransactionTypeDescription " & _
                             "AS TransactionType, xCompanies.CompanyName " & _
                             "FROM eaTransaction INNER JOIN xContacts ON eaTransaction.ContactID = xContacts.ContactID INNER JOIN " & _
                             "eaAsset ON eaTransaction.AssetID = eaAsset.AssetID INNER JOIN " & _
                             "eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID INNER JOIN " & _
                             "eaTransactionTypes ON eaTransaction.TransactionTypeID = eaTransactionTypes.TransactionTypeID INNER JOIN xCompanies " & _
                             "ON xContacts.CompanyID = xCompanies.CompanyID WHERE (eaTransaction.TransactionDate BETWEEN CONVERT(DATETIME, '" & Format(gdtFrom, "yyyy-MM-dd") & " 00:00:00', 102) AND CONVERT(DATETIME, '" & Format(gdtTo, "yyyy-MM-dd") & " 23:59:59', 102)) " & _
                                "AND (eaTransactionTypes.TransactionTypeDescription LIKE @TransactionTypeDescription) " & _
                             "GROUP BY xContacts.ContactCode, eaTransaction.ContactID, eaAssetType.AssetTypeName, CONVERT(varchar, eaTransaction.TransactionDate, 103)," & _
                                " eaTransactionTypes.TransactionTypeDescription, xCompanies.CompanyName " & _
                             "HAVING (xContacts.ContactCode LIKE @ContactCode) ORDER BY xContacts.ContactCode"

                    Using conn = New SqlConnection(gConnectionString)

                        Dim oleCommand As New SqlCommand(strSql, conn)
                        conn.Open()

                        Dim cmdStatus As String
                        ' Any status other than check in or check out becomes Check%. That matches
                        ' every transaction type whose description starts with Check, so both
                        ' directions are included.
                        Select Case LCase(gStatus)
                            ' LCase makes the match case-insensitive. Check Out, CHECK OUT and
                            ' check out all select the exact value Check Out for the LIKE
                            ' parameter.
                            Case "check in"
                                cmdStatus = "Check In"

                            Case "check out"
                                cmdStatus = "Check Out"
                            Case Else
                                cmdStatus = "Check%"
                        End Select
                        ' An empty contact code becomes "%" and matches all contacts. A non-empty
                        ' code gets no wildcard, so it must equal ContactCode unless it carries
                        ' its own pattern characters.
                        If String.IsNullOrEmpty(gContactCode) Then
                            oleCommand.Parameters.AddWithValue("@ContactCode", gContactCode).Value = gContactCode & "%"
                        Else
                            oleCommand.Parameters.AddWithValue("@ContactCode", gContactCode).Value = gContactCode
                        End If

                        oleCommand.Parameters.AddWithValue("@TransactionTypeDescription", cmdStatus).Value = cmdStatus

                        dsData = New DataSet
                        Dim oleDa As New SqlDataAdapter(oleCommand)
                        oleDa.Fill(dsData, "tTransactions")
                        conn.Close()
                    End Using

                Case "\Reports\rptAssetCheckedIn.rpt"

                    ' Assets sets cmb to 0 and Consumables sets it to 1 for the AssetIsConsumable
                    ' test below. Any other option builds a query over both kinds at once.
                    Select Case gstrOption
                        Case "Assets"
                            cmb = 0
                        Case "Consumables"
                            cmb = 1

                        Case Else
                            strSql = "SELECT eaTransaction.TransactionDate, eaTransactionTypes.TransactionTypeDescription, xUsers.UserName, eaAsset.AssetNo, " & _
                             "eaAssetType.AssetTypeName, eaTransaction.TransactionComments, eaAsset.AssetIsConsumable " & _
                             "FROM eaTransaction INNER JOIN eaTransactionTypes ON eaTransaction.TransactionTypeID = eaTransactionTypes.TransactionTypeID " & _
                             "INNER JOIN eaAsset ON eaTransaction.AssetID = eaAsset.AssetID INNER JOIN eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID " & _
                             "INNER JOIN xUsers ON eaTransaction.UserID = xUsers.UserID " & _
                             "WHERE (eaTransaction.TransactionDate BETWEEN CONVERT(DATETIME, '" & Format(gdtFrom, "yyyy-MM-dd") & " 00:00:00', 102) AND CONVERT(DATETIME, '" & Format(gdtTo, "yyyy-MM-dd") & " 23:59:59', 102)) " & _
                             "AND (eaTransactionTypes.TransactionTypeDescription = N'Check In')"

                    End Select

                    ' strSql is still Nothing here unless the Case Else above built the query,
                    ' since only this Case runs. Assigning strSql earlier in the method would stop
                    ' the Assets and Consumables filters from applying.
                    If String.IsNullOrEmpty(strSql) Then

                        ' cmb is concatenated into the SQL as 0 or 1. Choosing Consumables gives
                        ' (eaAsset.AssetIsConsumable = 1), and choosing Assets gives = 0.
                        strSql = "SELECT eaTransaction.TransactionDate, eaTransactionTypes.TransactionTypeDescription, xUsers.UserName, eaAsset.AssetNo, " & _
                            "eaAssetType.AssetTypeName, eaTransaction.TransactionComments, eaAsset.AssetIsConsumable " & _
                            "FROM eaTransaction INNER JOIN eaTransactionTypes ON eaTransaction.TransactionTypeID = eaTransactionTypes.TransactionTypeID " & _
                            "INNER JOIN eaAsset ON eaTransaction.AssetID = eaAsset.AssetID INNER JOIN eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID " & _
                             "INNER JOIN xUsers ON eaTransaction.UserID = xUsers.UserID " & _
                            "WHERE (eaTransaction.TransactionDate BETWEEN CONVERT(DATETIME, '" & Format(gdtFrom, "yyyy-MM-dd") & " 00:00:00', 102) AND CONVERT(DATETIME, '" & Format(gdtTo, "yyyy-MM-dd") & " 23:59:59', 102)) " & _
                                "AND (eaTransactionTypes.TransactionTypeDescription = N'Check In') AND (eaAsset.AssetIsConsumable = " & cmb & ")"

                    End If

                    ' This Case has no Try of its own, so a failing query goes to the outer Catch,
                    ' which shows the message and produces no report.
                    dsData = clsGeneralMethods.returnSQLDataset(strSql, "table1")


                Case "\Reports\rptDisposal.rpt"
                    Dim i As CrystalDecisions.CrystalReports.Engine.TextObject

                    ' Two independent Try blocks follow. An error in the first is logged and the
                    ' second still runs, so ds may be empty or partly filled when it becomes
                    ' dsData.
                    Try
                        i = crReportDocument.ReportDefinition.ReportObjects("txtFrom")
                        i.Text = Format(gdtFrom, "dd/MM/yyyy")
                        i = crReportDocument.ReportDefinition.ReportObjects("txtTo")
                        i.Text = Format(gdtTo, "dd/MM/yyyy")

                        ' ReportDisposal receives the raw gdtFrom and gdtTo values. Its first
                        ' table becomes the first table of ds, which is the one bound to the main
                        ' report.
                        dsData = clsDatabaseFunctions.ReportDisposal(gdtFrom, gdtTo)

                        ' Copy is needed because a DataTable can belong to only one DataSet at a
                        ' time, and adding the table still owned by dsData would throw.
                        ds.Tables.Add(dsData.Tables(0).Copy)
                        ' The logo copy becomes ds.Tables(1). The subreport is still bound from
                        ' dsLogo.Tables(0) by the output code, not from this copy.
                        ds.Tables.Add(dsLogo.Tables(0).Copy)



                    Catch ex As Exception
                        ' Only logged, so the user sees no message. The report can still open with
                        ' whatever ds holds when this point is reached.
                        LogError("Error " & ex.Message)
                    End Try

                    Try
                        strEmployee = gEmployeeString
                        objText = crReportDocument.ReportDefinition.ReportObjects("txtEmployeeName")
                        objText.Text = strEmployee

                        ' gLocationID 0 means no location filter; any other value adds an exact
                        ' LocationID test.
                        If gLocationID = 0 Then
                            ' gReportFilter must be All, Show Check In or Show Check Out. Any
                            ' other value leaves strCondition empty, so nothing follows the WHERE,
                            ' the query fails and the Catch only logs it.
                            Select Case gReportFilter
                                Case "All"
                                    ' SQL AND binds tighter than OR, so this reads as (type 4 rows
                                    ' matching every filter) OR (type 3 rows matching every
                                    ' filter). That is why each half repeats all the filters. The
                                    ' surname is a prefix match on gEmployeeString.
                                    strCondition = "(eaAsset.AssetIsConsumable = 1) AND (eaTransactionTypes.TransactionTypeID = 4) AND (xContacts.ContactLastName LIKE '" & _
                                               SqlText(strEmployee) & "%') AND (eaTransaction.TransactionDate BETWEEN CONVERT(DATETIME, '" & Format(gdtFrom, "yyyy-MM-dd") & " 00:00:00', 102) AND CONVERT(DATETIME, '" & Format(gdtTo, "yyyy-MM-dd") & " 23:59:59', 102)) " & _
                                               "OR (eaAsset.AssetIsConsumable = 1) AND (eaTransactionTypes.TransactionTypeID = 3) AND (xContacts.ContactLastName LIKE '" & _
                                                SqlText(strEmployee) & "%') AND (eaTransaction.TransactionDate BETWEEN CONVERT(DATETIME, '" & Format(gdtFrom, "yyyy-MM-dd") & " 00:00:00', 102) AND CONVERT(DATETIME, '" & Format(gdtTo, "yyyy-MM-dd") & " 23:59:59', 102))"
                                ' Show Check In keeps only the type 4 half of the All condition,
                                ' with the same consumable, surname-prefix and whole-day date
                                ' filters.
                                Case "Show Check In"
                                    strCondition = "(eaAsset.AssetIsConsumable = 1) AND (eaTransactionTypes.TransactionTypeID = 4) AND (xContacts.ContactLastName LIKE '" & _
                                               SqlText(strEmployee) & "%') AND (eaTransaction.TransactionDate BETWEEN CONVERT(DATETIME, '" & Format(gdtFrom, "yyyy-MM-dd") & " 00:00:00', 102) AND CONVERT(DATETIME, '" & Format(gdtTo, "yyyy-MM-dd") & " 23:59:59', 102))"
                                ' Show Check Out keeps only the type 3 half of the All condition,
                                ' with the same consumable, surname-prefix and whole-day date
                                ' filters.
                                Case "Show Check Out"
                                    strCondition = "(eaAsset.AssetIsConsumable = 1) AND (eaTransactionTypes.TransactionTypeID = 3) AND (xContacts.ContactLastName LIKE '" & _
                                               SqlText(strEmployee) & "%') AND (eaTransaction.TransactionDate BETWEEN CONVERT(DATETIME, '" & Format(gdtFrom, "yyyy-MM-dd") & " 00:00:00', 102) AND CONVERT(DATETIME, '" & Format(gdtTo, "yyyy-MM-dd") & " 23:59:59', 102))"
                            End Select
                        Else
                            ' The same three filters, with an exact eaLocation.LocationID test
                            ' added to every half. gLocationID is written into the SQL as a
                            ' number.
                            Select Case gReportFilter
                                Case "All"
                                    strCondition = "(eaAsset.AssetIsConsumable = 1) AND (eaTransactionTypes.TransactionTypeID = 4) AND (eaLocation.LocationID = " & gLocationID & ") AND (xContacts.ContactLastName LIKE '" & _
                                               SqlText(strEmployee) & "%') AND (eaTransaction.TransactionDate BETWEEN CONVERT(DATETIME, '" & Format(gdtFrom, "yyyy-MM-dd") & " 00:00:00', 102) AND CONVERT(DATETIME, '" & Format(gdtTo, "yyyy-MM-dd") & " 23:59:59', 102)) " & _
                                               "OR (eaAsset.AssetIsConsumable = 1) AND (eaTransactionTypes.TransactionTypeID = 3) AND (eaLocation.LocationID = " & gLocationID & ") AND (xContacts.ContactLastName LIKE '" & _
                                                SqlText(strEmployee) & "%') AND (eaTransaction.TransactionDate BETWEEN CONVERT(DATETIME, '" & Format(gdtFrom, "yyyy-MM-dd") & " 00:00:00', 102) AND CONVERT(DATETIME, '" & Format(gdtTo, "yyyy-MM-dd") & " 23:59:59', 102))"
                                Case "Show Check In"
                                    strCondition = "(eaAsset.AssetIsConsumable = 1) AND (eaTransactionTypes.TransactionTypeID = 4) AND (eaLocation.LocationID = " & gLocationID & ") AND (xContacts.ContactLastName LIKE '" & _
                                               SqlText(strEmployee) & "%') AND (eaTransaction.TransactionDate BETWEEN CONVERT(DATETIME, '" & Format(gdtFrom, "yyyy-MM-dd") & " 00:00:00', 102) AND CONVERT(DATETIME, '" & Format(gdtTo, "yyyy-MM-dd") & " 23:59:59', 102))"
                                Case "Show Check Out"
                                    strCondition = "(eaAsset.AssetIsConsumable = 1) AND (eaTransactionTypes.TransactionTypeID = 3) AND (eaLocation.LocationID = " & gLocationID & ") AND (xContacts.ContactLastName LIKE '" & _
                                               SqlText(strEmployee) & "%') AND (eaTransaction.TransactionDate BETWEEN CONVERT(DATETIME, '" & Format(gdtFrom, "yyyy-MM-dd") & " 00:00:00', 102) AND CONVERT(DATETIME, '" & Format(gdtTo, "yyyy-MM-dd") & " 23:59:59', 102))"
                            End Select
                        End If

                        strCondition = "WHERE " & strCondition

                        ' eaSite and eaLocation are outer-joined, so transactions with no
                        ' from-location still appear with blank site and location, unless a
                        ' LocationID filter is set, which drops them. xContacts is also
                        ' outer-joined, but the surname LIKE in the WHERE drops rows that have no
                        ' contact.
                        strSql = "SELECT eaTransaction.TransactionDate, eaTransaction.TransactionComments, eaTransaction.TransactionAssignedType, eaTransactionTypes.TransactionTypeDescription, " & _
                                   "eaLocation.LocationName, xContacts.ContactLastName, xContacts.ContactFirstName, eaSite.SiteName, " & _
                                   "eaAssetCategory.AssetCategoryDescription, eaAssetType.AssetTypeName, eaAsset.AssetNo " & _
                                   "FROM eaAssetType INNER JOIN eaTransaction INNER JOIN eaAsset ON eaTransaction.AssetID = eaAsset.AssetID INNER JOIN " & _
                                   "eaTransactionTypes ON eaTransaction.TransactionTypeID = eaTransactionTypes.TransactionTypeID ON " & _
                                   "eaAssetType.AssetTypeID = eaAsset.AssetTypeID INNER JOIN " & _
                                   "eaAssetCategory ON eaAssetType.AssetCategoryID = eaAssetCategory.AssetCategoryID LEFT OUTER JOIN eaSite INNER JOIN eaLocation ON " & _
                                   "eaSite.SiteID = eaLocation.SiteID ON eaTransaction.TransactionLocationFromID = eaLocation.LocationID LEFT OUTER JOIN " & _
                                   "xContacts ON eaTransaction.ContactID = xContacts.ContactID " & strCondition & _
                                   "ORDER BY dbo.eaTransactionTypes.TransactionTypeDescription, dbo.eaTransaction.TransactionDate"

                        dsData = clsGeneralMethods.returnSQLDataset(strSql, "table1")
                        ' Cleared so the next report does not reuse this employee.
                        gEmployeeID = 0

                    Catch emx As Exception
                        LogError("Error " & emx.Message)
                    End Try

                    ' After this assignment the bound table is ds.Tables(0), the copy of
                    ' ReportDisposal's first table. Any earlier value of dsData is replaced.
                    dsData = ds

                Case "\Reports\rptConsumableTransaction.rpt"
                    Try
                        ' The table comes back in the fixed CreateDataset shape and is renamed
                        ' here for the layout.
                        dsData = GetConsumableTransactionDataSet()

                        dsData.Tables(0).TableName = "vwConsumables"

                        ' Under this Customer value the layout was swapped at the top of the
                        ' method to rptConsumables_Civ.rpt, so columns are renamed to the names
                        ' that layout reads.
                        If LCase(clsxConfigurations.GetValue("Customer")) = "brarinor" Then
                            Dim decTotal As Decimal = 0

                            ' Renaming a DataColumn keeps its values. The loop below reads the
                            ' comment text through the new name AssetAdditionalInfo, so the rename
                            ' must come before the loop.
                            dsData.Tables(0).Columns("TransactionComments").ColumnName = "AssetAdditionalInfo"
                            dsData.Tables(0).Columns("AssetTypeName").ColumnName = "AssetTypeDescription"

                            ' One connection is opened for all the per-row
                            ' IsConsumableByAssetNumber lookups in the loop, rather than one
                            ' connection per row.
                            Using conn = New SqlConnection(gConnectionString)
                                conn.Open()
                                For Each dr As DataRow In dsData.Tables(0).Rows
                                    Dim vstr() As String
                                    ' The quantity is the text before the first "Item" in the
                                    ' comments, so "3 Item(s)" gives 3. CInt throws if that text
                                    ' is not a number, and the Catch below then logs it and drops
                                    ' the rest of this branch.
                                    vstr = Split(dr("AssetAdditionalInfo"), "Item")
                                    ' For this layout InventoryInStockQty carries the issued
                                    ' quantity, not stock on hand.
                                    dr("InventoryInStockQty") = CInt(vstr(0))

                                    Select Case LCase(dr("AssetCategoryDescription"))
                                        Case "welding consumable"
                                            ' Welding rows skip the database lookup entirely and
                                            ' keep their AssetNo. Only rows outside this category
                                            ' cost a query each.
                                            dr("AssetAdditionalInfo") = "Welding Consumable"
                                        Case Else
                                            ' Categories other than welding consumable are
                                            ' classified by a per-row database lookup on AssetNo.
                                            ' Assets then lose their AssetNo on the report.
                                            If clseaAsset.IsConsumableByAssetNumber(conn, dr("AssetNo")) Then
                                                dr("AssetAdditionalInfo") = "Consumable"
                                            Else
                                                dr("AssetAdditionalInfo") = "Asset"
                                                dr("AssetNo") = ""
                                            End If
                                    End Select

                                    ' The total is the sum of cost times quantity over all rows.
                                    ' Costs 2.50 and 10.00 with quantities 4 and 1 give 20.00,
                                    ' shown through FormatCurrency in the current culture.
                                    decTotal += dr("InventoryCost") * dr("InventoryInStockQty")
                                Next
                                conn.Close()
                            End Using
                            ' Marks the edits as unchanged; the bound rows carry the edited
                            ' values.
                            dsData.Tables(0).AcceptChanges()
                            Dim tbTotal As CrystalDecisions.CrystalReports.Engine.TextObject
                            tbTotal = crReportDocument.ReportDefinition.ReportObjects("txtTotal")
                            tbTotal.Text = FormatCurrency(decTotal)

                            Dim tbUserDefined1 As CrystalDecisions.CrystalReports.Engine.TextObject
                            tbUserDefined1 = crReportDocument.ReportDefinition.ReportObjects("txtQty")
                            ' The header caption over the quantity column is set to the fixed text
                            ' Qty for this layout.
                            tbUserDefined1.Text = "Qty"

                            Dim tbUserDefined11 As CrystalDecisions.CrystalReports.Engine.TextObject
                            tbUserDefined11 = crReportDocument.ReportDefinition.ReportObjects("txtReportHeader")
                            tbUserDefined11.Text = strEmployee
                        Else
                            ' Other customers get the name for gEmployeeID on the layout.
                            strEmployee = clsxContacts.GetName(gEmployeeID)
                            objText = crReportDocument.ReportDefinition.ReportObjects("txtEmployeeName")
                            objText.Text = strEmployee
                        End If
                    Catch ex As Exception
                        LogError("Error " & ex.Message)
                    End Try

                Case "\Reports\rptConsumableTransactionAll.rpt"
                    ' Builds its WHERE in exactly the same way as the rptDisposal branch, from
                    ' gLocationID, gReportFilter, the surname prefix and the whole-day date range.
                    ' A gReportFilter outside the three labels leaves only WHERE, the query fails,
                    ' and the Catch logs it.
                    Try
                        strEmployee = gEmployeeString
                        objText = crReportDocument.ReportDefinition.ReportObjects("txtEmployeeName")
                        objText.Text = strEmployee

                        If gLocationID = 0 Then
                            Select Case gReportFilter
                                Case "All"
                                    strCondition = "(eaAsset.AssetIsConsumable = 1) AND (eaTransactionTypes.TransactionTypeID = 4) AND (xContacts.ContactLastName LIKE '" & _
                               SqlText(strEmployee) & "%') AND (eaTransaction.TransactionDate BETWEEN CONVERT(DATETIME, '" & Format(gdtFrom, "yyyy-MM-dd") & " 00:00:00', 102) AND CONVERT(DATETIME, '" & Format(gdtTo, "yyyy-MM-dd") & " 23:59:59', 102)) " & _
                               "OR (eaAsset.AssetIsConsumable = 1) AND (eaTransactionTypes.TransactionTypeID = 3) AND (xContacts.ContactLastName LIKE '" & _
                                SqlText(strEmployee) & "%') AND (eaTransaction.TransactionDate BETWEEN CONVERT(DATETIME, '" & Format(gdtFrom, "yyyy-MM-dd") & " 00:00:00', 102) AND CONVERT(DATETIME, '" & Format(gdtTo, "yyyy-MM-dd") & " 23:59:59', 102))"
                                Case "Show Check In"
                                    strCondition = "(eaAsset.AssetIsConsumable = 1) AND (eaTransactionTypes.TransactionTypeID = 4) AND (xContacts.ContactLastName LIKE '" & _
                               SqlText(strEmployee) & "%') AND (eaTransaction.TransactionDate BETWEEN CONVERT(DATETIME, '" & Format(gdtFrom, "yyyy-MM-dd") & " 00:00:00', 102) AND CONVERT(DATETIME, '" & Format(gdtTo, "yyyy-MM-dd") & " 23:59:59', 102))"
                                Case "Show Check Out"
                                    strCondition = "(eaAsset.AssetIsConsumable = 1) AND (eaTransactionTypes.TransactionTypeID = 3) AND (xContacts.ContactLastName LIKE '" & _
                               SqlText(strEmployee) & "%') AND (eaTransaction.TransactionDate BETWEEN CONVERT(DATETIME, '" & Format(gdtFrom, "yyyy-MM-dd") & " 00:00:00', 102) AND CONVERT(DATETIME, '" & Format(gdtTo, "yyyy-MM-dd") & " 23:59:59', 102))"
                            End Select
                        Else
                            Select Case gReportFilter
                                Case "All"
                                    strCondition = "(eaAsset.AssetIsConsumable = 1) AND (eaTransactionTypes.TransactionTypeID = 4) AND (eaLocation.LocationID = " & gLocationID & ") AND (xContacts.ContactLastName LIKE '" & _
                               SqlText(strEmployee) & "%') AND (eaTransaction.TransactionDate BETWEEN CONVERT(DATETIME, '" & Format(gdtFrom, "yyyy-MM-dd") & " 00:00:00', 102) AND CONVERT(DATETIME, '" & Format(gdtTo, "yyyy-MM-dd") & " 23:59:59', 102)) " & _
                               "OR (eaAsset.AssetIsConsumable = 1) AND (eaTransactionTypes.TransactionTypeID = 3) AND (eaLocation.LocationID = " & gLocationID & ") AND (xContacts.ContactLastName LIKE '" & _
                                SqlText(strEmployee) & "%') AND (eaTransaction.TransactionDate BETWEEN CONVERT(DATETIME, '" & Format(gdtFrom, "yyyy-MM-dd") & " 00:00:00', 102) AND CONVERT(DATETIME, '" & Format(gdtTo, "yyyy-MM-dd") & " 23:59:59', 102))"
                                Case "Show Check In"
                                    strCondition = "(eaAsset.AssetIsConsumable = 1) AND (eaTransactionTypes.TransactionTypeID = 4) AND (eaLocation.LocationID = " & gLocationID & ") AND (xContacts.ContactLastName LIKE '" & _
                               SqlText(strEmployee) & "%') AND (eaTransaction.TransactionDate BETWEEN CONVERT(DATETIME, '" & Format(gdtFrom, "yyyy-MM-dd") & " 00:00:00', 102) AND CONVERT(DATETIME, '" & Format(gdtTo, "yyyy-MM-dd") & " 23:59:59', 102))"
                                Case "Show Check Out"
                                    strCondition = "(eaAsset.AssetIsConsumable = 1) AND (eaTransactionTypes.TransactionTypeID = 3) AND (eaLocation.LocationID = " & gLocationID & ") AND (xContacts.ContactLastName LIKE '" & _
                               SqlText(strEmployee) & "%') AND (eaTransaction.TransactionDate BETWEEN CONVERT(DATETIME, '" & Format(gdtFrom, "yyyy-MM-dd") & " 00:00:00', 102) AND CONVERT(DATETIME, '" & Format(gdtTo, "yyyy-MM-dd") & " 23:59:59', 102))"
                            End Select
                        End If
                        strCondition = "WHERE " & strCondition

                        strSql = "SELECT eaTransaction.TransactionDate, eaTransaction.TransactionComments, eaTransaction.TransactionAssignedType, eaTransactionTypes.TransactionTypeDescription, " & _
                                   "eaLocation.LocationName, xContacts.ContactLastName, xContacts.ContactFirstName, eaSite.SiteName, " & _
                                   "eaAssetCategory.AssetCategoryDescription, eaAssetType.AssetTypeName, eaAsset.AssetNo " & _
                                   "FROM eaAssetType INNER JOIN eaTransaction INNER JOIN eaAsset ON eaTransaction.AssetID = eaAsset.AssetID INNER JOIN " & _
                                   "eaTransactionTypes ON eaTransaction.TransactionTypeID = eaTransactionTypes.TransactionTypeID ON " & _
                                   "eaAssetType.AssetTypeID = eaAsset.AssetTypeID INNER JOIN " & _
                                   "eaAssetCategory ON eaAssetType.AssetCategoryID = eaAssetCategory.AssetCategoryID LEFT OUTER JOIN eaSite INNER JOIN eaLocation ON " & _
                                   "eaSite.SiteID = eaLocation.SiteID ON eaTransaction.TransactionLocationFromID = eaLocation.LocationID LEFT OUTER JOIN " & _
                                   "xContacts ON eaTransaction.ContactID = xContacts.ContactID " & strCondition & _
                                   "ORDER BY dbo.eaTransactionTypes.TransactionTypeDescription, dbo.eaTransaction.TransactionDate"


                        dsData = clsGeneralMethods.returnSQLDataset(strSql, "table1")

                        For Each dr As DataRow In dsData.Tables(0).Rows
                            ' Check In rows show no contact name. The test is an exact match on
                            ' the description text.
                            If dr("TransactionTypeDescription") = "Check In" Then
                                dr("ContactLastName") = ""
                                dr("ContactFirstName") = ""
                            End If
                        Next

                        ' Reset only after the query and the loop succeed. If anything earlier in
                        ' this Try throws, gEmployeeID keeps its value for the next report that
                        ' reads it.
                        gEmployeeID = 0
                    Catch ex As Exception
                        LogError("Error " & ex.Message)
                    End Try


                Case "\Reports\rptConsumableTransactionAll_CC.rpt"
                    Try
                        strEmployee = gEmployeeString
                        objText = crReportDocument.ReportDefinition.ReportObjects("txtEmployeeName")
                        objText.Text = strEmployee
                        ' Unlike rptConsumableTransactionAll, this layout also receives the date
                        ' range as day-first text in txtDateRange.
                        objText = crReportDocument.ReportDefinition.ReportObjects("txtDateRange")
                        objText.Text = "From : " & Format(gdtFrom, "dd/MM/yyyy") & " To : " & Format(gdtTo, "dd/MM/yyyy")

                        If gLocationID = 0 Then
                            Select Case gReportFilter
                                Case "All"
                                    strCondition = "(eaAsset.AssetIsConsumable = 1) AND (eaTransactionTypes.TransactionTypeID = 4) AND (xContacts.ContactLastName LIKE '" & _
                               SqlText(strEmployee) & "%') AND (eaTransaction.TransactionDate BETWEEN CONVERT(DATETIME, '" & Format(gdtFrom, "yyyy-MM-dd") & " 00:00:00', 102) AND CONVERT(DATETIME, '" & Format(gdtTo, "yyyy-MM-dd") & " 23:59:59', 102)) " & _
                               "OR (eaAsset.AssetIsConsumable = 1) AND (eaTransactionTypes.TransactionTypeID = 3) AND (xContacts.ContactLastName LIKE '" & _
                                SqlText(strEmployee) & "%') AND (eaTransaction.TransactionDate BETWEEN CONVERT(DATETIME, '" & Format(gdtFrom, "yyyy-MM-dd") & " 00:00:00', 102) AND CONVERT(DATETIME, '" & Format(gdtTo, "yyyy-MM-dd") & " 23:59:59', 102))"
                                Case "Show Check In"
                                    strCondition = "(eaAsset.AssetIsConsumable = 1) AND (eaTransactionTypes.TransactionTypeID = 4) AND (xContacts.ContactLastName LIKE '" & _
                               SqlText(strEmployee) & "%') AND (eaTransaction.TransactionDate BETWEEN CONVERT(DATETIME, '" & Format(gdtFrom, "yyyy-MM-dd") & " 00:00:00', 102) AND CONVERT(DATETIME, '" & Format(gdtTo, "yyyy-MM-dd") & " 23:59:59', 102))"
                                Case "Show Check Out"
                                    strCondition = "(eaAsset.AssetIsConsumable = 1) AND (eaTransactionTypes.TransactionTypeID = 3) AND (xContacts.ContactLastName LIKE '" & _
                               SqlText(strEmployee) & "%') AND (eaTransaction.TransactionDate BETWEEN CONVERT(DATETIME, '" & Format(gdtFrom, "yyyy-MM-dd") & " 00:00:00', 102) AND CONVERT(DATETIME, '" & Format(gdtTo, "yyyy-MM-dd") & " 23:59:59', 102))"
                            End Select
                        Else
                            Select Case gReportFilter
                                Case "All"
                                    strCondition = "(eaAsset.AssetIsConsumable = 1) AND (eaTransactionTypes.TransactionTypeID = 4) AND (eaLocation.LocationID = " & gLocationID & ") AND (xContacts.ContactLastName LIKE '" & _
                               SqlText(strEmployee) & "%') AND (eaTransaction.TransactionDate BETWEEN CONVERT(DATETIME, '" & Format(gdtFrom, "yyyy-MM-dd") & " 00:00:00', 102) AND CONVERT(DATETIME, '" & Format(gdtTo, "yyyy-MM-dd") & " 23:59:59', 102)) " & _
                               "OR (eaAsset.AssetIsConsumable = 1) AND (eaTransactionTypes.TransactionTypeID = 3) AND (eaLocation.LocationID = " & gLocationID & ") AND (xContacts.ContactLastName LIKE '" & _
                                SqlText(strEmployee) & "%') AND (eaTransaction.TransactionDate BETWEEN CONVERT(DATETIME, '" & Format(gdtFrom, "yyyy-MM-dd") & " 00:00:00', 102) AND CONVERT(DATETIME, '" & Format(gdtTo, "yyyy-MM-dd") & " 23:59:59', 102))"
                                Case "Show Check In"
                                    strCondition = "(eaAsset.AssetIsConsumable = 1) AND (eaTransactionTypes.TransactionTypeID = 4) AND (eaLocation.LocationID = " & gLocationID & ") AND (xContacts.ContactLastName LIKE '" & _
                               SqlText(strEmployee) & "%') AND (eaTransaction.TransactionDate BETWEEN CONVERT(DATETIME, '" & Format(gdtFrom, "yyyy-MM-dd") & " 00:00:00', 102) AND CONVERT(DATETIME, '" & Format(gdtTo, "yyyy-MM-dd") & " 23:59:59', 102))"
                                Case "Show Check Out"
                                    strCondition = "(eaAsset.AssetIsConsumable = 1) AND (eaTransactionTypes.TransactionTypeID = 3) AND (eaLocation.LocationID = " & gLocationID & ") AND (xContacts.ContactLastName LIKE '" & _
                               SqlText(strEmployee) & "%') AND (eaTransaction.TransactionDate BETWEEN CONVERT(DATETIME, '" & Format(gdtFrom, "yyyy-MM-dd") & " 00:00:00', 102) AND CONVERT(DATETIME, '" & Format(gdtTo, "yyyy-MM-dd") & " 23:59:59', 102))"
                            End Select
                        End If

                        strCondition = "WHERE " & strCondition

                        ' eaAsset.DepartmentID is selected as Qty only to give the table a Qty
                        ' column. Check Out rows then overwrite it with the quantity from the
                        ' comments; Check In rows keep the department ID.
                        strSql = "SELECT eaTransaction.TransactionDate, eaTransaction.TransactionComments, eaTransaction.TransactionAssignedType, eaTransactionTypes.TransactionTypeDescription, " & _
                                   "eaLocation.LocationName, xContacts.ContactLastName, xContacts.ContactFirstName, eaSite.SiteName, " & _
                                   "eaAssetCategory.AssetCategoryDescription, eaAssetType.AssetTypeName, eaAsset.AssetNo, eaAsset.DepartmentID AS Qty " & _
                                   "FROM eaAssetType INNER JOIN eaTransaction INNER JOIN eaAsset ON eaTransaction.AssetID = eaAsset.AssetID INNER JOIN " & _
                                   "eaTransactionTypes ON eaTransaction.TransactionTypeID = eaTransactionTypes.TransactionTypeID ON " & _
                                   "eaAssetType.AssetTypeID = eaAsset.AssetTypeID INNER JOIN " & _
                                   "eaAssetCategory ON eaAssetType.AssetCategoryID = eaAssetCategory.AssetCategoryID LEFT OUTER JOIN eaSite INNER JOIN eaLocation ON " & _
                                   "eaSite.SiteID = eaLocation.SiteID ON eaTransaction.TransactionLocationFromID = eaLocation.LocationID LEFT OUTER JOIN " & _
                                   "xContacts ON eaTransaction.ContactID = xContacts.ContactID " & strCondition & _
                                   "ORDER BY dbo.eaTransactionTypes.TransactionTypeDescription, dbo.eaTransaction.TransactionDate"


                        dsData = clsGeneralMethods.returnSQLDataset(strSql, "table1")

                        For Each dr As DataRow In dsData.Tables(0).Rows
                            ' Same exact-text test as in rptConsumableTransactionAll. Check In
                            ' rows lose their contact name before the Qty handling below.
                            If dr("TransactionTypeDescription") = "Check In" Then
                                dr("ContactLastName") = ""
                                dr("ContactFirstName") = ""
                            End If
                            If dr("TransactionTypeDescription") = "Check Out" Then
                                Dim varData() As String
                                ' Takes the text before the first "Item(s)", so "5 Item(s)" gives
                                ' "5 ". Comments without that text are used whole.
                                varData = Split(dr("TransactionComments"), "Item(s)")
                                ' The text is stored into Qty, whose type comes from
                                ' eaAsset.DepartmentID, so it must convert to that type. If it
                                ' does not, the exception ends the loop and the Catch logs it,
                                ' leaving later rows unchanged.
                                dr("Qty") = varData(0)
                            End If
                        Next

                        ' As in the other consumable branches, this reset is skipped if any
                        ' earlier step in the Try throws.
                        gEmployeeID = 0
                    Catch ex As Exception
                        LogError("Error " & ex.Message)
                    End Try

                Case "\Reports\rptConsumables.rpt"
                    ' Filter values are echoed on the layout before the query runs.
                    CType(crReportDocument.ReportDefinition.ReportObjects("txtSite"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = gSiteName
                    CType(crReportDocument.ReportDefinition.ReportObjects("txtLocation"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = gLocationName
                    ' txtLocation1 shows g_strLocationName, a separate global from the
                    ' gLocationName used for txtLocation and for the query's prefix filter.
                    CType(crReportDocument.ReportDefinition.ReportObjects("txtLocation1"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = g_strLocationName

                    If LCase(clsxConfigurations.GetValue("Customer")) = "brarinor" Then
                        ' For this Customer value, InventoryCost is the asset's depreciation
                        ' purchase cost. The inner join to eaDepreciation drops inventory rows
                        ' that have no depreciation record. Only undisposed items with stock above
                        ' zero are listed.
                        strSql = "SELECT eaAsset.AssetID, eaAsset.AssetAdditionalInfo, eaAsset.AssetTypeID, eaAsset.AssetNo, eaAsset.AssetIsDisposed, eaAsset.AssetIsConsumable, " & _
                                 "iInventory.InventoryMinStockQty, iInventory.InventoryMaxStockQty, iInventory.InventoryReorderStockQty, iInventory.InventoryPackedQty, " & _
                                 "iInventory.InventoryInStockQty, iInventory.InventoryUnit, eaSite.SiteName, eaLocation.LocationName, eaAssetCategory.AssetCategoryDescription, " & _
                                 "eaAssetType.AssetTypeDescription, eaAssetType.AssetTypeModel, eaDepreciation.DepreciationPurchaseCost AS InventoryCost " & _
                                 "FROM eaSite INNER JOIN eaLocation ON eaSite.SiteID = eaLocation.SiteID INNER JOIN eaAsset INNER JOIN iInventory ON " & _
                                 "eaAsset.AssetID = iInventory.AssetID ON eaLocation.LocationID = iInventory.LocationID INNER JOIN eaAssetType ON " & _
                                 "eaAsset.AssetTypeID = eaAssetType.AssetTypeID INNER JOIN eaAssetCategory ON eaAssetType.AssetCategoryID = eaAssetCategory.AssetCategoryID " & _
                                 "INNER JOIN eaDepreciation ON eaAsset.AssetID = eaDepreciation.AssetID " & _
                                 "WHERE (eaSite.SiteName LIKE @SiteName) AND (eaLocation.LocationName LIKE @LocationName) AND (eaAsset.AssetIsDisposed = @AssetIsDisposed) " & _
                                 "AND (iInventory.InventoryInStockQty > 0) "

                        ' For this Customer, g_strType holds one of these labels; All or any
                        ' unlisted label adds no type filter. In the other path g_strType is a
                        ' type-description prefix instead.
                        Select Case g_strType
                            Case "All"
                            Case "Assets Only"
                                strSql &= " AND (eaAsset.AssetIsConsumable = 0)"
                            Case "Consumables Only"
                                ' Consumables Only also filters on the g_strCategory prefix. The
                                ' welding option compares against a fixed category name with no
                                ' wildcard.
                                strSql = strSql & " AND (eaAsset.AssetIsConsumable = 1)  AND (eaAssetCategory.AssetCategoryDescription LIKE '" & SqlText(g_strCategory) & "%' )"
                            Case "Consumables Welding Only"
                                strSql &= " AND (eaAsset.AssetIsConsumable = 1)  AND (eaAssetCategory.AssetCategoryDescription LIKE 'Welding consumable' )"
                        End Select

                        Using conn = New SqlConnection(gConnectionString)

                            Dim oleCommand As New SqlCommand(strSql, conn)
                            conn.Open()

                            With oleCommand
                                ' Site and location are prefix patterns: a site of Main becomes
                                ' Main% and matches Main Store, but not a site named Old Main.
                                .Parameters.AddWithValue("@SiteName", gSiteName).Value = gSiteName & "%"
                                .Parameters.AddWithValue("@LocationName", gLocationName).Value = gLocationName & "%"
                                .Parameters.AddWithValue("@AssetIsDisposed", False).Value = False
                            End With

                            Dim oleDa As New SqlDataAdapter(oleCommand)
                            dsData = New DataSet
                            oleDa.Fill(dsData, "table1")
                            conn.Close()
                        End Using

                        Dim decTotal As Decimal = 0

                        ' AssetAdditionalInfo is overwritten in the filled table only, to carry
                        ' each row's kind. Assets have AssetNo blanked on the report.
                        For Each dr As DataRow In dsData.Tables(0).Rows
                            ' LCase makes the welding test case-insensitive, so a category stored
                            ' as Welding Consumable or WELDING CONSUMABLE is labelled the same
                            ' way.
                            Select Case LCase(dr("AssetCategoryDescription"))
                                Case "welding consumable"
                                    dr("AssetAdditionalInfo") = "Welding Consumable"
                                Case Else
                                    ' AssetIsConsumable comes straight from the query here, so
                                    ' unlike the rptConsumableTransaction branch no per-row
                                    ' database lookup is needed to classify a row.
                                    If dr("AssetIsConsumable") Then
                                        dr("AssetAdditionalInfo") = "Consumable"
                                    Else
                                        dr("AssetAdditionalInfo") = "Asset"
                                        dr("AssetNo") = ""
                                    End If
                            End Select

                            ' Same total rule as above: 2.50 × 4 + 10.00 × 1 = 20.00.
                            decTotal += dr("InventoryCost") * dr("InventoryInStockQty")
                        Next

                        dsData.Tables(0).AcceptChanges()
                        Dim tbTotal As CrystalDecisions.CrystalReports.Engine.TextObject
                        tbTotal = crReportDocument.ReportDefinition.ReportObjects("txtTotal")
                        tbTotal.Text = FormatCurrency(decTotal)
                    Else
                        ' Every text filter is a prefix match, so an empty global becomes "%" and
                        ' matches any non-null value. Only undisposed items with stock above zero
                        ' are listed.
                        strSql = "SELECT eaAsset.AssetID, eaAsset.AssetAdditionalInfo, eaAsset.AssetTypeID, eaAsset.AssetNo, eaAsset.AssetIsDisposed, eaAsset.AssetIsConsumable, " & _
                                 "iInventory.InventoryMinStockQty, iInventory.InventoryMaxStockQty, iInventory.InventoryReorderStockQty, iInventory.InventoryPackedQty, " & _
                                 "iInventory.InventoryInStockQty, iInventory.InventoryUnit, iInventory.InventoryCost, eaSite.SiteName, eaLocation.LocationName, " & _
                                 "eaAssetCategory.AssetCategoryDescription, eaAssetType.AssetTypeDescription, eaAssetType.AssetTypeModel " & _
                                 "FROM eaSite INNER JOIN eaLocation ON eaSite.SiteID = eaLocation.SiteID INNER JOIN eaAsset INNER JOIN iInventory ON " & _
                                 "eaAsset.AssetID = iInventory.AssetID ON eaLocation.LocationID = iInventory.LocationID INNER JOIN eaAssetType ON " & _
                                 "eaAsset.AssetTypeID = eaAssetType.AssetTypeID INNER JOIN eaAssetCategory ON eaAssetType.AssetCategoryID = eaAssetCategory.AssetCategoryID " & _
                                 "WHERE (eaSite.SiteName LIKE @SiteName) AND (eaLocation.LocationName LIKE @LocationName) AND " & _
                                 "(eaAssetCategory.AssetCategoryDescription LIKE @AssetCategoryDescription) AND (eaAssetType.AssetTypeDescription LIKE @AssetTypeDescription) AND " & _
                                 " (eaAsset.AssetIsDisposed = @AssetIsDisposed) AND (iInventory.InventoryInStockQty > 0)"

                        Using conn = New SqlConnection(gConnectionString)

                            Dim oleCommand As New SqlCommand(strSql, conn)
                            conn.Open()

                            With oleCommand
                                .Parameters.AddWithValue("@SiteName", gSiteName).Value = gSiteName & "%"
                                .Parameters.AddWithValue("@LocationName", gLocationName).Value = gLocationName & "%"
                                ' Example: a g_strType of Drill becomes Drill%, which matches type
                                ' descriptions such as Drill Press. An empty category or type
                                ' becomes a bare % and places no limit.
                                .Parameters.AddWithValue("@AssetCategoryDescription", g_strCategory).Value = g_strCategory & "%"
                                .Parameters.AddWithValue("@AssetTypeDescription", g_strType).Value = g_strType & "%"
                                .Parameters.AddWithValue("@AssetIsDisposed", False).Value = False
                            End With

                            Dim oleDa As New SqlDataAdapter(oleCommand)
                            dsData = New DataSet
                            oleDa.Fill(dsData, "table1")
                            conn.Close()
                        End Using
                    End If

                Case "\Reports\rptBooking.rpt"
                    Try
                        Dim strDisplay As String = ""
                        Dim strAssetNo As String = ""

                        ' intStatus -1 means no completion filter; 1 and 0 are compared with
                        ' BookingIsComplete. Unknown labels fall back to All.
                        Select Case gBookingReportFilter
                            Case "All"
                                strDisplay = "All"
                                intStatus = -1
                            Case "Show Completed"
                                strDisplay = "Show Completed"
                                intStatus = 1
                            Case "Show In - complete"
                                strDisplay = "Show In - complete"
                                intStatus = 0
                            Case Else
                                strDisplay = "All"
                                intStatus = -1
                        End Select

                        Dim txtFilter As CrystalDecisions.CrystalReports.Engine.TextObject
                        txtFilter = crReportDocument.ReportDefinition.ReportObjects("txtFilterType")
                        txtFilter.Text = strDisplay

                        ' The asset number for gAssetID is both shown on the layout and used below
                        ' as the prefix in the WHERE, so the caption and the filter always agree.
                        strAssetNo = clsDatabaseFunctions.AssetGetAssetNo(gAssetID)

                        Dim txtAsset As CrystalDecisions.CrystalReports.Engine.TextObject
                        txtAsset = crReportDocument.ReportDefinition.ReportObjects("txtAsset")
                        txtAsset.Text = strAssetNo

                        Dim txtContact As CrystalDecisions.CrystalReports.Engine.TextObject
                        txtContact = crReportDocument.ReportDefinition.ReportObjects("txtContact")
                        ' txtContact shows the name for gContactID. The WHERE below treats a
                        ' gContactID of 0 as no contact filter.
                        txtContact.Text = clsxContacts.GetName(gContactID)

                        Dim txtStartDate As CrystalDecisions.CrystalReports.Engine.TextObject
                        txtStartDate = crReportDocument.ReportDefinition.ReportObjects("txtStartDate")
                        ' gBookingFrom and gBookingTo are shown as given and are also formatted as
                        ' yyyy-MM-dd for the query.
                        txtStartDate.Text = gBookingFrom

                        Dim txtEndDate As CrystalDecisions.CrystalReports.Engine.TextObject
                        txtEndDate = crReportDocument.ReportDefinition.ReportObjects("txtEndDate")
                        txtEndDate.Text = gBookingTo

                        ' Called on every run of this report, after the captions are set and
                        ' before the booking query is built and executed.
                        clsDatabaseFunctions.BookingUpdateIDInAssetColumn()


                        ' eaAsset is the consumable reached through iInventory, and eaAsset_1 is
                        ' the asset linked directly. Each condition is therefore OR'd over both
                        ' asset numbers, and a booking line matches if either side matches the
                        ' prefix. An empty asset number becomes a bare % and matches any line
                        ' whose joined number is not null.
                        If intStatus < 0 Then
                            ' gContactID 0 means all contacts.
                            If gContactID = 0 Then
                                ' Example: a strAssetNo of A1 gives eaAsset.AssetNo LIKE N'A1%' OR
                                ' eaAsset_1.AssetNo LIKE N'A1%'. Each half repeats the whole-day
                                ' booking date range built from gBookingFrom and gBookingTo.
                                strWhere = "WHERE (eaAsset.AssetNo LIKE N'" & SqlText(strAssetNo) & "%') AND (iBookingSchedule.BookingDateTime BETWEEN CONVERT(DATETIME, '" & Format(gBookingFrom, "yyyy-MM-dd") & " 00:00:00', 102) AND CONVERT(DATETIME, '" & Format(gBookingTo, "yyyy-MM-dd") & " 23:59:59', 102)) " & _
                                                "OR (eaAsset_1.AssetNo LIKE N'" & SqlText(strAssetNo) & "%') AND (iBookingSchedule.BookingDateTime BETWEEN CONVERT(DATETIME, '" & Format(gBookingFrom, "yyyy-MM-dd") & " 00:00:00', 102) AND CONVERT(DATETIME, '" & Format(gBookingTo, "yyyy-MM-dd") & " 23:59:59', 102))"
                            Else
                                ' gContactID is written into the SQL as a number and is repeated
                                ' in both halves. Because AND binds tighter than OR, a contact
                                ' test in only one half would let the other half return every
                                ' contact.
                                strWhere = "WHERE (xContacts.ContactID = " & gContactID & ") AND (eaAsset.AssetNo LIKE N'" & SqlText(strAssetNo) & "%') AND (iBookingSchedule.BookingDateTime BETWEEN CONVERT(DATETIME, '" & Format(gBookingFrom, "yyyy-MM-dd") & " 00:00:00', 102) AND CONVERT(DATETIME, '" & Format(gBookingTo, "yyyy-MM-dd") & " 23:59:59', 102)) " & _
                                                "OR (xContacts.ContactID = " & gContactID & ") AND (eaAsset_1.AssetNo LIKE N'" & SqlText(strAssetNo) & "%') AND (iBookingSchedule.BookingDateTime BETWEEN CONVERT(DATETIME, '" & Format(gBookingFrom, "yyyy-MM-dd") & " 00:00:00', 102) AND CONVERT(DATETIME, '" & Format(gBookingTo, "yyyy-MM-dd") & " 23:59:59', 102))"
                            End If
                        Else
                            ' intStatus is 0 or 1 here. It is written into the SQL as
                            ' BookingIsComplete = 0 or = 1 in both halves of the OR.
                            If gContactID = 0 Then
                                strWhere = "WHERE (eaAsset.AssetNo LIKE N'" & SqlText(strAssetNo) & "%') AND (iBookingSchedule.BookingIsComplete = " & intStatus & ") AND (iBookingSchedule.BookingDateTime BETWEEN CONVERT(DATETIME, '" & Format(gBookingFrom, "yyyy-MM-dd") & " 00:00:00', 102) AND CONVERT(DATETIME, '" & Format(gBookingTo, "yyyy-MM-dd") & " 23:59:59', 102)) " & _
                                            "OR (eaAsset_1.AssetNo LIKE N'" & SqlText(strAssetNo) & "%') AND (iBookingSchedule.BookingIsComplete = " & intStatus & ") AND " & _
                                            " (iBookingSchedule.BookingDateTime BETWEEN CONVERT(DATETIME, '" & Format(gBookingFrom, "yyyy-MM-dd") & " 00:00:00', 102) AND CONVERT(DATETIME, '" & Format(gBookingTo, "yyyy-MM-dd") & " 23:59:59', 102))"
                            Else
                                strWhere = "WHERE (xContacts.ContactID = " & gContactID & ") AND (eaAsset.AssetNo LIKE N'" & SqlText(strAssetNo) & "%') AND (iBookingSchedule.BookingIsComplete = " & intStatus & ") AND (iBookingSchedule.BookingDateTime BETWEEN CONVERT(DATETIME, '" & Format(gBookingFrom, "yyyy-MM-dd") & " 00:00:00', 102) AND CONVERT(DATETIME, '" & Format(gBookingTo, "yyyy-MM-dd") & " 23:59:59', 102)) " & _
                                            "OR (xContacts.ContactID = " & gContactID & ") AND (eaAsset_1.AssetNo LIKE N'" & SqlText(strAssetNo) & "%') AND (iBookingSchedule.BookingIsComplete = " & intStatus & ") AND " & _
                                            " (iBookingSchedule.BookingDateTime BETWEEN CONVERT(DATETIME, '" & Format(gBookingFrom, "yyyy-MM-dd") & " 00:00:00', 102) AND CONVERT(DATETIME, '" & Format(gBookingTo, "yyyy-MM-dd") & " 23:59:59', 102))"
                            End If
                        End If


                        ' The RIGHT and LEFT OUTER JOINs keep booking lines that have only a
                        ' consumable or only an asset. The missing side's columns come back null.
                        strSql = "SELECT xContacts.ContactFirstName, xContacts.ContactLastName, iBookingSchedule.BookingDateTime, iBookingSchedule.BookingReturnDate, " & _
                                  "iBookingSchedule.BookingIsComplete, ilnkBookingAsset.lnkBookingAssetQty, ilnkBookingAsset.lnkBookingAssetIsConsumable, " & _
                                  "ilnkBookingAsset.lnkBookingReturnQty, ilnkBookingAsset.lnkBookingCheckedOutQty, eaAsset.AssetNo AS ConsumableNo, eaAsset_1.AssetNo, iInventory.InventoryInStockQty, " & _
                                  "eaAssetType_1.AssetTypeDescription AS ConsumableType, eaAssetCategory.AssetCategoryDescription AS ConsumableCat, " & _
                                  "eaAssetType.AssetTypeDescription AS AssetType, eaAssetCategory_1.AssetCategoryDescription AS AssetCat, xContacts.ContactID " & _
                                  "FROM eaAssetType INNER JOIN eaAsset AS eaAsset_1 ON eaAssetType.AssetTypeID = eaAsset_1.AssetTypeID INNER JOIN eaAssetCategory AS eaAssetCategory_1 " & _
                                   "ON eaAssetType.AssetCategoryID = eaAssetCategory_1.AssetCategoryID RIGHT OUTER JOIN iBookingSchedule INNER JOIN ilnkBookingAsset ON iBookingSchedule.BookingID = ilnkBookingAsset.BookingID " & _
                                   "INNER JOIN xContacts ON iBookingSchedule.ContactID = xContacts.ContactID ON eaAsset_1.AssetID = ilnkBookingAsset.AssetID " & _
                                 "LEFT OUTER JOIN eaAssetType AS eaAssetType_1 INNER JOIN eaAsset INNER JOIN iInventory ON eaAsset.AssetID = iInventory.AssetID " & _
                                   "ON eaAssetType_1.AssetTypeID = eaAsset.AssetTypeID INNER JOIN eaAssetCategory ON eaAssetType_1.AssetCategoryID = eaAssetCategory.AssetCategoryID " & _
                                   "ON ilnkBookingAsset.InventoryID = iInventory.InventoryID " & strWhere

                        dsData = clsGeneralMethods.returnSQLDataset(strSql, "table1")
                        ' Cleared so the next report does not reuse this asset.
                        gAssetID = 0
                    Catch ex As Exception
                        LogError("Error " & ex.Message)
                    End Try

                Case "\Reports\rptAssetCheckedOut_OfficeRelocation.rpt"
                    Try
                        Dim strLocationName As String
                        Dim strSiteName As String
                        Dim strFirstName As String
                        Dim strLastName As String
                        Dim strBackDate As String
                        Dim strSerialNo As String
                        Dim strDepartment As String
                        Dim strCategory As String
                        Dim strAssetNo As String
                        Dim strAssetType As String

                        ' The filter globals are copied into locals, and this branch does not
                        ' reset them, so they remain set for the next report.
                        strLocationName = gLocationName
                        strSiteName = gSiteName
                        strFirstName = gFirstName
                        strLastName = gLastName

                        ' Checked Out pushes the due-back cut-off 100 years ahead, which keeps
                        ' every due date. Any other status cuts off at the end of yesterday,
                        ' listing only items due before today. strBackDate holds the date as
                        ' local-culture text and CDate reads it back, so both steps must run under
                        ' the same culture.
                        If gStatus = "Checked Out" Then
                            strBackDate = Now.AddYears(100)
                        Else
                            strBackDate = Now.AddDays(-1)
                        End If


                        Dim intTransactionType As Long
                        ' The ID is looked up by its description text, so the query follows
                        ' whatever ID the database assigns to Check Out.
                        intTransactionType = clsDatabaseFunctions.TransactionTypeID("Check Out")

                        ' CompanyName is aliased DepartmentName and the real department becomes
                        ' DepartmentName1, so the layout's department field shows the company. The
                        ' text filters are prefix matches.
                        strSql = "SELECT eaAsset.AssetID, eaAsset.AssetNo, eaAssetType.AssetTypeDescription, eaSite.SiteDescription, eaLocation.LocationDescription, xDepartment.DepartmentName AS DepartmentName1, " & _
                                 "eaAssetCategory.AssetCategoryDescription, eaAsset.AssetSerialNo, xContacts.ContactFirstName, xContacts.ContactLastName, " & _
                                 "eaAsset.AssetDueBackDate, xCompanies.CompanyName AS DepartmentName " & _
                                 "FROM eaAsset INNER JOIN eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID INNER JOIN " & _
                                 "eaLocation ON eaAsset.LocationID = eaLocation.LocationID INNER JOIN eaSite ON eaLocation.SiteID = eaSite.SiteID INNER JOIN " & _
                                 "eaCondition ON eaAsset.ConditionID = eaCondition.ConditionID INNER JOIN xDepartment ON eaAsset.DepartmentID = xDepartment.DepartmentID " & _
                                 "INNER JOIN eaAssetCategory ON eaAssetType.AssetCategoryID = eaAssetCategory.AssetCategoryID INNER JOIN " & _
                                 "eaTransaction ON eaAsset.AssetID = eaTransaction.AssetID INNER JOIN xContacts ON eaTransaction.ContactID = xContacts.ContactID " & _
                                 "INNER JOIN xCompanies ON xContacts.CompanyID = xCompanies.CompanyID " & _
                                 "WHERE (eaAsset.AssetIsCheckedOut = 1) AND (eaTransaction.TransactionIsCurrent = 1) AND (eaAsset.AssetIsDisposed = 0) AND (eaLocation.LocationDescription LIKE '" & SqlText(strLocationName) & "%') " & _
                                 "AND (eaSite.SiteDescription LIKE '" & SqlText(strSiteName) & "%') AND (ISNULL(eaAsset.AssetSerialNo, '') LIKE '" & SqlText(strSerialNo) & "%') " & _
                                 "AND (ISNULL(xDepartment.DepartmentName, '') LIKE '" & SqlText(strDepartment) & "%') AND (ISNULL(eaAssetCategory.AssetCategoryDescription, '') LIKE '" & SqlText(strCategory) & "%') AND (ISNULL(eaAsset.AssetNo, '') LIKE '" & SqlText(strAssetNo) & "%') " & _
                                 "AND (ISNULL(eaAssetType.AssetTypeDescription, '') LIKE '" & SqlText(strAssetType) & "%') AND (xContacts.ContactFirstName LIKE N'" & SqlText(strFirstName) & "%') AND (xContacts.ContactLastName LIKE N'" & SqlText(strLastName) & "%') AND (xContacts.ContactCode LIKE N'" & SqlText(gContactCode) & "%') " & _
                                 " AND (eaAsset.AssetDueBackDate BETWEEN CONVERT(DATETIME, '2000-01-01 00:00:00', 102) AND CONVERT(DATETIME,'" & Format(CDate(strBackDate), "yyyy-MM-dd") & " 23:59:59', 102)) AND (eaTransaction.TransactionTypeID = " & intTransactionType & ")" & _
                                 " ORDER BY eaAsset.AssetDueBackDate"


                        dsData = clsGeneralMethods.returnSQLDataset(strSql, "table1")
                    Catch ex As Exception
                        LogError("Error " & ex.Message)
                    End Try

                Case "\Reports\rptAssetCheckedOut.rpt"
                    Try
                        Dim strLocationName As String
                        Dim strSiteName As String
                        Dim strFirstName As String
                        Dim strLastName As String
                        Dim strBackDate As String

                        strLocationName = gLocationName
                        strSiteName = gSiteName
                        strFirstName = gFirstName
                        strLastName = gLastName

                        If gStatus = "Checked Out" Then
                            strBackDate = Now.AddYears(100)
                        Else
                            strBackDate = Now.AddDays(-1)
                        End If

                        ' Layouts without txtDataFilter still run; the error is ignored.
                        Try
                            Dim txtDate As CrystalDecisions.CrystalReports.Engine.TextObject

                            txtDate = crReportDocument.ReportDefinition.ReportObjects("txtDataFilter")
                            txtDate.Text = "Checked Out From : " & Format(gdtFrom, "dd/MM/yyyy") & " to " & Format(gdtTo, "dd/MM/yyyy")

                        Catch ex As Exception

                        End Try

                        ' txtCompanyName, set to the company name earlier, is reused here for the
                        ' contact code.
                        objText = crReportDocument.ReportDefinition.ReportObjects("txtCompanyName")

                        ' Both Nothing and an empty code show as blank. Otherwise the raw value is
                        ' shown, which may be a colon list such as AB:CD.
                        If String.IsNullOrEmpty(gContactCode) Then
                            objText.Text = ""
                        Else
                            objText.Text = gContactCode
                        End If

                        Dim intTransactionType As Long
                        intTransactionType = clsDatabaseFunctions.TransactionTypeID("Check Out")

                        Dim vstrCommand As String
                        ' gCompanyString is a colon-separated list of company IDs. Each ID adds a
                        ' full condition block joined by OR, repeated because AND binds tighter.
                        ' "12:15" gives one block for company 12 OR one for company 15. A
                        ' non-numeric item makes CLng throw, and the Catch shows and logs it.
                        If Not String.IsNullOrEmpty(gCompanyString) Then
                            Dim vstr() As String
                            vstr = Split(gCompanyString, ":")
                            ' vstrCommand starts as Nothing. The first item begins the condition,
                            ' and every later item appends a complete block that starts with OR.
                            For i = 0 To vstr.Length - 1
                                If String.IsNullOrEmpty(vstrCommand) Then
                                    ' Region, zone, site and location go in as full LIKE patterns
                                    ' with no % added, so an empty value matches only empty names.
                                    ' Callers pass % to leave them open.
                                    vstrCommand = "(eaAsset.AssetIsCheckedOut = 1) And (eaAsset.AssetIsDisposed = 0) And (xContacts.CompanyID = " & CLng(vstr(i)) & ") " &
                                            "AND (eaAsset.AssetDueBackDate BETWEEN CONVERT(DATETIME, '2000-01-01 00:00:00', 102) And CONVERT(DATETIME, '" & Format(CDate(strBackDate), "yyyy-MM-dd") & " 23:59:59', 102)) " &
                                            "AND (eaTransaction.TransactionIsCurrent = 1) And (eaTransaction.TransactionTypeID = 3) " &
                                            "And (eaTransaction.TransactionDate BETWEEN CONVERT(DATETIME, '" & Format(gdtFrom, "yyyy-MM-dd") & " 00:00:00', 102) AND CONVERT(DATETIME, '" & Format(gdtTo, "yyyy-MM-dd") & " 23:59:59', 102)) " &
                                            "AND (eaRegion.RegionName Like '" & SqlText(gRegionName) & "') AND (eaZone.ZoneName LIKE '" & SqlText(gZoneName) & "') AND (eaSite.SiteName Like '" & SqlText(gSiteName) & "') AND (eaLocation.LocationName LIKE '" & SqlText(gLocationName) & "')"
                                Else
                                    vstrCommand = vstrCommand & "OR (eaAsset.AssetIsCheckedOut = 1) And (eaAsset.AssetIsDisposed = 0) And (xContacts.CompanyID = " & CLng(vstr(i)) & ") " &
                                            "AND (eaAsset.AssetDueBackDate BETWEEN CONVERT(DATETIME, '2000-01-01 00:00:00', 102) And CONVERT(DATETIME, '" & Format(CDate(strBackDate), "yyyy-MM-dd") & " 23:59:59', 102)) " &
                                            "AND (eaTransaction.TransactionIsCurrent = 1) And (eaTransaction.TransactionTypeID = 3) " &
                                            "And (eaTransaction.TransactionDate BETWEEN CONVERT(DATETIME, '" & Format(gdtFrom, "yyyy-MM-dd") & " 00:00:00', 102) AND CONVERT(DATETIME, '" & Format(gdtTo, "yyyy-MM-dd") & " 23:59:59', 102)) " &
                                            "AND (eaRegion.RegionName Like '" & SqlText(gRegionName) & "') AND (eaZone.ZoneName LIKE '" & SqlText(gZoneName) & "') AND (eaSite.SiteName Like '" & SqlText(gSiteName) & "') AND (eaLocation.LocationName LIKE '" & SqlText(gLocationName) & "')"
                                End If
                            Next
                            ' WHERE is added once, in front of the whole OR chain, after the loop
                            ' has finished.
                            vstrCommand = "WHERE " & vstrCommand
                        Else
                            ' Without companies, gContactCode is read the same way as
                            ' colon-separated codes. Each code is matched with LIKE and no added
                            ' wildcard.
                            If Not String.IsNullOrEmpty(gContactCode) Then
                                Dim vstr() As String
                                vstr = Split(gContactCode, ":")
                                For i = 0 To vstr.Length - 1
                                    If String.IsNullOrEmpty(vstrCommand) Then
                                        ' Example: a gContactCode of AB:CD gives one block with
                                        ' ContactCode Like 'AB' OR one with Like 'CD'. Each block
                                        ' repeats the status, due-back, date and place filters.
                                        vstrCommand = "(eaAsset.AssetIsCheckedOut = 1) And (eaAsset.AssetIsDisposed = 0) And (xContacts.ContactCode Like '" & SqlText(vstr(i)) & "') " &
                                                "AND (eaAsset.AssetDueBackDate BETWEEN CONVERT(DATETIME, '2000-01-01 00:00:00', 102) And CONVERT(DATETIME, '" & Format(CDate(strBackDate), "yyyy-MM-dd") & " 23:59:59', 102)) " &
                                                "AND (eaTransaction.TransactionIsCurrent = 1) And (eaTransaction.TransactionTypeID = 3) " &
                                                "And (eaTransaction.TransactionDate BETWEEN CONVERT(DATETIME, '" & Format(gdtFrom, "yyyy-MM-dd") & " 00:00:00', 102) AND CONVERT(DATETIME, '" & Format(gdtTo, "yyyy-MM-dd") & " 23:59:59', 102)) " &
                                                "AND (eaRegion.RegionName Like '" & SqlText(gRegionName) & "') AND (eaZone.ZoneName LIKE '" & SqlText(gZoneName) & "') AND (eaSite.SiteName Like '" & SqlText(gSiteName) & "') AND (eaLocation.LocationName LIKE '" & SqlText(gLocationName) & "')"
                                    Else
                                        vstrCommand = vstrCommand & "OR (eaAsset.AssetIsCheckedOut = 1) And (eaAsset.AssetIsDisposed = 0) And (xContacts.ContactCode Like '" & SqlText(vstr(i)) & "') " &
                                                "AND (eaAsset.AssetDueBackDate BETWEEN CONVERT(DATETIME, '2000-01-01 00:00:00', 102) And CONVERT(DATETIME, '" & Format(CDate(strBackDate), "yyyy-MM-dd") & " 23:59:59', 102)) " &
                                                "AND (eaTransaction.TransactionIsCurrent = 1) And (eaTransaction.TransactionTypeID = 3) " &
                                                "And (eaTransaction.TransactionDate BETWEEN CONVERT(DATETIME, '" & Format(gdtFrom, "yyyy-MM-dd") & " 00:00:00', 102) AND CONVERT(DATETIME, '" & Format(gdtTo, "yyyy-MM-dd") & " 23:59:59', 102)) " &
                                                "AND (eaRegion.RegionName Like '" & SqlText(gRegionName) & "') AND (eaZone.ZoneName LIKE '" & SqlText(gZoneName) & "') AND (eaSite.SiteName Like '" & SqlText(gSiteName) & "') AND (eaLocation.LocationName LIKE '" & SqlText(gLocationName) & "')"
                                    End If
                                Next
                                vstrCommand = "WHERE " & vstrCommand
                            Else
                                ' With neither companies nor contact codes, a single block filters
                                ' on checked-out and undisposed status, the due-back cut-off, the
                                ' transaction dates and the four place patterns.
                                vstrCommand = "WHERE (eaAsset.AssetIsCheckedOut = 1) And (eaAsset.AssetIsDisposed = 0) AND (eaAsset.AssetDueBackDate BETWEEN CONVERT(DATETIME, '2000-01-01 00:00:00', 102) And CONVERT(DATETIME, '" & Format(CDate(strBackDate), "yyyy-MM-dd") & " 23:59:59', 102)) " &
                                           "AND (eaTransaction.TransactionIsCurrent = 1) And (eaTransaction.TransactionTypeID = 3) " &
                                            "And (eaTransaction.TransactionDate BETWEEN CONVERT(DATETIME, '" & Format(gdtFrom, "yyyy-MM-dd") & " 00:00:00', 102) AND CONVERT(DATETIME, '" & Format(gdtTo, "yyyy-MM-dd") & " 23:59:59', 102)) " &
                                            "AND (eaRegion.RegionName Like '" & SqlText(gRegionName) & "') AND (eaZone.ZoneName LIKE '" & SqlText(gZoneName) & "') AND (eaSite.SiteName Like '" & SqlText(gSiteName) & "') AND (eaLocation.LocationName LIKE '" & SqlText(gLocationName) & "')"
                            End If

                        End If

                        ' vstrCommand sits directly before ORDER BY. Every variant ends with a
                        ' closing bracket and the ORDER BY text has no leading space, so a variant
                        ' changed to end in a word would need a space added.
                        strSql = "SELECT eaAsset.AssetID, eaAsset.AssetNo, eaAssetType.AssetTypeDescription, eaRegion.RegionName, eaZone.ZoneName, eaSite.SiteName, eaLocation.LocationName, xDepartment.DepartmentName, eaAssetCategory.AssetCategoryDescription, " &
                          "eaAsset.AssetSerialNo, xContacts.ContactFirstName, xContacts.ContactLastName, eaAsset.AssetDueBackDate, eaTransaction.TransactionDate, eaCondition.ConditionDescription, xCompanies.CompanyName, eaAsset.AssetItemBarCode, eaSite.SiteDescription, eaLocation.LocationDescription " &
                          "FROM eaAsset INNER JOIN eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID INNER JOIN eaLocation ON eaAsset.LocationID = eaLocation.LocationID INNER JOIN eaSite ON eaLocation.SiteID = eaSite.SiteID " &
                          "INNER JOIN eaCondition ON eaAsset.ConditionID = eaCondition.ConditionID INNER JOIN xDepartment ON eaAsset.DepartmentID = xDepartment.DepartmentID INNER JOIN " &
                          "eaAssetCategory ON eaAssetType.AssetCategoryID = eaAssetCategory.AssetCategoryID INNER JOIN eaTransaction ON eaAsset.AssetID = eaTransaction.AssetID INNER JOIN " &
                          "xContacts ON eaTransaction.ContactID = xContacts.ContactID INNER JOIN eaZone ON eaSite.ZoneID = eaZone.ZoneID INNER JOIN " &
                          "eaRegion ON eaZone.RegionID = eaRegion.RegionID INNER JOIN xCompanies ON xContacts.CompanyID = xCompanies.CompanyID " & vstrCommand &
                         "ORDER BY eaAsset.AssetDueBackDate"

                        dsData = clsGeneralMethods.returnSQLDataset(strSql, "table1")

                        ' The layout's fields are reused. DepartmentName carries the transaction
                        ' date and AssetCategoryDescription the company. AssetTypeDescription gets
                        ' the serial number in brackets ("Laptop" and "SN1" give "Laptop(SN1)"),
                        ' and AssetSerialNo shows the item bar code.
                        For Each dr As DataRow In dsData.Tables(0).Rows
                            dr("DepartmentName") = dr("TransactionDate")
                            dr("AssetCategoryDescription") = dr("CompanyName")
                            ' IsDBNull is tested first because AndAlso stops there. This keeps
                            ' DBNull from reaching IsNullOrEmpty, which takes a String.
                            If Not IsDBNull(dr("AssetSerialNo")) AndAlso Not String.IsNullOrEmpty(dr("AssetSerialNo")) Then
                                dr("AssetTypeDescription") = dr("AssetTypeDescription") & "(" & dr("AssetSerialNo") & ")"
                            End If
                            ' Runs for every row, whether or not a serial number was appended, so
                            ' AssetSerialNo always ends up holding the item bar code.
                            dr("AssetSerialNo") = dr("AssetItemBarCode")
                        Next

                    Catch ex As Exception
                        ' Shows the full exception text to the user as well as logging it.
                        MessageBox.Show("rptAssetCheckedOut.rpt - " & ex.ToString())
                        LogError("Error " & ex.Message)
                    End Try

                Case "\Reports\rptAssetCheckedOut_Brarinor.rpt"
                    Try
                        Dim strLocationName As String
                        Dim strSiteName As String
                        Dim strFirstName As String
                        Dim strLastName As String
                        Dim strBackDate As String
                        Dim strSerialNo As String
                        Dim strDepartment As String
                        Dim strCategory As String
                        Dim strAssetNo As String
                        Dim strAssetType As String

                        strLocationName = gLocationName
                        strSiteName = gSiteName
                        strFirstName = gFirstName
                        strLastName = gLastName

                        ' Same due-back cut-off rule as the office relocation report.
                        If gStatus = "Checked Out" Then
                            strBackDate = Now.AddYears(100)
                        Else
                            strBackDate = Now.AddDays(-1)
                        End If

                        ' Unlike rptAssetCheckedOut, this variant has no company or contact-code
                        ' list and no transaction-date or region and zone filters. It filters only
                        ' on status, due-back date and the name and place prefixes.
                        objText = crReportDocument.ReportDefinition.ReportObjects("txtCompanyName")

                        ' Only Nothing is tested, but an empty code also shows as blank.
                        If gContactCode Is Nothing Then
                            objText.Text = ""
                        Else
                            objText.Text = gContactCode
                        End If

                        Dim intTransactionType As Long
                        ' The looked-up Check Out ID is written into the SQL below as a number,
                        ' together with TransactionIsCurrent = 1.
                        intTransactionType = clsDatabaseFunctions.TransactionTypeID("Check Out")

                        ' The contact code is matched with % appended. An empty code therefore
                        ' lists all contacts, and AB lists every contact code that starts with AB.
                        strSql = "SELECT eaAsset.AssetID, eaAsset.AssetNo, eaAssetType.AssetTypeDescription, eaSite.SiteDescription, eaLocation.LocationDescription, xDepartment.DepartmentName, " & _
                                 "eaAssetCategory.AssetCategoryDescription, eaAsset.AssetSerialNo, xContacts.ContactFirstName, xContacts.ContactLastName, " & _
                                 "eaAsset.AssetDueBackDate, eaTransaction.TransactionDate, eaCondition.ConditionDescription " & _
                                 "FROM eaAsset INNER JOIN eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID INNER JOIN " & _
                                 "eaLocation ON eaAsset.LocationID = eaLocation.LocationID INNER JOIN eaSite ON eaLocation.SiteID = eaSite.SiteID INNER JOIN " & _
                                 "eaCondition ON eaAsset.ConditionID = eaCondition.ConditionID INNER JOIN xDepartment ON eaAsset.DepartmentID = xDepartment.DepartmentID " & _
                                 "INNER JOIN eaAssetCategory ON eaAssetType.AssetCategoryID = eaAssetCategory.AssetCategoryID INNER JOIN " & _
                                 "eaTransaction ON eaAsset.AssetID = eaTransaction.AssetID INNER JOIN xContacts ON eaTransaction.ContactID = xContacts.ContactID " & _
                                 "WHERE (eaAsset.AssetIsCheckedOut = 1) And (eaAsset.AssetIsDisposed = 0) And (eaLocation.LocationDescription Like '" & SqlText(strLocationName) & "%') " & _
                                 "AND (eaSite.SiteDescription LIKE '" & SqlText(strSiteName) & "%') AND (ISNULL(eaAsset.AssetSerialNo, '') LIKE '" & SqlText(strSerialNo) & "%') " & _
                                 "AND (ISNULL(xDepartment.DepartmentName, '') LIKE '" & SqlText(strDepartment) & "%') AND (ISNULL(eaAssetCategory.AssetCategoryDescription, '') LIKE '" & SqlText(strCategory) & "%') AND (ISNULL(eaAsset.AssetNo, '') LIKE '" & SqlText(strAssetNo) & "%') " & _
                                 "AND (ISNULL(eaAssetType.AssetTypeDescription, '') LIKE '" & SqlText(strAssetType) & "%') AND (xContacts.ContactFirstName LIKE N'" & SqlText(strFirstName) & "%') AND (xContacts.ContactLastName LIKE N'" & SqlText(strLastName) & "%') AND (xContacts.ContactCode LIKE N'" & SqlText(gContactCode) & "%') " & _
                                 " AND (eaAsset.AssetDueBackDate BETWEEN CONVERT(DATETIME, '2000-01-01 00:00:00', 102) AND CONVERT(DATETIME,'" & Format(CDate(strBackDate), "yyyy-MM-dd") & " 23:59:59', 102)) AND (eaTransaction.TransactionIsCurrent = 1) AND (eaTransaction.TransactionTypeID = " & intTransactionType & ")" & _
                                 " ORDER BY eaAsset.AssetDueBackDate"

                        dsData = clsGeneralMethods.returnSQLDataset(strSql, "table1")
                    Catch ex As Exception
                        LogError("Error " & ex.Message)
                    End Try

                Case "\Reports\rptAssets.rpt"
                    Try
                        ' All the data filtering is done inside AssetGetDatasetReport from the
                        ' region, zone, site, location and department globals. The captions below
                        ' only echo the names.
                        dsData = clsDatabaseFunctions.AssetGetDatasetReport(gRegionID, gZoneID, gSiteID, gLocationID, gDeptName, False)
                        CType(crReportDocument.ReportDefinition.ReportObjects("txtRegion"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = gRegionName
                        CType(crReportDocument.ReportDefinition.ReportObjects("txtZone"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = gZoneName
                        CType(crReportDocument.ReportDefinition.ReportObjects("txtSite"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = gSiteName
                        CType(crReportDocument.ReportDefinition.ReportObjects("txtLocation"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = gLocationName
                        CType(crReportDocument.ReportDefinition.ReportObjects("txtLocation1"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = g_strLocationName

                        ' Renamed after the call, so the names AssetGetDatasetReport gave the
                        ' table and the set are replaced by these.
                        dsData.Tables(0).TableName = "eaAsset"
                        dsData.DataSetName = "sAsset"

                        ' Cleared after use so later reports start without this site and location;
                        ' the text objects above already show them.
                        gLocationName = ""
                        gSiteName = ""
                    Catch ex As Exception
                        LogError("Error " & ex.Message)
                    End Try

                Case "\Reports\rptAssets_Brarinor.rpt"
                    Try
                        ' Same data call, captions and renames as rptAssets. Only the layout file
                        ' differs, and it is chosen by gRptFileName.
                        dsData = clsDatabaseFunctions.AssetGetDatasetReport(gRegionID, gZoneID, gSiteID, gLocationID, gDeptName, False)
                        CType(crReportDocument.ReportDefinition.ReportObjects("txtRegion"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = gRegionName
                        CType(crReportDocument.ReportDefinition.ReportObjects("txtZone"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = gZoneName
                        CType(crReportDocument.ReportDefinition.ReportObjects("txtSite"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = gSiteName
                        CType(crReportDocument.ReportDefinition.ReportObjects("txtLocation"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = gLocationName
                        CType(crReportDocument.ReportDefinition.ReportObjects("txtLocation1"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = g_strLocationName


                        dsData.Tables(0).TableName = "eaAsset"
                        dsData.DataSetName = "sAsset"

                        gLocationName = ""
                        gSiteName = ""
                    Catch ex As Exception
                        LogError("Error " & ex.Message)
                    End Try

                Case "\Reports\rptAssetType.rpt"
                    Try
                        ' The typed dataset is filled through its adapter with gSupplierString as
                        ' the filter. The supplier is also shown on the layout and then cleared.
                        dsData = New ZenlaRix.vwReportAssetTypesDataSet
                        Dim tadsData As New ZenlaRix.vwReportAssetTypesDataAdapter
                        tadsData.Fill(dsData, gSupplierString)

                        Dim strSupplier As String
                        strSupplier = gSupplierString
                        objText = crReportDocument.ReportDefinition.ReportObjects("txtSupplier")
                        objText.Text = strSupplier

                        dsData.Tables(0).TableName = "eaAsset"
                        dsData.DataSetName = "vwReportAssetTypes"
                        gSupplierString = ""
                    Catch ex As Exception
                        LogError("Error " & ex.Message)
                    End Try

                Case "\Reports\rptCheckOutCompany.rpt"
                    Try

                        ' gCompanyString is used here as one value and is not split on colons as
                        ' rptAssetCheckedOut does. This branch also does not clear it afterwards.
                        strCustomer = gCompanyString
                        objText = crReportDocument.ReportDefinition.ReportObjects("txtCompany")
                        objText.Text = strCustomer

                        objText = crReportDocument.ReportDefinition.ReportObjects("txtFrom")
                        objText.Text = Format(gdtFrom, "dd/MM/yyyy")
                        objText = crReportDocument.ReportDefinition.ReportObjects("txtTo")
                        objText.Text = Format(gdtTo, "dd/MM/yyyy")

                        ' strCustomer is passed as given. The dates shown on the layout are not
                        ' passed to this call.
                        dsData = clsDatabaseFunctions.ReportCheckOutCustomer(strCustomer)


                    Catch em As Exception
                        LogError("Error " & em.Message)
                    End Try

                Case "\Reports\rptCheckOutEmployee.rpt"

                    Try
                        strEmployee = gEmployeeString
                        objText = crReportDocument.ReportDefinition.ReportObjects("txtEmployeeName")
                        objText.Text = strEmployee

                        ' The employee is passed as the contact code for gEmployeeID, while
                        ' txtEmployeeName shows gEmployeeString.
                        dsData = clsDatabaseFunctions.ReportCheckOutEmployee(clsxContacts.GetCode(gEmployeeID))

                        gEmployeeID = 0

                    Catch em As Exception
                        LogError("Error " & em.Message)
                    End Try

                Case "\Reports\rptCustomers.rpt"
                    Try
                        strCustomer = gCompanyString
                        objText = crReportDocument.ReportDefinition.ReportObjects("txtCustomer")
                        objText.Text = strCustomer

                        ' gCompanyString feeds both the txtCustomer caption and the adapter
                        ' filter. It is blanked only after both steps succeed.
                        dsData = New ZenlaRix.vwReportCustomersDataSet
                        Dim tadsData As New ZenlaRix.vwReportCustomersDataAdapter
                        tadsData.Fill(dsData, gCompanyString)

                        dsData.Tables(0).TableName = "xAddresses"
                        dsData.DataSetName = "vwReportCustomers"
                        gCompanyString = ""
                    Catch em As Exception
                        LogError("Error " & em.Message)
                    End Try

                Case "\Reports\rptEmployee.rpt"
                    Try
                        ' An empty department code becomes "%" both in the query and in the
                        ' global, and the layout then shows it as the department. The global is
                        ' then cleared: the asset editors read it as a department ID.
                        If String.IsNullOrEmpty(gDeptCode) Then gDeptCode = "%"

                        ' Only contacts of companies typed Internal are listed. The code goes in
                        ' as a full LIKE pattern with no % added.
                        strSql = "SELECT xContacts.ContactID, xContacts.ContactCode, xContacts.ContactPosition, xContacts.ContactFirstName, xContacts.ContactLastName, " & _
                                 "xContacts.ContactInitials, xContacts.ContactPhone1, xContacts.ContactPhone2, xContacts.ContactMobile, xContacts.ContactFax, " & _
                                 "xContacts.ContactEmail, xContacts.ContactNote, xContacts.ContactIsActive, xContacts.CompanyID, xDepartment.DepartmentID, xDepartment.DepartmentCode " & _
                                 "FROM xCompanies INNER JOIN xCompanyTypes ON xCompanies.CompanyTypeID = xCompanyTypes.CompanyTypeID INNER JOIN " & _
                                 "xContacts ON xCompanies.CompanyID = xContacts.CompanyID INNER JOIN xDepartment ON xContacts.DepartmentID = xDepartment.DepartmentID " & _
                                 "WHERE (xCompanyTypes.CompanyTypeName = N'Internal') AND (xDepartment.DepartmentCode LIKE N'" & SqlText(gDeptCode) & _
                                 "')"

                        ' No SqlParameter is used. The department code is placed into the SQL text
                        ' through SqlText, which doubles any single quotes.
                        dsData = SQLHelper.ExecuteDataSet(gConnectionString, CommandType.Text, strSql, Nothing)

                        objText = crReportDocument.ReportDefinition.ReportObjects("txtDepartment")
                        objText.Text = gDeptCode
                        gDeptCode = Nothing

                    Catch ex As Exception
                        LogError("Error " & ex.Message)
                    End Try

                Case "\Reports\rptLocation.rpt"
                    Try
                        CType(crReportDocument.ReportDefinition.ReportObjects("txtLocation1"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = g_strLocationName

                        ' Only region, zone and site are passed. The location globals are not used
                        ' for the data; only g_strLocationName appears, as a caption.
                        dsData = clsDatabaseFunctions.LocationGetDatasetReport(gRegionID, gZoneID, gSiteID)

                        dsData.Tables(0).TableName = "eaLocation"
                        dsData.DataSetName = "vwReportLocation"
                    Catch ex As Exception
                        LogError("Error " & ex.Message)
                    End Try

                Case "\Reports\rptMaintenanceByAsset.rpt"
                    Try
                        Dim strSerialNo As String

                        objText = crReportDocument.ReportDefinition.ReportObjects("txtFrom")
                        objText.Text = Format(gdtFrom, "dd/MM/yyyy")
                        objText = crReportDocument.ReportDefinition.ReportObjects("txtTo")
                        objText.Text = Format(gdtTo, "dd/MM/yyyy")

                        ' The AssetNo for gAssetID is used as a prefix, so "AB1" also matches
                        ' "AB10".
                        strSerialNo = clsDatabaseFunctions.AssetGetAssetNo(gAssetID)
                        Dim intTrans As Long

                        'Get Tran type id for Maintenance
                        intTrans = clsDatabaseFunctions.TransactionTypeID("Maintenance")

                        ' Every join in this query is INNER, so a maintenance transaction is
                        ' listed only if it has a contact row and its asset has a condition row.
                        ' It must also fall inside the whole-day range.
                        strSql = "SELECT eaAsset.AssetNo, eaTransaction.TransactionDate, xContacts.ContactFirstName, xContacts.ContactLastName, eaCondition.ConditionDescription, eaTransaction.TransactionCost " & _
                                 "FROM eaAsset INNER JOIN eaTransaction ON eaAsset.AssetID = eaTransaction.AssetID INNER JOIN xContacts ON eaTransaction.ContactID = xContacts.ContactID " & _
                                 "INNER JOIN eaCondition ON eaAsset.ConditionID = eaCondition.ConditionID WHERE (eaAsset.AssetNo LIKE N'" & SqlText(strSerialNo) & "%') AND " & _
                                 "(eaTransaction.TransactionTypeID = " & intTrans & ") AND (eaTransaction.TransactionDate BETWEEN CONVERT(DATETIME, '" & Format(gdtFrom, "yyyy-MM-dd") & " 00:00:00',102) AND CONVERT(DATETIME, '" & Format(gdtTo, "yyyy-MM-dd") & " 23:59:59', 102))"

                        dsData = clsGeneralMethods.returnSQLDataset(strSql, "eaTransaction")

                        dsData.DataSetName = "vwReportMaintenanceByAsset"
                        gAssetID = 0
                    Catch ex As Exception
                        LogError("Error " & ex.Message)
                    End Try


                Case "\Reports\rptMaintenanceByAsset_MELVIMEX.rpt"


                    Try

                        Dim strSerialNo As String

                        objText = crReportDocument.ReportDefinition.ReportObjects("txtFrom")
                        objText.Text = Format(gdtFrom, "dd/MM/yyyy")
                        objText = crReportDocument.ReportDefinition.ReportObjects("txtTo")
                        objText.Text = Format(gdtTo, "dd/MM/yyyy")

                        ' Same asset-number prefix rule as rptMaintenanceByAsset, with the same
                        ' whole-day range and Maintenance type lookup.
                        strSerialNo = clsDatabaseFunctions.AssetGetAssetNo(gAssetID)
                        Dim intTrans As Long

                        'Get Tran type id for Maintenance
                        intTrans = clsDatabaseFunctions.TransactionTypeID("Maintenance")

                        ' Inner joins to aTransactionInfo, xCompanies and eaReason keep only
                        ' maintenance transactions that have an info row, a customer and a reason.
                        strSql = "SELECT eaTransaction.TransactionDate, eaTransaction.TransactionComments, eaTransaction.TransactionPO, eaTransaction.TransactionInvoice, eaTransaction.TransactionAssignedTo, " & _
                                "eaTransaction.TransactionCost, eaTransaction.TransactionAssignedType, eaTransaction.ContactID, eaTransaction.TransactionIsCurrent, xCompanies.CompanyName, aTransactionInfo.TransactionInfoNumber, " & _
                                "aTransactionInfo.TransactionInfoMachine, aTransactionInfo.TransactionInfoAirHumidity, aTransactionInfo.TransactionInfoFilterType, aTransactionInfo.TransactionInfoDirtyWetWgt, " & _
                                "aTransactionInfo.TransactionInfoDirtyDriedWgt, aTransactionInfo.TransactionInfoDirtyDriedBackPressure, aTransactionInfo.TransactionInfoDirtyDriedHumidity, " & _
                                "aTransactionInfo.TransactionInfoCleanDriedWgt, aTransactionInfo.TransactionInfoCleanDriedBackPressure, aTransactionInfo.TransactionInfoCleanDriedHumidity, " & _
                                "xContacts.ContactFirstName, xContacts.ContactLastName, eaReason.ReasonDescription, eaAsset.AssetNo, eaAssetType.AssetTypeName " & _
                                "FROM eaTransaction INNER JOIN aTransactionInfo ON eaTransaction.TransactionID = aTransactionInfo.TransactionID INNER JOIN xCompanies ON " & _
                                "aTransactionInfo.CustomerID = xCompanies.CompanyID INNER JOIN xContacts ON eaTransaction.ContactID = xContacts.ContactID INNER JOIN eaReason ON " & _
                                "eaTransaction.ReasonID = eaReason.ReasonID INNER JOIN eaAsset ON eaTransaction.AssetID = eaAsset.AssetID INNER JOIN eaAssetType ON " & _
                                "eaAsset.AssetTypeID = eaAssetType.AssetTypeID WHERE (eaAsset.AssetNo LIKE N'" & SqlText(strSerialNo) & "%') AND " & _
                                "(eaTransaction.TransactionTypeID = " & intTrans & ") AND " & _
                                "(eaTransaction.TransactionDate BETWEEN CONVERT(DATETIME, '" & Format(gdtFrom, "yyyy-MM-dd") & " 00:00:00',102) AND CONVERT(DATETIME, '" & Format(gdtTo, "yyyy-MM-dd") & " 23:59:59', 102))"

                        dsData = clsGeneralMethods.returnSQLDataset(strSql, "eaTransaction")

                        ' Both maintenance-by-asset branches give their dataset the same name,
                        ' vwReportMaintenanceByAsset.
                        dsData.DataSetName = "vwReportMaintenanceByAsset"
                        gAssetID = 0
                    Catch ex As Exception
                        LogError("Error " & ex.Message)
                    End Try


                Case "\Reports\rptAudit.rpt"
                    Dim strAssetNo As String = ""
                    Dim strAuditFilterTypeID As String = ""


                    ' gAssetID 0 means all assets.
                    If gAssetID = 0 Then
                        strAssetNo = ""
                    Else
                        strAssetNo = clsDatabaseFunctions.AssetGetAssetNo(gAssetID)
                    End If

                    ' Each label maps to a filter type ID passed as text. An unmatched label
                    ' leaves it empty and txtAuditType unchanged.
                    If gAuditReportFilter = "All" Then 'all
                        strAuditFilterTypeID = "5"
                        Dim txtFilter As CrystalDecisions.CrystalReports.Engine.TextObject

                        txtFilter = crReportDocument.ReportDefinition.ReportObjects("txtAuditType")
                        txtFilter.Text = gAuditReportFilter
                    ElseIf gAuditReportFilter = "Show Missing" Then 'Show Missing
                        strAuditFilterTypeID = "8"
                        Dim txtFilter As CrystalDecisions.CrystalReports.Engine.TextObject

                        txtFilter = crReportDocument.ReportDefinition.ReportObjects("txtAuditType")
                        txtFilter.Text = gAuditReportFilter
                    ElseIf gAuditReportFilter = "Show Found" Then  'show found
                        strAuditFilterTypeID = "9"
                        Dim txtFilter As CrystalDecisions.CrystalReports.Engine.TextObject

                        txtFilter = crReportDocument.ReportDefinition.ReportObjects("txtAuditType")
                        txtFilter.Text = gAuditReportFilter
                    ElseIf gAuditReportFilter = "Show Wrong Location" Then ' Show Wrong Location
                        strAuditFilterTypeID = "10"
                        Dim txtFilter As CrystalDecisions.CrystalReports.Engine.TextObject

                        txtFilter = crReportDocument.ReportDefinition.ReportObjects("txtAuditType")
                        txtFilter.Text = gAuditReportFilter
                    End If

                    Dim txtSiteN As CrystalDecisions.CrystalReports.Engine.TextObject
                    txtSiteN = crReportDocument.ReportDefinition.ReportObjects("txtSite")
                    ' The layout shows "All" before the global is blanked for the query, so
                    ' swapping these steps would show nothing. Blanking also changes the global
                    ' for later reports.
                    txtSiteN.Text = gSiteName
                    If gSiteName = "All" Then
                        gSiteName = ""
                    End If

                    Dim txtLocationN As CrystalDecisions.CrystalReports.Engine.TextObject
                    txtLocationN = crReportDocument.ReportDefinition.ReportObjects("txtLocation")
                    ' Same order as for the site: the caption is written first, then the global is
                    ' blanked if it holds All.
                    txtLocationN.Text = gLocationName
                    If gLocationName = "All" Then
                        gLocationName = ""
                    End If

                    Dim txtLocation1 As CrystalDecisions.CrystalReports.Engine.TextObject
                    txtLocation1 = crReportDocument.ReportDefinition.ReportObjects("txtLocation1")
                    txtLocation1.Text = g_strLocationName

                    Dim txtBookingFrom As CrystalDecisions.CrystalReports.Engine.TextObject
                    txtBookingFrom = crReportDocument.ReportDefinition.ReportObjects("txtStartDate")
                    ' gAuditFrom and gAuditTo are shown and passed to the query as they are,
                    ' without the whole-day conversion that other branches apply.
                    txtBookingFrom.Text = gAuditFrom

                    Dim txtBookingTo As CrystalDecisions.CrystalReports.Engine.TextObject
                    txtBookingTo = crReportDocument.ReportDefinition.ReportObjects("txtEndDate")
                    txtBookingTo.Text = gAuditTo

                    ' Receives the site and location after they may have been blanked, so a value
                    ' of All reaches this call as an empty string.
                    dsData = clsDatabaseFunctions.ReportAuditBySiteAndLocation(strAssetNo, gLocationName, gSiteName, strAuditFilterTypeID, gAuditFrom, gAuditTo)
                    dsData.Tables(0).TableName = "eaTransaction"
                    dsData.DataSetName = "vwReportAuditBySiteAndLocation".ToString

                    ' This branch has no inner Try. Any failure goes to the outer Catch, and
                    ' gAssetID is then left set for the next report.
                    gAssetID = 0
            End Select

            ' Output mode. An empty export path either previews in the viewer or, when
            ' m_blnPreview was cleared, prints straight away. Any other value exports a PDF. If no
            ' branch set dsData (a name with no Case, or a branch whose Catch swallowed an error
            ' before assigning it), dsData.Tables(0) throws here and the outer Catch shows the
            ' message.
            If String.IsNullOrEmpty(m_strExportPath) Then
                If m_blnPreview Then
                    ' Subreports(0) must be the logo subreport, so every layout used here needs at
                    ' least one subreport with the logo one first.
                    crReportDocument.Subreports(0).SetDataSource(dsLogo.Tables(0))
                    ' Only Tables(0) of dsData is bound. Any other tables in the set, such as
                    ' rptDisposal's logo copy, are not used by the main report.
                    crReportDocument.SetDataSource(dsData.Tables(0))


                    ' The viewer keeps using crReportDocument, so it is not closed or disposed in
                    ' this mode.
                    CrystalReportViewer1.ReportSource = crReportDocument

                    CrystalReportViewer1.Refresh()
                Else
                    crReportDocument.Subreports(0).SetDataSource(dsLogo.Tables(0))
                    crReportDocument.SetDataSource(dsData.Tables(0))

                    ' One copy, not collated; start and end page 0 print the whole report.
                    crReportDocument.PrintToPrinter(1, False, 0, 0)
                    crReportDocument.Close()
                    ' Disposed here because nothing keeps a reference to the document once
                    ' printing has finished.
                    crReportDocument.Dispose()

                    ' In print mode the form closes at once and never stays on screen.
                    Me.Close()
                End If
            Else
                crReportDocument.Subreports(0).SetDataSource(dsLogo.Tables(0))
                crReportDocument.SetDataSource(dsData.Tables(0))

                ' The export path only selects this mode. The file always goes to My Documents
                ' under this fixed name, whichever report was run.
                Dim strFilePath = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Consumables Usage.pdf"

                Dim DiskOpts As New CrystalDecisions.Shared.DiskFileDestinationOptions
                Dim CrExportOptions As ExportOptions = crReportDocument.ExportOptions
                DiskOpts.DiskFileName = strFilePath

                ' These three settings on the document's own ExportOptions decide what Export
                ' writes: a PDF file on disk at strFilePath.
                With CrExportOptions
                    .DestinationOptions = DiskOpts
                    .ExportDestinationType = ExportDestinationType.DiskFile
                    .ExportFormatType = ExportFormatType.PortableDocFormat
                End With

                crReportDocument.Export()
                crReportDocument.Close()
                crReportDocument.Dispose()

                ' The form closes after exporting, just as in print mode, so it never stays on
                ' screen in export mode.
                Me.Close()

            End If


        Catch ex As Exception
            ' The message is shown but not logged, unlike the branch-level Catch blocks, which log
            ' and show nothing.
            MessageBox.Show("Report Error :" & ex.Message)
            ' The document is closed only if the viewer is not holding it. Once ReportSource has
            ' been set in preview mode, the viewer keeps using it after this handler returns.
            If Not crReportDocument Is Nothing AndAlso Not CrystalReportViewer1.ReportSource Is crReportDocument Then
                crReportDocument.Close()
                crReportDocument.Dispose()
            End If
        Finally
            ' Runs on every path, including the early Exit Sub for a missing layout file, where
            ' dsData is still Nothing.
            If Not dsData Is Nothing Then dsData.Dispose()
        End Try
    End Sub

    Private Function CreateDailySummaryRpt()

    End Function


    ''' <summary>
    ''' Builds the empty, fixed-shape table that GetConsumableTransactionDataSet fills and the
    ''' consumable transaction layouts bind to. Column names and types must match those layouts and
    ''' the renames in the Load handler.
    ''' </summary>
    Private Function CreateDataset(ByVal SQLConnection As SqlConnection) As DataSet
        Dim dsData As New DataSet
        Dim dt As New DataTable
        ' In VB, Dim a, b As New DataColumn gives each name its own new instance, so these two
        ' lines create sixteen separate columns.
        Dim dtc1, dtc2, dtc3, dtc4, dtc5, dtc6, dtc7, dtc8, dtc9, dtc10 As New DataColumn
        Dim dtc11, dtc12, dtc13, dtc14, dtc15, dtc18 As New DataColumn

        With dtc1
            .ColumnName = "TransactionDate"
            ' The columns are typed, so assigning a value converts it to the column type or fails.
            ' A text value stored into TransactionDate, for example, must parse as a date.
            .DataType = Type.GetType("System.DateTime")
        End With
        With dtc2
            .ColumnName = "TransactionComments"
            .DataType = Type.GetType("System.String")
        End With
        With dtc3
            .ColumnName = "TransactionAssignedType"
            .DataType = Type.GetType("System.String")
        End With
        With dtc4
            .ColumnName = "TransactionTypeDescription"
            .DataType = Type.GetType("System.String")
        End With
        With dtc5
            .ColumnName = "LocationName"
            .DataType = Type.GetType("System.String")
        End With

        With dtc6
            .ColumnName = "ContactLastName"
            .DataType = Type.GetType("System.String")
        End With
        With dtc7
            .ColumnName = "ContactFirstName"
            .DataType = Type.GetType("System.String")
        End With

        With dtc8
            .ColumnName = "SiteName"
            .DataType = Type.GetType("System.String")
        End With
        With dtc9
            .ColumnName = "AssetCategoryDescription"
            .DataType = Type.GetType("System.String")
        End With
        With dtc10
            .ColumnName = "AssetTypeName"
            .DataType = Type.GetType("System.String")
        End With
        With dtc11
            .ColumnName = "AssetNo"
            .DataType = Type.GetType("System.String")
        End With
        With dtc12
            .ColumnName = "InventoryCost"
            ' Decimal holds InventoryCost exactly. The Load handler multiplies it by
            ' InventoryInStockQty when it builds the report total.
            .DataType = Type.GetType("System.Decimal")
        End With
        With dtc13
            .ColumnName = "InventoryUnit"
            .DataType = Type.GetType("System.String")
        End With
        With dtc14
            .ColumnName = "AssetIsConsumable"
            .DataType = Type.GetType("System.Boolean")
        End With
        With dtc15
            .ColumnName = "TransactionTypeID"
            .DataType = Type.GetType("System.Int32")
        End With
        ' Int32, so the quantity written by the rptConsumableTransaction branch must be a whole
        ' number.
        With dtc18
            .ColumnName = "InventoryInStockQty"
            .DataType = Type.GetType("System.Int32")
        End With



        ' Columns are added in this order, which fixes their ordinal positions. The code shown
        ' here reads and writes them only by name.
        dt.Columns.Add(dtc1)
        dt.Columns.Add(dtc2)
        dt.Columns.Add(dtc3)
        dt.Columns.Add(dtc4)
        dt.Columns.Add(dtc5)
        dt.Columns.Add(dtc6)
        dt.Columns.Add(dtc7)
        dt.Columns.Add(dtc8)
        dt.Columns.Add(dtc9)
        dt.Columns.Add(dtc10)
        dt.Columns.Add(dtc11)
        dt.Columns.Add(dtc12)
        dt.Columns.Add(dtc13)
        dt.Columns.Add(dtc14)
        dt.Columns.Add(dtc15)
        dt.Columns.Add(dtc18)



        dsData.Tables.Add(dt)

        Return dsData
    End Function

    ''' <summary>
    ''' Runs the query for gReportFilter and copies each row into the CreateDataset shape, looking
    ''' up cost and unit per row. gLocationID is applied here after the query, not in SQL.
    ''' </summary>
    Private Function GetConsumableTransactionDataSet() As DataSet


        ' Holds the raw query rows. dsReturn receives the reshaped rows built from them.
        Dim dsData As New DataSet
        Dim dsReturn As DataSet
        Dim strSql As String
        Dim dr As DataRow
        ' Reused for every row in the location-filtered path. -1 is stored when the query returned
        ' no ID for that end of the transaction.
        Dim locationToId, locationFromId As Integer
        Dim SQLConnection As SqlConnection = Nothing

        Try
            SQLConnection = New SqlConnection(gConnectionString)
            SQLConnection.Open()

            ' Built before the query, so once the connection has opened, any later exception still
            ' leaves an empty table of the right shape to return.
            dsReturn = CreateDataset(SQLConnection)

            ' gReportFilter must be one of these three. Otherwise dsData gets no table, the loop's
            ' Tables(0) throws, the Catch logs it, and an empty table is returned.
            Select Case gReportFilter
                Case "All"
                    ' AND binds tighter than OR, so this reads as (type 3 rows matching every
                    ' filter) OR (type 4 rows matching every filter). Surname and category are
                    ' prefix matches. TransactionTypeID DESC lists type 4 rows before type 3, each
                    ' by date.
                    strSql = "SELECT eaTransaction.TransactionID, eaTransaction.TransactionDate, eaTransaction.TransactionComments, " & _
                            "eaTransaction.TransactionAssignedType, eaTransaction.TransactionLocationFromID, eaTransaction.TransactionTypeID, " & _
                            "eaTransactionTypes.TransactionTypeDescription, eaAsset.AssetIsConsumable, xContacts.ContactFirstName, xContacts.ContactLastName, " & _
                            "eaLocation_1.LocationName AS LocationTo, eaLocation.LocationName AS LocationFrom, eaSite.SiteName AS SiteFrom, eaSite_1.SiteName AS SiteTo, eaAssetType.AssetTypeName, " & _
                            "eaAssetCategory.AssetCategoryDescription, eaAsset.AssetNo, eaAsset.AssetID, eaLocation_1.LocationID AS LocationToID, " & _
                            "eaLocation.LocationID AS LocationFromID " & _
                            "FROM eaSite AS eaSite_1 INNER JOIN eaLocation AS eaLocation_1 ON " & _
                            "eaSite_1.SiteID = eaLocation_1.SiteID RIGHT OUTER JOIN eaTransaction INNER JOIN eaTransactionTypes ON " & _
                            "eaTransaction.TransactionTypeID = eaTransactionTypes.TransactionTypeID INNER JOIN eaAsset ON eaTransaction.AssetID = eaAsset.AssetID INNER JOIN " & _
                            "xContacts ON eaTransaction.ContactID = xContacts.ContactID INNER JOIN eaAssetCategory INNER JOIN eaAssetType ON " & _
                            "eaAssetCategory.AssetCategoryID = eaAssetType.AssetCategoryID ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID LEFT OUTER JOIN eaSite INNER JOIN " & _
                            "eaLocation ON eaSite.SiteID = eaLocation.SiteID ON eaTransaction.TransactionLocationFromID = eaLocation.LocationID ON eaLocation_1.LocationID = eaTransaction.TransactionLocationToID " & _
                              "WHERE (eaTransaction.TransactionDate BETWEEN CONVERT(DATETIME, '" & Format(gdtFrom, "yyyy-MM-dd") & " 00:00:00', 102) AND CONVERT(DATETIME, '" & Format(gdtTo, "yyyy-MM-dd") & " 23:59:59', 102)) " & _
                                "AND (eaAsset.AssetIsConsumable = 1) AND (eaTransaction.TransactionTypeID = 3) AND (xContacts.ContactLastName LIKE @ContactLastName) AND (eaAssetCategory.AssetCategoryDescription LIKE @Category) OR " & _
                                "(eaTransaction.TransactionDate BETWEEN CONVERT(DATETIME, '" & Format(gdtFrom, "yyyy-MM-dd") & " 00:00:00', 102) AND CONVERT(DATETIME, '" & Format(gdtTo, "yyyy-MM-dd") & " 23:59:59', 102)) " & _
                                "AND (eaAsset.AssetIsConsumable = 1) AND (eaTransaction.TransactionTypeID = 4) AND (xContacts.ContactLastName LIKE @ContactLastName) AND (eaAssetCategory.AssetCategoryDescription LIKE @Category)" & _
                                "ORDER BY eaTransaction.TransactionTypeID DESC, eaTransaction.TransactionDate"


                    ' The command uses the already open SQLConnection, so Fill leaves the
                    ' connection open for the GetCost and GetUnit lookups in the loop.
                    Dim oleCommand As New SqlCommand(strSql, SQLConnection)

                    With oleCommand
                        ' An empty gEmployeeString or g_strCategory becomes "%" and matches any
                        ' non-null value.
                        .Parameters.AddWithValue("@ContactLastName", gEmployeeString & "%")
                        .Parameters.AddWithValue("@Category", g_strCategory & "%")
                    End With

                    Dim oleDa As New SqlDataAdapter(oleCommand)
                    ' Fill adds the table tTransactions to dsData, which makes it Tables(0) for
                    ' the loop below.
                    oleDa.Fill(dsData, "tTransactions")

                ' Show Check In keeps the type 4 half of the All query, and Show Check Out keeps
                ' the type 3 half. With one type per query, the ORDER BY comes down to date order.
                Case "Show Check In"
                    strSql = "SELECT eaTransaction.TransactionID, eaTransaction.TransactionDate, eaTransaction.TransactionComments, " & _
                          "eaTransaction.TransactionAssignedType, eaTransaction.TransactionLocationFromID, eaTransaction.TransactionTypeID, " & _
                          "eaTransactionTypes.TransactionTypeDescription, eaAsset.AssetIsConsumable, xContacts.ContactFirstName, xContacts.ContactLastName, " & _
                          "eaLocation_1.LocationName AS LocationTo, eaLocation.LocationName AS LocationFrom, eaSite.SiteName AS SiteFrom, eaSite_1.SiteName AS SiteTo, eaAssetType.AssetTypeName, " & _
                          "eaAssetCategory.AssetCategoryDescription, eaAsset.AssetNo, eaAsset.AssetID, eaLocation_1.LocationID AS LocationToID, " & _
                          "eaLocation.LocationID AS LocationFromID " & _
                          "FROM eaSite AS eaSite_1 INNER JOIN eaLocation AS eaLocation_1 ON " & _
                          "eaSite_1.SiteID = eaLocation_1.SiteID RIGHT OUTER JOIN eaTransaction INNER JOIN eaTransactionTypes ON " & _
                          "eaTransaction.TransactionTypeID = eaTransactionTypes.TransactionTypeID INNER JOIN eaAsset ON eaTransaction.AssetID = eaAsset.AssetID INNER JOIN " & _
                          "xContacts ON eaTransaction.ContactID = xContacts.ContactID INNER JOIN eaAssetCategory INNER JOIN eaAssetType ON " & _
                          "eaAssetCategory.AssetCategoryID = eaAssetType.AssetCategoryID ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID LEFT OUTER JOIN eaSite INNER JOIN " & _
                          "eaLocation ON eaSite.SiteID = eaLocation.SiteID ON eaTransaction.TransactionLocationFromID = eaLocation.LocationID ON eaLocation_1.LocationID = eaTransaction.TransactionLocationToID " & _
                          "WHERE (eaTransaction.TransactionDate BETWEEN CONVERT(DATETIME, '" & Format(gdtFrom, "yyyy-MM-dd") & " 00:00:00', 102) AND CONVERT(DATETIME, '" & Format(gdtTo, "yyyy-MM-dd") & " 23:59:59', 102)) " & _
                            "AND (eaAsset.AssetIsConsumable = 1) AND (eaTransaction.TransactionTypeID = 4) AND (xContacts.ContactLastName LIKE @ContactLastName) AND (eaAssetCategory.AssetCategoryDescription LIKE @Category) " & _
                            "ORDER BY eaTransaction.TransactionTypeID DESC, eaTransaction.TransactionDate"


                    Dim oleCommand As New SqlCommand(strSql, SQLConnection)

                    With oleCommand
                        .Parameters.AddWithValue("@ContactLastName", gEmployeeString & "%")
                        .Parameters.AddWithValue("@Category", g_strCategory & "%")
                    End With

                    Dim oleDa As New SqlDataAdapter(oleCommand)
                    oleDa.Fill(dsData, "tTransactions")

                Case "Show Check Out"
                    strSql = "SELECT eaTransaction.TransactionID, eaTransaction.TransactionDate, eaTransaction.TransactionComments, " & _
                          "eaTransaction.TransactionAssignedType, eaTransaction.TransactionLocationFromID, eaTransaction.TransactionTypeID, " & _
                          "eaTransactionTypes.TransactionTypeDescription, eaAsset.AssetIsConsumable, xContacts.ContactFirstName, xContacts.ContactLastName, " & _
                          "eaLocation_1.LocationName AS LocationTo, eaLocation.LocationName AS LocationFrom, eaSite.SiteName AS SiteFrom, eaSite_1.SiteName AS SiteTo, eaAssetType.AssetTypeName, " & _
                          "eaAssetCategory.AssetCategoryDescription, eaAsset.AssetNo, eaAsset.AssetID, eaLocation_1.LocationID AS LocationToID, " & _
                          "eaLocation.LocationID AS LocationFromID " & _
                          "FROM eaSite AS eaSite_1 INNER JOIN eaLocation AS eaLocation_1 ON " & _
                          "eaSite_1.SiteID = eaLocation_1.SiteID RIGHT OUTER JOIN eaTransaction INNER JOIN eaTransactionTypes ON " & _
                          "eaTransaction.TransactionTypeID = eaTransactionTypes.TransactionTypeID INNER JOIN eaAsset ON eaTransaction.AssetID = eaAsset.AssetID INNER JOIN " & _
                          "xContacts ON eaTransaction.ContactID = xContacts.ContactID INNER JOIN eaAssetCategory INNER JOIN eaAssetType ON " & _
                          "eaAssetCategory.AssetCategoryID = eaAssetType.AssetCategoryID ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID LEFT OUTER JOIN eaSite INNER JOIN " & _
                          "eaLocation ON eaSite.SiteID = eaLocation.SiteID ON eaTransaction.TransactionLocationFromID = eaLocation.LocationID ON eaLocation_1.LocationID = eaTransaction.TransactionLocationToID " & _
                          "WHERE (eaTransaction.TransactionDate BETWEEN CONVERT(DATETIME, '" & Format(gdtFrom, "yyyy-MM-dd") & " 00:00:00', 102) AND CONVERT(DATETIME, '" & Format(gdtTo, "yyyy-MM-dd") & " 23:59:59', 102)) " & _
                          "AND (eaAsset.AssetIsConsumable = 1) AND (eaTransaction.TransactionTypeID = 3) AND (xContacts.ContactLastName LIKE @ContactLastName) AND (eaAssetCategory.AssetCategoryDescription LIKE @Category) " & _
                          "ORDER BY eaTransaction.TransactionTypeID DESC, eaTransaction.TransactionDate"


                    Dim oleCommand As New SqlCommand(strSql, SQLConnection)

                    With oleCommand
                        .Parameters.AddWithValue("@ContactLastName", gEmployeeString & "%")
                        .Parameters.AddWithValue("@Category", g_strCategory & "%")
                    End With

                    Dim oleDa As New SqlDataAdapter(oleCommand)
                    oleDa.Fill(dsData, "tTransactions")
            End Select

            ' Each query row becomes at most one dsReturn row, and the rows are added in the
            ' query's order.
            For Each dr1 As DataRow In dsData.Tables(0).Rows

                ' With no location chosen, every row is kept and the stock quantity is set to 0.
                If gLocationID = 0 Then
                    dr = dsReturn.Tables(0).NewRow
                    dr("TransactionDate") = dr1("TransactionDate")
                    dr("TransactionComments") = dr1("TransactionComments")
                    dr("TransactionAssignedType") = dr1("TransactionAssignedType")
                    dr("TransactionTypeDescription") = dr1("TransactionTypeDescription")
                    ' Type 3 rows take site, location, cost and unit from the from-location and
                    ' keep the contact. All other rows use the to-location and blank the contact.
                    If dr1("TransactionTypeID") = 3 Then
                        dr("SiteName") = dr1("SiteFrom")
                        dr("LocationName") = dr1("LocationFrom")
                        ' Two lookups per row on the same open connection, keyed by asset and
                        ' location.
                        dr("InventoryCost") = clsiInventory.GetCost(SQLConnection, dr1("AssetID"), dr1("LocationFromID"))
                        dr("InventoryUnit") = clsiInventory.GetUnit(SQLConnection, dr1("AssetID"), dr1("LocationFromID"))
                        dr("ContactLastName") = dr1("ContactLastName")
                        dr("ContactFirstName") = dr1("ContactFirstName")
                    Else
                        dr("SiteName") = dr1("SiteTo")
                        dr("LocationName") = dr1("LocationTo")
                        dr("InventoryCost") = clsiInventory.GetCost(SQLConnection, dr1("AssetID"), dr1("LocationToID"))
                        dr("InventoryUnit") = clsiInventory.GetUnit(SQLConnection, dr1("AssetID"), dr1("LocationToID"))
                        dr("ContactLastName") = ""
                        dr("ContactFirstName") = ""
                    End If
                    dr("AssetCategoryDescription") = dr1("AssetCategoryDescription")
                    dr("AssetTypeName") = dr1("AssetTypeName")
                    dr("AssetNo") = dr1("AssetNo")
                    ' Set to True without reading the query column. The WHERE in every query
                    ' already limits rows to AssetIsConsumable = 1.
                    dr("AssetIsConsumable") = True
                    dr("TransactionTypeID") = dr1("TransactionTypeID")
                    dr("InventoryInStockQty") = 0
                    dsReturn.Tables(0).Rows.Add(dr)
                Else
                    ' A missing location ID becomes -1 so the Integer comparison below never meets
                    ' DBNull. A row is kept if either end equals gLocationID.
                    If dr1("LocationToID") Is System.DBNull.Value Then
                        locationToId = -1
                    Else
                        locationToId = dr1("LocationToID")
                    End If

                    If dr1("LocationFromID") Is System.DBNull.Value Then
                        locationFromId = -1
                    Else
                        locationFromId = dr1("LocationFromID")
                    End If

                    ' Or evaluates both tests, and a match at either end keeps the row. With a
                    ' gLocationID of 7, a move from 7 to 9 and a move from 9 to 7 are kept, while
                    ' a move from 9 to 11 is dropped.
                    If locationToId = gLocationID Or locationFromId = gLocationID Then
                        dr = dsReturn.Tables(0).NewRow
                        dr("TransactionDate") = dr1("TransactionDate")
                        dr("TransactionComments") = dr1("TransactionComments")
                        dr("TransactionAssignedType") = dr1("TransactionAssignedType")
                        dr("TransactionTypeDescription") = dr1("TransactionTypeDescription")
                        ' Same per-type mapping as in the no-location path: type 3 reads
                        ' from-location values, and every other type reads to-location values.
                        If dr1("TransactionTypeID") = 3 Then
                            dr("SiteName") = dr1("SiteFrom")
                            dr("LocationName") = dr1("LocationFrom")
                            dr("InventoryCost") = clsiInventory.GetCost(SQLConnection, dr1("AssetID"), dr1("LocationFromID"))
                            dr("InventoryUnit") = clsiInventory.GetUnit(SQLConnection, dr1("AssetID"), dr1("LocationFromID"))
                            dr("ContactLastName") = dr1("ContactLastName")
                            dr("ContactFirstName") = dr1("ContactFirstName")
                        Else
                            dr("SiteName") = dr1("SiteTo")
                            dr("LocationName") = dr1("LocationTo")
                            dr("InventoryCost") = clsiInventory.GetCost(SQLConnection, dr1("AssetID"), dr1("LocationToID"))
                            dr("InventoryUnit") = clsiInventory.GetUnit(SQLConnection, dr1("AssetID"), dr1("LocationToID"))
                            dr("ContactLastName") = ""
                            dr("ContactFirstName") = ""
                        End If
                        dr("AssetCategoryDescription") = dr1("AssetCategoryDescription")
                        dr("AssetTypeName") = dr1("AssetTypeName")
                        dr("AssetNo") = dr1("AssetNo")
                        dr("AssetIsConsumable") = True
                        dr("TransactionTypeID") = dr1("TransactionTypeID")
                        ' In this path InventoryInStockQty stays DBNull, unlike the 0 set in the
                        ' no-location path.
                        dsReturn.Tables(0).Rows.Add(dr)
                    End If
                End If

            Next

        Catch ex As Exception
            ' Logged without being rethrown. The Load handler's consumable branch therefore goes
            ' on to rename and bind whatever rows were built.
            LogError("Error " & ex.Message)
        Finally
            ' Dispose also closes the connection that was opened at the start of this function.
            If Not SQLConnection Is Nothing Then SQLConnection.Dispose()
        End Try

        ' Whatever was added before an error is returned; the error is only logged.
        Return dsReturn
    End Function

End Class

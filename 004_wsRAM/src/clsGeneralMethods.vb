Imports System.Data.SqlClient
Imports System.Drawing
Imports System.IO

Namespace ZenlaRixBusinessFramework.DatabaseConfiguration

    ''' <summary>
    ''' General helpers shared by the screens: raw SQL on the application connection, input cleaning,
    ''' images to and from bytes, file imports (csv, Excel) and a few asset/transaction chores. All
    ''' members are Shared; some callers still create an instance first.
    ''' </summary>
    Partial Public Class clsGeneralMethods

#Region " SQL "

        ''' <summary>
        ''' Runs strSQL on gConnectionString and returns its rows in a DataSet whose first table is
        ''' named strTable.
        ''' </summary>
        Public Shared Function returnSQLDataset(ByVal strSQL As String, ByVal strTable As String) As DataSet
            Dim dsReturn As New DataSet
            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                Using da As New SqlDataAdapter(strSQL, cnn)
                    da.Fill(dsReturn, strTable)
                End Using
            End Using
            Return dsReturn
        End Function

        ''' <summary>
        ''' Runs a statement that returns no rows on gConnectionString.
        ''' </summary>
        Public Shared Function nonquerySQL(ByVal strSQL As String) As Integer
            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()
                Using cmd As New SqlCommand(strSQL, cnn)
                    Return cmd.ExecuteNonQuery()
                End Using
            End Using
        End Function

        ''' <summary>
        ''' Runs a parameterised statement and returns the first column of its first row (for
        ''' example an OUTPUT Inserted.ID), or Nothing when it returns no rows.
        ''' </summary>
        Public Shared Function ReturnIDSQL(ByVal strSQL As String, ByVal ParamArray aspParams() As SqlParameter) As Object
            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()
                Using cmd As New SqlCommand(strSQL, cnn)
                    If aspParams IsNot Nothing Then cmd.Parameters.AddRange(aspParams)
                    Dim objResult As Object = cmd.ExecuteScalar()
                    cmd.Parameters.Clear()
                    If objResult Is DBNull.Value Then Return Nothing
                    Return objResult
                End Using
            End Using
        End Function

        ''' <summary>
        ''' Fills a DataSet from a parameterised query; the table is named strTable.
        ''' </summary>
        Public Shared Function SqlDataSet(ByVal strSQL As String, ByVal strTable As String, ByVal ParamArray aspParams() As SqlParameter) As DataSet
            Dim dsReturn As New DataSet
            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                Using cmd As New SqlCommand(strSQL, cnn)
                    If aspParams IsNot Nothing Then cmd.Parameters.AddRange(aspParams)
                    Using da As New SqlDataAdapter(cmd)
                        da.Fill(dsReturn, If(String.IsNullOrEmpty(strTable), "Table", strTable))
                    End Using
                    cmd.Parameters.Clear()
                End Using
            End Using
            Return dsReturn
        End Function

        ''' <summary>
        ''' The first table of SqlDataSet.
        ''' </summary>
        Public Shared Function SqlDataTable(ByVal strSQL As String, ByVal strTable As String, ByVal ParamArray aspParams() As SqlParameter) As DataTable
            Return SqlDataSet(strSQL, strTable, aspParams).Tables(0)
        End Function

        ''' <summary>
        ''' True when a connection can be opened with strConnection.
        ''' </summary>
        Public Shared Function ConnectToDatabase(ByVal strConnection As String) As Boolean
            Try
                Using cnn As New SqlConnection(strConnection)
                    cnn.Open()
                    Return True
                End Using
            Catch ex As Exception
                LogError("ConnectToDatabase " & ex.Message)
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Returns the server (Data Source) of strConnection and puts its database (Initial Catalog)
        ''' into strDatabase. A part that is missing gives "".
        ''' </summary>
        Public Shared Function ExtractConnectionString(ByVal strConnection As String, Optional ByRef strDatabase As String = "") As String
            Dim strServer As String = ""
            strDatabase = ""
            If String.IsNullOrEmpty(strConnection) Then Return ""
            For Each strPart As String In Split(strConnection, ";")
                Dim intEquals As Integer = InStr(strPart, "=")
                If intEquals = 0 Then Continue For
                Select Case LCase(Trim(Left(strPart, intEquals - 1)))
                    Case "data source", "server"
                        strServer = Trim(Mid(strPart, intEquals + 1))
                    Case "initial catalog", "database"
                        strDatabase = Trim(Mid(strPart, intEquals + 1))
                End Select
            Next
            Return strServer
        End Function

#End Region

#Region " Text and images "

        ''' <summary>
        ''' Removes what must not reach a SQL text or a notes field from typed input: quotes,
        ''' semicolons and control characters (line breaks become spaces), then trims.
        ''' For example "  O'Neil;" gives "ONeil".
        ''' </summary>
        Public Shared Function CleanInput(ByVal strInput As String) As String
            If strInput Is Nothing Then Return ""
            Dim sbClean As New System.Text.StringBuilder(strInput.Length)
            For Each chrInput As Char In strInput
                Select Case chrInput
                    Case "'"c, """"c, ";"c
                    Case ControlChars.Cr, ControlChars.Lf, ControlChars.Tab
                        sbClean.Append(" "c)
                    Case Else
                        If Not Char.IsControl(chrInput) Then sbClean.Append(chrInput)
                End Select
            Next
            Return sbClean.ToString().Trim()
        End Function

        ''' <summary>
        ''' Builds an Image from stored picture bytes; Nothing when there are none.
        ''' </summary>
        Public Shared Function GetImageFromByteArray(ByVal objBytes As Object) As Image
            Dim abytImage As Byte() = TryCast(objBytes, Byte())
            If abytImage Is Nothing OrElse abytImage.Length = 0 Then Return Nothing
            Using msImage As New MemoryStream(abytImage)
                ' The stream is closed on return, so the image is copied into a Bitmap of its own.
                Return New Bitmap(Image.FromStream(msImage))
            End Using
        End Function

        ''' <summary>
        ''' Reads a file into bytes, starting intOffset bytes into it.
        ''' </summary>
        Public Shared Function ReadImageToByteArray(ByVal strFile As String, ByVal intOffset As Integer) As Byte()
            Dim abytFile As Byte() = File.ReadAllBytes(strFile)
            If intOffset <= 0 Then Return abytFile
            If intOffset >= abytFile.Length Then Return New Byte() {}
            Dim abytPart(abytFile.Length - intOffset - 1) As Byte
            Array.Copy(abytFile, intOffset, abytPart, 0, abytPart.Length)
            Return abytPart
        End Function

#End Region

#Region " Imports "

        ''' <summary>
        ''' Reads a delimited text file into a DataSet with one table named strTable. The first line
        ''' gives the column names; fields may be enclosed in double quotes.
        ''' </summary>
        Public Shared Function ConvertcsvToDataset(ByVal strFile As String, ByVal strTable As String, ByVal strDelimiter As String) As DataSet
            Dim dsReturn As New DataSet
            Dim dtTable As DataTable = dsReturn.Tables.Add(strTable)
            Using tfpParser As New Microsoft.VisualBasic.FileIO.TextFieldParser(strFile)
                tfpParser.TextFieldType = Microsoft.VisualBasic.FileIO.FieldType.Delimited
                tfpParser.SetDelimiters(strDelimiter)
                tfpParser.HasFieldsEnclosedInQuotes = True
                If tfpParser.EndOfData Then Return dsReturn
                For Each strHeader As String In tfpParser.ReadFields()
                    dtTable.Columns.Add(UniqueColumnName(dtTable, Trim(strHeader)))
                Next
                While Not tfpParser.EndOfData
                    Dim astrFields As String() = tfpParser.ReadFields()
                    If astrFields Is Nothing Then Continue While
                    Dim drRow As DataRow = dtTable.NewRow()
                    For intField As Integer = 0 To Math.Min(astrFields.Length, dtTable.Columns.Count) - 1
                        drRow(intField) = astrFields(intField)
                    Next
                    dtTable.Rows.Add(drRow)
                End While
            End Using
            Return dsReturn
        End Function

        ''' <summary>
        ''' Reads one sheet of an .xls or .xlsx workbook (the first sheet when strSheet is empty) into
        ''' a DataSet; the first row gives the column names.
        ''' </summary>
        Public Shared Function ReadExcelIntoDataset(ByVal strFile As String, ByVal strSheet As String) As DataSet
            Dim dsReturn As New DataSet
            Using fsFile As FileStream = File.Open(strFile, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                Using erReader As ExcelDataReader.IExcelDataReader = ExcelDataReader.ExcelReaderFactory.CreateReader(fsFile)
                    Do
                        If String.IsNullOrEmpty(strSheet) OrElse String.Equals(erReader.Name, strSheet, StringComparison.OrdinalIgnoreCase) Then
                            Dim dtTable As DataTable = dsReturn.Tables.Add(erReader.Name)
                            Dim blnHeader As Boolean = True
                            While erReader.Read()
                                If blnHeader Then
                                    For intField As Integer = 0 To erReader.FieldCount - 1
                                        Dim objName As Object = erReader.GetValue(intField)
                                        dtTable.Columns.Add(UniqueColumnName(dtTable, If(objName Is Nothing, "", Trim(CStr(objName)))), GetType(Object))
                                    Next
                                    blnHeader = False
                                Else
                                    Dim drRow As DataRow = dtTable.NewRow()
                                    For intField As Integer = 0 To Math.Min(erReader.FieldCount, dtTable.Columns.Count) - 1
                                        Dim objValue As Object = erReader.GetValue(intField)
                                        drRow(intField) = If(objValue, DBNull.Value)
                                    Next
                                    dtTable.Rows.Add(drRow)
                                End If
                            End While
                            Exit Do
                        End If
                    Loop While erReader.NextResult()
                End Using
            End Using
            Return dsReturn
        End Function

        Private Shared Function UniqueColumnName(ByVal dtTable As DataTable, ByVal strName As String) As String
            If String.IsNullOrEmpty(strName) Then strName = "Column" & (dtTable.Columns.Count + 1)
            Dim strUnique As String = strName
            Dim intSuffix As Integer = 1
            While dtTable.Columns.Contains(strUnique)
                strUnique = strName & intSuffix
                intSuffix += 1
            End While
            Return strUnique
        End Function

        ''' <summary>
        ''' True when dsData holds a first table with named columns and at least one row to import as
        ''' strType; the reason for a False is logged.
        ''' </summary>
        Public Shared Function CheckDataImport(ByVal dsData As DataSet, ByVal strType As String) As Boolean
            If dsData Is Nothing OrElse dsData.Tables.Count = 0 Then
                LogError("CheckDataImport " & strType & ": no data")
                Return False
            End If
            Dim dtData As DataTable = dsData.Tables(0)
            If dtData.Columns.Count = 0 OrElse dtData.Rows.Count = 0 Then
                LogError("CheckDataImport " & strType & ": the file has no rows")
                Return False
            End If
            Return True
        End Function

#End Region

#Region " Assets and transactions "

        ''' <summary>
        ''' Whole days from dateFrom to dateTo (negative when dateTo is earlier); times are ignored.
        ''' </summary>
        Public Shared Function GetNumberOfDaysBetween(ByVal dateFrom As Date, ByVal dateTo As Date) As Long
            Return DateDiff(DateInterval.Day, dateFrom.Date, dateTo.Date)
        End Function

        ''' <summary>
        ''' True when the inventory record holds at least intQty in stock.
        ''' </summary>
        Public Shared Function CheckIfHaveEnoughQty(ByVal lngInventoryID As Long, ByVal intQty As Integer) As Boolean
            Dim dsStock As DataSet = SqlDataSet("SELECT InventoryInStockQty FROM iInventory WHERE (InventoryID = @InventoryID)", "iInventory", New SqlParameter("@InventoryID", lngInventoryID))
            If dsStock.Tables(0).Rows.Count = 0 OrElse IsDBNull(dsStock.Tables(0).Rows(0).Item("InventoryInStockQty")) Then Return False
            Return CInt(dsStock.Tables(0).Rows(0).Item("InventoryInStockQty")) >= intQty
        End Function

        ''' <summary>
        ''' Leaves one current transaction per asset: its latest Check Out (by date, then ID), as TransactionInsert marks them. The
        ''' reports join eaTransaction on TransactionIsCurrent = 1.
        ''' </summary>
        Public Shared Sub MarkCurrentTransactions()
            nonquerySQL("UPDATE t SET TransactionIsCurrent = CASE WHEN t.TransactionID = (" & _
                        "SELECT TOP 1 l.TransactionID FROM eaTransaction l WHERE l.AssetID = t.AssetID AND l.TransactionTypeID IN (SELECT TransactionTypeID FROM eaTransactionTypes WHERE TransactionTypeNo = N'3') " & _
                        "ORDER BY l.TransactionDate DESC, l.TransactionID DESC) THEN 1 ELSE 0 END FROM eaTransaction t")
        End Sub

        ''' <summary>
        ''' Brings every asset's depreciation up to today, straight line by month: the current value is
        ''' the purchase cost less the monthly amount for each whole month since the begin date, never
        ''' below the salvage value.
        ''' </summary>
        Public Shared Sub CalculateDepreciation()
            nonquerySQL("UPDATE eaDepreciation SET DepreciationCurrentValue = CASE " & _
                        "WHEN DepreciationPurchaseCost - ISNULL(DepreciationValueByMonth, 0) * DATEDIFF(month, DepreciationBeginDate, GETDATE()) < ISNULL(DepreciationSalvageValue, 0) " & _
                        "THEN ISNULL(DepreciationSalvageValue, 0) " & _
                        "ELSE DepreciationPurchaseCost - ISNULL(DepreciationValueByMonth, 0) * DATEDIFF(month, DepreciationBeginDate, GETDATE()) END, " & _
                        "DepreciationLastDepreciationDate = GETDATE() " & _
                        "WHERE DepreciationBeginDate IS NOT NULL AND DepreciationBeginDate <= GETDATE() AND DepreciationPurchaseCost IS NOT NULL")
        End Sub

#End Region

    End Class

End Namespace

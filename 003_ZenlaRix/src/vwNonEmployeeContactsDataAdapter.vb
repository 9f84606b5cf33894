''' <summary>
''' Reads contact rows joined with their salutation from SQL Server into the typed
''' vwNonEmployeeContactsDataSet, keeps only contacts whose CompanyID differs from a given company
''' ID, and exposes this through IDataAdapter as a read-only adapter. Fill and FillPage store the
''' company ID, rebuild the ORDER BY text from the Order list, and hand off to executePrivate.
''' executePrivate builds the SELECT (whole, TOP n, or a skip-and-take page), runs it and copies
''' each reader row into a new xContacts row. GetRecordCount and the paging branch share
''' GetInternalRecordCount for the total. Per-call state lives in fields that Initialize resets at
''' the start of each Fill, and Cleanup disposes the data store after each fill or count.
''' </summary>
Public Class vwNonEmployeeContactsDataAdapter
    Implements IDataAdapter
    Implements IvwNonEmployeeContactsDataAdapter

    ''' <summary>
    ''' The transaction is passed to GetReadWriteConnection on each fill or count. When it is left
    ''' Nothing, Initialize fills it from the thread's named data slot, but only on the Fill and
    ''' FillPage paths.
    ''' </summary>
    Public Property Transaction() As IDbTransaction
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal Value As IDbTransaction)
            daCurrentTransaction = Value
        End Set
    End Property

    ''' <summary>
    ''' Holds OrderAttribute items, in priority order, that GetOrderString turns into the ORDER BY
    ''' clause. The constructor starts it empty, and Fill and FillPage reread it on every call, so
    ''' changes made between fills take effect.
    ''' </summary>
    Public Property [Order]() As ArrayList
        Get
            Return orderArray
        End Get
        Set(ByVal Value As ArrayList)
            orderArray = Value
        End Set
    End Property

    ''' <summary>
    ''' Builds the ORDER BY clause by walking ListOrder: the first item is prefixed with " ORDER BY
    ''' " and each later one with ", ". An item gets DESC when its OrderAttributeAscending differs
    ''' from AscendingOrder, so passing False flips every direction. Example: [LastName ascending,
    ''' FirstName descending] with True gives " ORDER BY  TM1.[ContactLastName],
    ''' TM1.[ContactFirstName] DESC"; with False, LastName gets DESC and FirstName none. An empty
    ''' list yields an empty string, so no ORDER BY is appended.
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim strOrder As String = ""
        Dim comma As String = ""
        If (ListOrder.Count > 0) Then
            comma = " ORDER BY "
        End If
        Dim currentOrder As OrderAttribute
        ' The For Each converts each element to OrderAttribute, so any other object in the list
        ' raises InvalidCastException here.
        For Each currentOrder In ListOrder
            If (currentOrder.OrderAttributeAscending = AscendingOrder) Then
                strOrder = strOrder & comma & " " & currentOrder.OrderAttributeString
            Else
                strOrder = strOrder & comma & " " & currentOrder.OrderAttributeString & " DESC"
            End If
            comma = ", "
        Next currentOrder
        Return strOrder
    End Function

    ''' <summary>
    ''' Lists the sortable columns. Each value is used as an index into attributeNames, so both must
    ''' keep the same order and the same count of 16.
    ''' </summary>
    Public Enum Attribute As Integer
        ContactID
        ContactCode
        ContactPosition
        ContactFirstName
        ContactLastName
        ContactInitials
        ContactPhone1
        ContactPhone2
        ContactMobile
        ContactFax
        ContactEmail
        ContactNote
        ContactIsActive
        SalutationName
        CompanyID
        DepartmentID
    End Enum

    ''' <summary>
    ''' Describes one sort key: the enum value, the direction, and the column expression looked up
    ''' from attributeNames when the key is built.
    ''' </summary>
    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String
        Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            Me.OrderAttributeString = attributeNames(orderAttributeName)
        End Sub
        ''' <summary>
        ''' This single-argument form sorts ascending.
        ''' </summary>
        Public Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = attributeNames(orderAttributeName)
        End Sub
    End Class

    ''' <summary>
    ''' Receives the rows for the current fill; each Fill and FillPage overload sets it before
    ''' executePrivate runs.
    ''' </summary>
    Private vwNonEmployeeContactsSet As vwNonEmployeeContactsDataSet
    Private daCurrentTransaction As IDbTransaction
    ''' <summary>
    ''' filterCondition keeps the text given to Filter, and filterString is the form returned by
    ''' QueryHelper.AddFilterString that executePrivate places after WHERE.
    ''' </summary>
    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    Private orderString As String
    Private reverseOrderString As String
    Private orderArray As ArrayList
    ''' <summary>
    ''' A one-element parameter array holding the company ID, created on first use; the
    ''' parameterless Fill and FillPage overloads read the ID back from it.
    ''' </summary>
    Private fillDataParameters() As System.Data.Common.DbParameter
    Private rowxContacts As vwNonEmployeeContactsDataSet.xContactsRow
    Private AV8intComp As Integer
    ''' <summary>
    ''' m_RecordCount holds the last COUNT result, and m_TopRowCount the number of rows left for the
    ''' requested page.
    ''' </summary>
    Private m_RecordCount, m_TopRowCount As Integer
    Private m_ContactID As Long
    Private m_CompanyID As Long
    Private m_DepartmentID As Long
    Private m_SalutationID As Long
    Private scmdbuf As String
    Private m_WhereString As String
    Private sWhereSep As String
    ''' <summary>
    ''' Each dsDefault.Db getter sets the null flag for its column. A True flag makes the row column
    ''' DBNull instead of the placeholder in the value field.
    ''' </summary>
    Private m__ContactIDIsNull As Boolean
    Private m__ContactCodeIsNull As Boolean
    Private m__ContactPositionIsNull As Boolean
    Private m__ContactFirstNameIsNull As Boolean
    Private m__ContactLastNameIsNull As Boolean
    Private m__ContactInitialsIsNull As Boolean
    Private m__ContactPhone1IsNull As Boolean
    Private m__ContactPhone2IsNull As Boolean
    Private m__ContactMobileIsNull As Boolean
    Private m__ContactFaxIsNull As Boolean
    Private m__ContactEmailIsNull As Boolean
    Private m__ContactNoteIsNull As Boolean
    Private m__ContactIsActiveIsNull As Boolean
    Private m_ContactIsActive As Boolean
    Private m__SalutationNameIsNull As Boolean
    Private m__CompanyIDIsNull As Boolean
    Private m__DepartmentIDIsNull As Boolean
    Private m__SalutationIDIsNull As Boolean
    Private m_ContactCode As String
    Private m_ContactPosition As String
    Private m_ContactFirstName As String
    Private m_ContactLastName As String
    Private m_ContactInitials As String
    Private m_ContactPhone1 As String
    Private m_ContactPhone2 As String
    Private m_ContactMobile As String
    Private m_ContactFax As String
    Private m_ContactEmail As String
    Private m_ContactNote As String
    Private m_SalutationName As String
    Private dsDefault As Deklarit.Data.DataStore
    Private resourceManager As System.Resources.ResourceManager
    Private resourceManagerTables As System.Resources.ResourceManager

    ''' <summary>
    ''' The Select1 command and reader serve the COUNT query, and the Select2 pair serves the row
    ''' query.
    ''' </summary>
    Private connDefault As Deklarit.Data.ReadWriteConnection
    Private cmxContactsSelect1 As Deklarit.Data.ReadWriteCommand
    Private xContactsSelect1 As System.Data.IDataReader
    Private cmxContactsSelect2 As Deklarit.Data.ReadWriteCommand
    Private xContactsSelect2 As System.Data.IDataReader

    ''' <summary>
    ''' Builds the data store for SQL Server from the configured connection string and the
    ''' transaction slot name. Order starts empty, so both order strings start empty.
    ''' </summary>
    Public Sub New()
        dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        Init_order_Xcontacts()
        orderString = GetOrderString([Order], True)
        reverseOrderString = GetOrderString([Order], False)
    End Sub

    ''' <summary>
    ''' The getter always returns Passthrough and the setter discards its value, so the action
    ''' cannot be changed.
    ''' </summary>
    Public Property MissingMappingAction() As MissingMappingAction Implements IDataAdapter.MissingMappingAction
        Get
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As MissingMappingAction)
        End Set
    End Property

    ''' <summary>
    ''' The getter always returns Ignore and the setter discards its value.
    ''' </summary>
    Public Property MissingSchemaAction() As MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
        Get
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As MissingSchemaAction)
        End Set
    End Property

    ''' <summary>
    ''' Each read returns a new, empty collection, so mappings added to it do not persist and Fill
    ''' does not use them.
    ''' </summary>
    ReadOnly Property TableMappings() As ITableMappingCollection Implements IDataAdapter.TableMappings
        Get
            Return New System.Data.Common.DataTableMappingCollection
        End Get
    End Property

    ''' <summary>
    ''' Returns the tables already in dataSet without changing them; schemaType is not consulted and
    ''' nothing is read from the database.
    ''' </summary>
    Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
        ' With zero tables, Count - 1 is -1, which declares an empty array.
        Dim dataTables(dataSet.Tables.Count - 1) As DataTable
        dataSet.Tables.CopyTo(dataTables, 0)
        Return dataTables
    End Function

    ''' <summary>
    ''' The adapter is read-only: any Update call throws.
    ''' </summary>
    Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update
        Throw New System.InvalidOperationException
    End Function

    ''' <summary>
    ''' On first call, creates the single Int32 parameter intCompanyID through the SqlClient
    ''' provider factory. Its Value stays unset until SetFillParameters or a caller assigns it.
    ''' </summary>
    Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
        If (fillDataParameters Is Nothing) Then
            Dim paramintCompanyID As System.Data.Common.DbParameter = System.Data.Common.DbProviderFactories.GetFactory("System.Data.SqlClient").CreateParameter
            paramintCompanyID.ParameterName = "intCompanyID"
            paramintCompanyID.DbType = DbType.Int32
            fillDataParameters = New System.Data.Common.DbParameter() {paramintCompanyID}
        End If
        Return fillDataParameters
    End Function
    ''' <summary>
    ''' Makes sure the parameter array exists, then stores the company ID so a later parameterless
    ''' Fill or FillPage can reuse it.
    ''' </summary>
    Private Sub SetFillParameters(ByVal intCompanyID As Integer)
        If (fillDataParameters Is Nothing) Then
            GetFillParameters()
        End If
        fillDataParameters(0).Value = intCompanyID
    End Sub
    ''' <summary>
    ''' Loads every matching row, because a maxRows of -1 lifts the row limit in executePrivate.
    ''' Returns 0, not the number of rows added.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As vwNonEmployeeContactsDataSet, ByVal intCompanyID As Integer) As Integer Implements IvwNonEmployeeContactsDataAdapter.Fill
        ' Initialize resets state and may pick up the thread's transaction, so it must run before
        ' GetReadWriteConnection, which receives that transaction.
        Initialize()
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        Me.vwNonEmployeeContactsSet = dataSet
        Me.SetFillParameters(intCompanyID)
        AV8intComp = intCompanyID
        orderString = GetOrderString([Order], True)
        reverseOrderString = GetOrderString([Order], False)
        ' The Finally disposes the data store even if the query or the row copy throws.
        Try
            executePrivate(0, -1)
        Finally
            Cleanup()
        End Try
        Return 0
    End Function
    ''' <summary>
    ''' Follows the same steps as Fill, but passes startRow (the zero-based count of rows to skip)
    ''' and maxRows (the page size) to executePrivate.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As vwNonEmployeeContactsDataSet, ByVal intCompanyID As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwNonEmployeeContactsDataAdapter.FillPage
        Initialize()
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        Me.vwNonEmployeeContactsSet = dataSet
        Me.SetFillParameters(intCompanyID)
        AV8intComp = intCompanyID
        orderString = GetOrderString([Order], True)
        reverseOrderString = GetOrderString([Order], False)
        Try
            executePrivate(startRow, maxRows)
        Finally
            Cleanup()
        End Try
        Return 0
    End Function
    ''' <summary>
    ''' Returns the number of contact rows whose CompanyID differs from intCompanyID and that have a
    ''' matching salutation. It also stores intCompanyID for the parameterless fill overloads, and
    ''' unlike Fill it does not call Initialize.
    ''' </summary>
    Public Overridable Function GetRecordCount(ByVal intCompanyID As Integer) As Integer Implements IvwNonEmployeeContactsDataAdapter.GetRecordCount
        Try
            Me.SetFillParameters(intCompanyID)
            Return GetInternalRecordCount(intCompanyID)
        Finally
            Cleanup()
        End Try
    End Function
    ''' <summary>
    ''' Runs SELECT COUNT(*) over the same join and company condition and keeps the result in
    ''' m_RecordCount. GetRecordCount and the paging branch of executePrivate both use it.
    ''' </summary>
    Private Function GetInternalRecordCount(ByVal intCompanyID As Integer) As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        Dim whereString As String = " WHERE T1.[CompanyID] <> @intCompanyID"
        scmdbuf = "SELECT COUNT(*) FROM ([xContacts] T1 INNER JOIN [xSalutation] T2 ON T2.[SalutationID] = T1.[SalutationID])" & whereString & "  "
        cmxContactsSelect1 = connDefault.GetCommand(scmdbuf, False)
        ' Adds @intCompanyID only when the command carries no parameters, which avoids adding a
        ' second copy before position 0 is set below.
        If (cmxContactsSelect1.IDbCommand.Parameters.Count = 0) Then
            cmxContactsSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@intCompanyID", DbType.Int32))
        End If
        cmxContactsSelect1.SetParameter(0, intCompanyID)
        cmxContactsSelect1.ErrorMask = (cmxContactsSelect1.ErrorMask Or Deklarit.Data.ErrorMask.NotFound)
        xContactsSelect1 = cmxContactsSelect1.FetchData
        ' A null first column is counted as 0.
        If (xContactsSelect1.IsDBNull(0)) Then
            m_RecordCount = 0
        Else
            m_RecordCount = xContactsSelect1.GetInt32(0)
        End If
        xContactsSelect1.Close()
        Return m_RecordCount
    End Function

    ''' <summary>
    ''' Serves as the IDataAdapter entry point. A typed set is filled directly; any other DataSet
    ''' gets a fresh typed set that is filled and then merged in, returning 0. Both routes need a
    ''' company ID stored beforehand.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IvwNonEmployeeContactsDataAdapter.Fill
        Me.vwNonEmployeeContactsSet = TryCast(dataSet, vwNonEmployeeContactsDataSet)
        If (Not (Me.vwNonEmployeeContactsSet) Is Nothing) Then
            Return Fill(Me.vwNonEmployeeContactsSet)
        Else
            Me.vwNonEmployeeContactsSet = New vwNonEmployeeContactsDataSet
            Fill(Me.vwNonEmployeeContactsSet)
            dataSet.Merge(Me.vwNonEmployeeContactsSet)
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Pages the same way as Fill: a typed set is paged directly, and any other DataSet receives a
    ''' merged copy of a freshly paged typed set.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwNonEmployeeContactsDataAdapter.FillPage
        Me.vwNonEmployeeContactsSet = TryCast(dataSet, vwNonEmployeeContactsDataSet)
        If (Not (Me.vwNonEmployeeContactsSet) Is Nothing) Then
            Return FillPage(Me.vwNonEmployeeContactsSet, startRow, maxRows)
        Else
            Me.vwNonEmployeeContactsSet = New vwNonEmployeeContactsDataSet
            FillPage(Me.vwNonEmployeeContactsSet, startRow, maxRows)
            dataSet.Merge(Me.vwNonEmployeeContactsSet)
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Uses the company ID stored in the parameter by an earlier SetFillParameters, or by a caller
    ''' through GetFillParameters. Throws ArgumentException when the parameter array was never
    ''' created. The value goes through ToString and Int32.Parse, so it must hold an integer.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As vwNonEmployeeContactsDataSet) As Integer Implements IvwNonEmployeeContactsDataAdapter.Fill
        If (Not (fillDataParameters) Is Nothing) Then
            Fill(dataSet, Int32.Parse(fillDataParameters(0).Value.ToString))
        Else
            Throw New System.ArgumentException
        End If
        Return 0
    End Function

    Public Overridable Function FillPage(ByVal dataSet As vwNonEmployeeContactsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwNonEmployeeContactsDataAdapter.FillPage
        If (Not (fillDataParameters) Is Nothing) Then
            FillPage(dataSet, Int32.Parse(fillDataParameters(0).Value.ToString), startRow, maxRows)
        Else
            Throw New System.ArgumentException
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Builds one of three queries from maxRows and startRow, binds the company ID, and copies the
    ''' fetched rows into xContacts, at most maxRows of them.
    ''' </summary>
    Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)
        ' filterString sits right after WHERE, ahead of the company condition. When Filter was
        ' never set it is Nothing, which concatenates as an empty string, leaving only the company
        ' condition.
        Me.m_WhereString = " WHERE " & filterString & "  TM1.[CompanyID] <> @intCompanyID"
        ' A negative maxRows means no limit; Fill passes -1.
        If (maxRows >= 0) Then
            ' For the first page, TOP maxRows with the current order is enough.
            If (startRow = 0) Then
                Me.scmdbuf = ("SELECT TOP " & maxRows.ToString() & "  TM1.[ContactID], TM1.[ContactCode], TM1.[ContactPosition], TM1.[ContactFirstName], TM1.[ContactLastName], TM1.[ContactInitials], TM1.[ContactPhone1], TM1.[ContactPhone2], TM1.[ContactMobile], TM1.[ContactFax], TM1.[ContactEmail], TM1.[ContactNote], TM1.[ContactIsActive], T2.[SalutationName], TM1.[CompanyID], TM1.[DepartmentID], TM1.[SalutationID] FROM ([xContacts] TM1 INNER JOIN [xSalutation] T2 ON T2.[SalutationID] = TM1.[SalutationID])" & Me.m_WhereString & Me.orderString & "")
            Else
                ' Picks the connector for the extra NOT IN condition: WHERE when the where string
                ' is blank, AND when it already holds conditions.
                If (String.Compare(Me.m_WhereString.TrimEnd(New Char(0) {" "c}), "".TrimEnd(New Char(0) {" "c}), False, System.Globalization.CultureInfo.CurrentCulture) = 0) Then
                    Me.sWhereSep = " WHERE "
                Else
                    Me.sWhereSep = " AND "
                End If
                Dim intTotalRows As Integer = GetInternalRecordCount(AV8intComp)
                ' Clips the page size to the rows that remain. Example: with 25 rows in total,
                ' startRow 20 and maxRows 10, 25 < 30 but 25 >= 20, so 5 rows remain; with
                ' startRow 30 the result is 0.
                Me.m_TopRowCount = CInt(IIf((intTotalRows >= (startRow + maxRows)), maxRows, IIf((intTotalRows >= startRow), (intTotalRows - startRow), 0)))
                ' No rows remain, so no query runs; the Finally in FillPage still calls Cleanup.
                If (Me.m_TopRowCount = 0) Then
                    Exit Sub
                End If
                ' Builds a skip-and-take page in three levels. The innermost query picks the first
                ' startRow ContactIDs in order, the middle query takes the next maxRows IDs not
                ' among them, and the outer query returns those rows' columns in the same order.
                ' Example: startRow 20 and maxRows 10 return the 21st to 30th rows. The same
                ' orderString is used at each level so that the skipped set and the page line up.
                Me.scmdbuf = ("SELECT TM1.[ContactID], TM1.[ContactCode], TM1.[ContactPosition], TM1.[ContactFirstName], TM1.[ContactLastName], TM1.[ContactInitials], TM1.[ContactPhone1], TM1.[ContactPhone2], TM1.[ContactMobile], TM1.[ContactFax], TM1.[ContactEmail], TM1.[ContactNote], TM1.[ContactIsActive], T2.[SalutationName], TM1.[CompanyID], TM1.[DepartmentID], TM1.[SalutationID] FROM ([xContacts] TM1 INNER JOIN [xSalutation] T2 ON T2.[SalutationID] = TM1.[SalutationID])" & " WHERE TM1.[ContactID] IN " & "( " & "SELECT TOP " & maxRows.ToString() & " TM1.[ContactID] " & " FROM ([xContacts] TM1 INNER JOIN [xSalutation] T2 ON T2.[SalutationID] = TM1.[SalutationID])" & Me.m_WhereString & sWhereSep & "TM1.[ContactID] NOT IN " & "( SELECT TOP " & startRow.ToString() & " TM1.[ContactID] " & " FROM ([xContacts] TM1 INNER JOIN [xSalutation] T2 ON T2.[SalutationID] = TM1.[SalutationID])" & Me.m_WhereString & Me.orderString & ")" & Me.orderString & ")" & Me.orderString & "")
            End If
        Else
            ' The unpaged query returns every matching row in the current order.
            Me.scmdbuf = ("SELECT TM1.[ContactID], TM1.[ContactCode], TM1.[ContactPosition], TM1.[ContactFirstName], TM1.[ContactLastName], TM1.[ContactInitials], TM1.[ContactPhone1], TM1.[ContactPhone2], TM1.[ContactMobile], TM1.[ContactFax], TM1.[ContactEmail], TM1.[ContactNote], TM1.[ContactIsActive], T2.[SalutationName], TM1.[CompanyID], TM1.[DepartmentID], TM1.[SalutationID] FROM ([xContacts] TM1 INNER JOIN [xSalutation] T2 ON T2.[SalutationID] = TM1.[SalutationID])" & Me.m_WhereString & Me.orderString & " ")
        End If
        Me.cmxContactsSelect2 = connDefault.GetCommand(Me.scmdbuf, False)
        If (Me.cmxContactsSelect2.IDbCommand.Parameters.Count = 0) Then
            Me.cmxContactsSelect2.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@intCompanyID", System.Data.DbType.Int32))
        End If
        ' The parameter is bound from AV8intComp, not from fillDataParameters.
        Me.cmxContactsSelect2.SetParameter(0, AV8intComp)
        Me.cmxContactsSelect2.ErrorMask = (Me.cmxContactsSelect2.ErrorMask Or Deklarit.Data.ErrorMask.NotFound)
        Me.xContactsSelect2 = Me.cmxContactsSelect2.FetchData
        Dim rowCount As Integer = 0
        ' The current row is read before Read advances, so this relies on FetchData leaving the
        ' reader on the first row with HasMoreRows set. rowCount never equals -1, so an unpaged
        ' fill runs until the rows run out.
        Do While (Me.cmxContactsSelect2.HasMoreRows AndAlso (rowCount <> maxRows))
            ' The ordinals follow the SELECT list, from 0 for ContactID to 16 for SalutationID,
            ' and each getter also sets its column's null flag.
            Me.m_ContactID = Me.dsDefault.Db.GetInt64(Me.xContactsSelect2, 0, Me.m__ContactIDIsNull)
            Me.m_ContactCode = Me.dsDefault.Db.GetString(Me.xContactsSelect2, 1, Me.m__ContactCodeIsNull)
            Me.m_ContactPosition = Me.dsDefault.Db.GetString(Me.xContactsSelect2, 2, Me.m__ContactPositionIsNull)
            Me.m_ContactFirstName = Me.dsDefault.Db.GetString(Me.xContactsSelect2, 3, Me.m__ContactFirstNameIsNull)
            Me.m_ContactLastName = Me.dsDefault.Db.GetString(Me.xContactsSelect2, 4, Me.m__ContactLastNameIsNull)
            Me.m_ContactInitials = Me.dsDefault.Db.GetString(Me.xContactsSelect2, 5, Me.m__ContactInitialsIsNull)
            Me.m_ContactPhone1 = Me.dsDefault.Db.GetString(Me.xContactsSelect2, 6, Me.m__ContactPhone1IsNull)
            Me.m_ContactPhone2 = Me.dsDefault.Db.GetString(Me.xContactsSelect2, 7, Me.m__ContactPhone2IsNull)
            Me.m_ContactMobile = Me.dsDefault.Db.GetString(Me.xContactsSelect2, 8, Me.m__ContactMobileIsNull)
            Me.m_ContactFax = Me.dsDefault.Db.GetString(Me.xContactsSelect2, 9, Me.m__ContactFaxIsNull)
            Me.m_ContactEmail = Me.dsDefault.Db.GetString(Me.xContactsSelect2, 10, Me.m__ContactEmailIsNull)
            Me.m_ContactNote = Me.dsDefault.Db.GetString(Me.xContactsSelect2, 11, Me.m__ContactNoteIsNull)
            Me.m_ContactIsActive = Me.dsDefault.Db.GetBoolean(Me.xContactsSelect2, 12, Me.m__ContactIsActiveIsNull)
            Me.m_SalutationName = Me.dsDefault.Db.GetString(Me.xContactsSelect2, 13, Me.m__SalutationNameIsNull)
            Me.m_CompanyID = Me.dsDefault.Db.GetInt64(Me.xContactsSelect2, 14, Me.m__CompanyIDIsNull)
            Me.m_DepartmentID = Me.dsDefault.Db.GetInt64(Me.xContactsSelect2, 15, Me.m__DepartmentIDIsNull)
            Me.m_SalutationID = Me.dsDefault.Db.GetInt64(Me.xContactsSelect2, 16, Me.m__SalutationIDIsNull)
            Me.m_SalutationName = Me.dsDefault.Db.GetString(Me.xContactsSelect2, 13, Me.m__SalutationNameIsNull)
            ' Each reader row becomes a new typed row. IIf evaluates both branches and stores
            ' DBNull in a column whose null flag is set.
            Me.rowxContacts = Me.vwNonEmployeeContactsSet.xContacts.NewxContactsRow
            Me.rowxContacts.Item("ContactID") = iif(((Me.m__ContactIDIsNull) _
                            = True), System.Convert.DBNull, Me.m_ContactID)
            Me.rowxContacts.Item("ContactCode") = iif(((Me.m__ContactCodeIsNull) _
                            = True), System.Convert.DBNull, Me.m_ContactCode)
            Me.rowxContacts.Item("ContactPosition") = iif(((Me.m__ContactPositionIsNull) _
                            = True), System.Convert.DBNull, Me.m_ContactPosition)
            Me.rowxContacts.Item("ContactFirstName") = iif(((Me.m__ContactFirstNameIsNull) _
                            = True), System.Convert.DBNull, Me.m_ContactFirstName)
            Me.rowxContacts.Item("ContactLastName") = iif(((Me.m__ContactLastNameIsNull) _
                            = True), System.Convert.DBNull, Me.m_ContactLastName)
            Me.rowxContacts.Item("ContactInitials") = iif(((Me.m__ContactInitialsIsNull) _
                            = True), System.Convert.DBNull, Me.m_ContactInitials)
            Me.rowxContacts.Item("ContactPhone1") = iif(((Me.m__ContactPhone1IsNull) _
                            = True), System.Convert.DBNull, Me.m_ContactPhone1)
            Me.rowxContacts.Item("ContactPhone2") = iif(((Me.m__ContactPhone2IsNull) _
                            = True), System.Convert.DBNull, Me.m_ContactPhone2)
            Me.rowxContacts.Item("ContactMobile") = iif(((Me.m__ContactMobileIsNull) _
                            = True), System.Convert.DBNull, Me.m_ContactMobile)
            Me.rowxContacts.Item("ContactFax") = iif(((Me.m__ContactFaxIsNull) _
                            = True), System.Convert.DBNull, Me.m_ContactFax)
            Me.rowxContacts.Item("ContactEmail") = iif(((Me.m__ContactEmailIsNull) _
                            = True), System.Convert.DBNull, Me.m_ContactEmail)
            Me.rowxContacts.Item("ContactNote") = iif(((Me.m__ContactNoteIsNull) _
                            = True), System.Convert.DBNull, Me.m_ContactNote)
            Me.rowxContacts.Item("ContactIsActive") = iif(((Me.m__ContactIsActiveIsNull) _
                            = True), System.Convert.DBNull, Me.m_ContactIsActive)
            Me.rowxContacts.Item("SalutationName") = iif(((Me.m__SalutationNameIsNull) _
                            = True), System.Convert.DBNull, Me.m_SalutationName)
            Me.rowxContacts.Item("CompanyID") = iif(((Me.m__CompanyIDIsNull) _
                            = True), System.Convert.DBNull, Me.m_CompanyID)
            Me.rowxContacts.Item("DepartmentID") = iif(((Me.m__DepartmentIDIsNull) _
                            = True), System.Convert.DBNull, Me.m_DepartmentID)
            AddRowXcontacts()
            rowCount = (rowCount + 1)
            ' Advances the reader; HasMoreRows becomes False after the last row.
            Me.cmxContactsSelect2.HasMoreRows = Me.xContactsSelect2.Read
        Loop
        Me.xContactsSelect2.Close()
        ' Disposes the data store here; the Finally in Fill or FillPage then calls Cleanup again.
        Cleanup()
    End Sub
    ''' <summary>
    ''' Disposes the data store. Called at the end of executePrivate and in the Finally blocks of
    ''' Fill, FillPage and GetRecordCount.
    ''' </summary>
    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub

    ''' <summary>
    ''' Adds the row, and AcceptChanges then marks it Unchanged, so loaded rows do not appear as
    ''' pending inserts in the DataSet.
    ''' </summary>
    Private Sub AddRowXcontacts()
        Me.vwNonEmployeeContactsSet.xContacts.AddxContactsRow(rowxContacts)
        rowxContacts.AcceptChanges()
    End Sub

    ''' <summary>
    ''' Setting the filter stores the raw text and recomputes filterString. The new text shapes the
    ''' next executePrivate query, while the count query in GetInternalRecordCount uses only the
    ''' company condition.
    ''' </summary>
    Public Property Filter() As String Implements IvwNonEmployeeContactsDataAdapter.Filter
        Get
            Return filterCondition
        End Get
        Set(ByVal Value As String)
            filterCondition = Value
            filterString = Deklarit.Data.QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property

    ''' <summary>
    ''' Replaces the Order list with an empty one; only the constructor calls it.
    ''' </summary>
    Private Sub Init_order_Xcontacts()
        [Order] = New ArrayList
    End Sub

    ''' <summary>
    ''' Returns the column expression for a sortable attribute; a value outside the enum's range
    ''' throws IndexOutOfRangeException.
    ''' </summary>
    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        Return attributeNames(attribute)
    End Function

    ''' <summary>
    ''' The column expressions use the TM1 and T2 aliases of the row queries in executePrivate and
    ''' follow the order of the Attribute enum.
    ''' </summary>
    Private Shared attributeNames() As String = {"TM1.[ContactID]", "TM1.[ContactCode]", "TM1.[ContactPosition]", "TM1.[ContactFirstName]", "TM1.[ContactLastName]", "TM1.[ContactInitials]", "TM1.[ContactPhone1]", "TM1.[ContactPhone2]", "TM1.[ContactMobile]", "TM1.[ContactFax]", "TM1.[ContactEmail]", "TM1.[ContactNote]", "TM1.[ContactIsActive]", "T2.[SalutationName]", "TM1.[CompanyID]", "TM1.[DepartmentID]"}

    ''' <summary>
    ''' Resets per-fill state before each Fill and FillPage: the company ID, the SQL buffers, the
    ''' counters, and every column value and null flag, so nothing carries over from a previous
    ''' call.
    ''' </summary>
    Private Sub Initialize()
        resourceManager = Deklarit.Utils.ResourceManager.Instance
        resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
        AV8intComp = 0
        Me.scmdbuf = ""
        Me.m_WhereString = ""
        Me.m_RecordCount = 0
        Me.sWhereSep = ""
        Me.m_TopRowCount = 0
        Me.m__ContactIDIsNull = False
        Me.m_ContactID = 0
        Me.m__ContactCodeIsNull = False
        Me.m_ContactCode = ""
        Me.m__ContactPositionIsNull = False
        Me.m_ContactPosition = ""
        Me.m__ContactFirstNameIsNull = False
        Me.m_ContactFirstName = ""
        Me.m__ContactLastNameIsNull = False
        Me.m_ContactLastName = ""
        Me.m__ContactInitialsIsNull = False
        Me.m_ContactInitials = ""
        Me.m__ContactPhone1IsNull = False
        Me.m_ContactPhone1 = ""
        Me.m__ContactPhone2IsNull = False
        Me.m_ContactPhone2 = ""
        Me.m__ContactMobileIsNull = False
        Me.m_ContactMobile = ""
        Me.m__ContactFaxIsNull = False
        Me.m_ContactFax = ""
        Me.m__ContactEmailIsNull = False
        Me.m_ContactEmail = ""
        Me.m__ContactNoteIsNull = False
        Me.m_ContactNote = ""
        Me.m__ContactIsActiveIsNull = False
        Me.m_ContactIsActive = False
        Me.m__SalutationNameIsNull = False
        Me.m_SalutationName = ""
        Me.m__CompanyIDIsNull = False
        Me.m_CompanyID = 0
        Me.m__DepartmentIDIsNull = False
        Me.m_DepartmentID = 0
        Me.m__SalutationIDIsNull = False
        Me.m_SalutationID = 0
        ' When no transaction was set, takes the one stored in the thread's named data slot
        ' (Nothing if the slot is empty). It stays set for later calls on this adapter.
        If (Transaction Is Nothing) Then
            Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
        End If
    End Sub

End Class

' Reads contacts joined with their company and company type from SQL Server into the xContacts
' table of a typed dataset, filtered by four substring patterns and by optional filter text, with
' optional ordering and paging. Callers set Order, Filter and Transaction, then call Fill or
' FillPage. These reset state through Initialize, open a connection, store the search arguments,
' rebuild the ORDER BY text and hand off to executePrivate. executePrivate composes the SELECT,
' binds the padded patterns and copies each row into the dataset, and any page after the first
' runs the COUNT query from GetInternalRecordCount first. Every fill and count ends with Cleanup
' disposing the shared DataStore, and Update throws, so the adapter only reads.
Option Explicit On
Imports System
Imports System.Data
Imports System.Data.Common
Imports Deklarit.Data
Imports Deklarit.Utils

''' <summary>
''' All query state lives in instance fields that each Fill resets, so calls on one instance share
''' and overwrite that state.
''' </summary>
Public Class vwCustomerContactsDataAdapter
    Implements System.Data.IDataAdapter
    Implements IvwCustomerContactsDataAdapter

    '-------------------------------------
    Private vwCustomerContactsSet As vwCustomerContactsDataSet
    ''' <summary>
    ''' This is passed to GetReadWriteConnection. When it is Nothing at Initialize, it is taken from
    ''' the thread's named data slot.
    ''' </summary>
    Private daCurrentTransaction As System.Data.IDbTransaction
    ''' <summary>
    ''' Raw filter text as assigned through Filter; filterString holds the form built from it by
    ''' QueryHelper.AddFilterString, which executePrivate places inside the WHERE clause.
    ''' </summary>
    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    ''' <summary>
    ''' ORDER BY text for the Order list as given, while reverseOrderString flips each direction;
    ''' both are rebuilt at the start of each Fill and FillPage.
    ''' </summary>
    Private orderString As String
    Private reverseOrderString As String
    ''' <summary>
    ''' List of OrderAttribute objects; an empty list yields no ORDER BY at all.
    ''' </summary>
    Private orderArray As ArrayList
    '-------------------------------------
    Private fillDataParameters() As Common.DbParameter

    'Fields
    Private rowxContacts As vwCustomerContactsDataSet.xContactsRow

    'Dataaware members
    Private scmdbuf As String
    ''' <summary>
    ''' WHERE clause of the row query, reused three times inside the paged query.
    ''' </summary>
    Private m_WhereString As String
    ''' <summary>
    ''' Joins the NOT IN clause of the paged query onto the existing conditions.
    ''' </summary>
    Private sWhereSep As String

    'Mapped Attributes
    Private m_ContactFirstName As String
    Private m_ContactLastName As String
    ''' <summary>
    ''' CompanyTypeName and CompanyName come from the joined tables and are read for each row but
    ''' not written to xContacts.
    ''' </summary>
    Private m_CompanyTypeName As String
    Private m_CompanyName As String

    'Unmapped Attributes
    Private m_RecordCount As Integer
    ''' <summary>
    ''' Rows left on the requested page, computed from the match count; zero ends executePrivate
    ''' without running the row query.
    ''' </summary>
    Private m_TopRowCount As Integer
    Private m_CompanyID As Long
    Private m_ContactID As Long
    Private m_CompanyTypeID As Long

    'NullFlags Attributes
    Private m__ContactFirstNameIsNull As Boolean
    ''' <summary>
    ''' Each flag is set by the Db getter together with its value and decides whether the dataset
    ''' row receives DBNull.
    ''' </summary>
    Private m__ContactLastNameIsNull As Boolean
    Private m__CompanyIDIsNull As Boolean
    Private m__ContactIDIsNull As Boolean
    Private m__CompanyTypeIDIsNull As Boolean
    Private m__CompanyTypeNameIsNull As Boolean
    Private m__CompanyNameIsNull As Boolean


    'Fill in Parameters
    Private AV8strFirs As String
    ''' <summary>
    ''' Search arguments exactly as passed to Fill or FillPage; the paged path passes them to
    ''' GetInternalRecordCount and executePrivate pads them again on every run.
    ''' </summary>
    Private AV9strLast As String
    Private AV10strCom As String
    Private AV11strCom As String

    'Dataaware variables to track in parameters for transforming datatypes
    Private lV8strFirs As String
    ''' <summary>
    ''' Patterns actually bound to the commands: the argument right-trimmed and padded with '%' to
    ''' 50 characters, e.g. "Sm" becomes "Sm" followed by 48 '%'.
    ''' </summary>
    Private lV9strLast As String
    Private lV10strCom As String
    Private lV11strCom As String


    'Connection object used for select commands
    Private dsDefault As New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
    Private resourceManager As System.Resources.ResourceManager
    ''' <summary>
    ''' Loaded on each Initialize from the Tables resource of the executing assembly.
    ''' </summary>
    Private resourceManagerTables As System.Resources.ResourceManager
    Private connDefault As ReadWriteConnection

    ''' <summary>
    ''' Command 1 runs the COUNT query and command 2 the row query; each reader is closed before the
    ''' method that opened it returns.
    ''' </summary>
    Private cmxContactsSelect1 As ReadWriteCommand
    Private xContactsSelect1 As IDataReader
    Private cmxContactsSelect2 As ReadWriteCommand
    Private xContactsSelect2 As IDataReader


    ''' <summary>
    ''' Starts with an empty Order, so both ORDER BY strings begin empty.
    ''' </summary>
    Public Sub New()
        Init_order_Xcontacts()
        orderString = GetOrderString(Me.Order, True)
        reverseOrderString = GetOrderString(Me.Order, False)
    End Sub

    Public Property Transaction() As IDbTransaction
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal Value As IDbTransaction)
            daCurrentTransaction = Value
        End Set
    End Property


    '------------------------------ Order Attributes ----------------------------
    Public Enum Attribute As Integer
        ''' <summary>
        ''' Each value indexes attributeNames, so the enum and that array must keep the same order.
        ''' </summary>
        ContactFirstName = 0
        ContactLastName = 1
        CompanyID = 2
        ContactID = 3
    End Enum

    ''' <summary>
    ''' Column references use the TM1 alias of the row query; the COUNT query uses T1 and takes no
    ''' ORDER BY.
    ''' </summary>
    Private Shared attributeNames() As String = { _
      "TM1.[ContactFirstName]", _
      "TM1.[ContactLastName]", _
      "TM1.[CompanyID]", _
      "TM1.[ContactID]"}

    ''' <summary>
    ''' One ORDER BY entry: the chosen column, its direction and the SQL column text resolved once
    ''' at construction.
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
        ''' Defaults to ascending.
        ''' </summary>
        Public Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = attributeNames(orderAttributeName)
        End Sub
    End Class

    ''' <summary>
    ''' Read by Fill and FillPage each time they build ORDER BY, so changes apply from the next
    ''' fill.
    ''' </summary>
    Public Property Order() As ArrayList
        Get
            Return orderArray
        End Get
        Set(ByVal Value As ArrayList)
            orderArray = Value
        End Set
    End Property

    ''' <summary>
    ''' The first entry is preceded by ORDER BY and later ones by a comma, and an entry gets DESC
    ''' when its direction differs from AscendingOrder. For [ContactLastName ascending, ContactID
    ''' descending] with True the result is " ORDER BY  TM1.[ContactLastName],  TM1.[ContactID]
    ''' DESC"; with False the DESC moves to ContactLastName. An empty list returns an empty string.
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim orderString As String
        Dim AuxOrderString, SepString As String
        Dim orderAttributeObject As OrderAttribute
        Dim enumListOrder As IEnumerator

        orderString = ""
        SepString = ""
        If ListOrder.Count > 0 Then
            SepString = " ORDER BY "
        End If

        enumListOrder = ListOrder.GetEnumerator()
        While enumListOrder.MoveNext()
            ' Every item must be an OrderAttribute; anything else fails this conversion.
            orderAttributeObject = enumListOrder.Current()
            If orderAttributeObject.OrderAttributeAscending = AscendingOrder Then
                AuxOrderString = " " + orderAttributeObject.OrderAttributeString
            Else
                AuxOrderString = " " + orderAttributeObject.OrderAttributeString + " DESC"
            End If

            orderString = orderString + SepString + AuxOrderString
            SepString = ", "
        End While
        GetOrderString = orderString
    End Function


    ''' <summary>
    ''' Fixed at Passthrough; assignments are discarded.
    ''' </summary>
    Public Property MissingMappingAction() As MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
        Get
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As MissingMappingAction)

        End Set
    End Property

    ''' <summary>
    ''' Fixed at Ignore; assignments are discarded.
    ''' </summary>
    Public Property MissingSchemaAction() As MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
        Get
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As MissingSchemaAction)

        End Set
    End Property


    ''' <summary>
    ''' Returns a new empty collection on each read, so mappings added to it are not kept.
    ''' </summary>
    Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
        Get
            Dim mappings As New DataTableMappingCollection()
            Return mappings
        End Get
    End Property


    'Required by IDataAdapter
    Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As SchemaType) As DataTable() Implements System.Data.IDataAdapter.FillSchema
        ' Returns the tables already in the dataset without reading any schema from the database;
        ' schemaType is not used.
        Dim array As DataTable()
        array = New DataTable(dataSet.Tables.Count - 1) {}
        dataSet.Tables.CopyTo(array, 0)

        Return array
    End Function

    'Required by IDataAdapter
    Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update
        ' Rows are only read, never written back.
        Throw (New InvalidOperationException)
    End Function


    'Required by TypedDataAdapter
    Public Overridable Function GetFillParameters() As IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
        ' Creates the four SqlClient parameters once and returns the same array afterwards;
        ' SetFillParameters and the argument-less Fill overloads address them by index 0 to 3 in
        ' this order.
        Dim factory As DbProviderFactory

        If fillDataParameters Is Nothing Then
            factory = DbProviderFactories.GetFactory("System.Data.SqlClient")

            Dim pstrFirstName As DbParameter
            pstrFirstName = factory.CreateParameter()
            pstrFirstName.ParameterName = "strFirstName"
            pstrFirstName.DbType = DbType.String

            Dim pstrLastName As DbParameter
            pstrLastName = factory.CreateParameter()
            pstrLastName.ParameterName = "strLastName"
            pstrLastName.DbType = DbType.String

            Dim pstrCompanyName As DbParameter
            pstrCompanyName = factory.CreateParameter()
            pstrCompanyName.ParameterName = "strCompanyName"
            pstrCompanyName.DbType = DbType.String

            Dim pstrCompanyType As DbParameter
            pstrCompanyType = factory.CreateParameter()
            pstrCompanyType.ParameterName = "strCompanyType"
            pstrCompanyType.DbType = DbType.String

            fillDataParameters = New Common.DbParameter() {pstrFirstName, pstrLastName, pstrCompanyName, pstrCompanyType}
        End If

        Return fillDataParameters
    End Function

    ''' <summary>
    ''' Stores the search arguments in the parameter array so that a later Fill(dataSet) or
    ''' FillPage(dataSet, startRow, maxRows) can reuse them.
    ''' </summary>
    Private Sub SetFillParameters(ByVal strFirstName As String, ByVal strLastName As String, ByVal strCompanyName As String, ByVal strCompanyType As String)
        If fillDataParameters Is Nothing Then

            GetFillParameters() 'populate parameters
        End If

        fillDataParameters(0).Value = strFirstName
        fillDataParameters(1).Value = strLastName
        fillDataParameters(2).Value = strCompanyName
        fillDataParameters(3).Value = strCompanyType
    End Sub


    'Called by the application programmer
    Public Overridable Function Fill(ByVal dataSet As vwCustomerContactsDataSet, ByVal strFirstName As String, ByVal strLastName As String, ByVal strCompanyName As String, ByVal strCompanyType As String) As Integer Implements IvwCustomerContactsDataAdapter.Fill

        ' Resets state and picks up a thread-slot transaction before the connection is requested,
        ' so the connection is bound to that transaction.
        Initialize()
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        Me.vwCustomerContactsSet = dataSet
        SetFillParameters(strFirstName, strLastName, strCompanyName, strCompanyType)

        AV8strFirs = strFirstName
        AV9strLast = strLastName
        AV10strCom = strCompanyName
        AV11strCom = strCompanyType
        ' Order is read now, so the ORDER BY reflects changes made since construction.
        orderString = GetOrderString(Me.Order, True)
        reverseOrderString = GetOrderString(Me.Order, False)
        Try
            ' startRow 0 with maxRows -1 selects every matching row, with no TOP and no count
            ' query.
            executePrivate(0, -1)
        Finally
            Cleanup()
        End Try
        ' Returns 0 whatever the number of rows loaded; the rows are in the dataset's xContacts
        ' table.
        Return 0
    End Function


    'Called by the application programmer
    Public Overridable Function FillPage(ByVal dataSet As vwCustomerContactsDataSet, ByVal strFirstName As String, ByVal strLastName As String, ByVal strCompanyName As String, ByVal strCompanyType As String, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwCustomerContactsDataAdapter.FillPage

        Initialize()
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        Me.vwCustomerContactsSet = dataSet
        SetFillParameters(strFirstName, strLastName, strCompanyName, strCompanyType)

        AV8strFirs = strFirstName
        AV9strLast = strLastName
        AV10strCom = strCompanyName
        AV11strCom = strCompanyType
        orderString = GetOrderString(Me.Order, True)
        reverseOrderString = GetOrderString(Me.Order, False)
        Try
            ' startRow 0 uses a plain TOP maxRows; a larger startRow runs a count first and then
            ' the nested NOT IN page query.
            executePrivate(startRow, maxRows)
        Finally
            Cleanup()
        End Try

        Return 0
    End Function

    ''' <summary>
    ''' Counts matching contacts without calling Initialize; the arguments are also kept for later
    ''' fills that take no search arguments.
    ''' </summary>
    Public Overridable Function GetRecordCount(ByVal strFirstName As String, ByVal strLastName As String, ByVal strCompanyName As String, ByVal strCompanyType As String) As Integer Implements IvwCustomerContactsDataAdapter.GetRecordCount
        Dim recCount As Integer

        Try
            SetFillParameters(strFirstName, strLastName, strCompanyName, strCompanyType)
            recCount = GetInternalRecordCount(strFirstName, strLastName, strCompanyName, strCompanyType)
        Finally
            Cleanup()
        End Try
        Return recCount
    End Function


    Private Function GetInternalRecordCount(ByVal strFirstName As String, ByVal strLastName As String, ByVal strCompanyName As String, ByVal strCompanyType As String) As Integer

        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        Dim WhereString As String
        ' Only the four LIKE conditions are applied; the Filter text is not part of the count.
        WhereString = " WHERE (T1.[ContactFirstName] like '%' + @strFirstName + '%') AND (T1.[ContactLastName] like '%' + @strLastName + '%') AND (T2.[CompanyName] like '%' + @strCompanyName + '%') AND (T3.[CompanyTypeName] like '%' + @strCompanyType + '%')"

        scmdbuf = "SELECT COUNT(*) FROM (([xContacts] T1" + " INNER JOIN [xCompanies] T2 ON T2.[CompanyID] = T1.[CompanyID])" + " INNER JOIN [xCompanyTypes] T3 ON T3.[CompanyTypeID] = T2.[CompanyTypeID])" + WhereString + "  "

        cmxContactsSelect1 = connDefault.GetCommand(scmdbuf, False)
        ' Adds the four parameters only when the command has none, so rebinding below does not add
        ' duplicates.
        If cmxContactsSelect1.IDbCommand.Parameters.Count = 0 Then
            cmxContactsSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strFirstName", System.Data.DbType.String, 50))
            cmxContactsSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strLastName", System.Data.DbType.String, 50))
            cmxContactsSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strCompanyName", System.Data.DbType.String, 50))
            cmxContactsSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strCompanyType", System.Data.DbType.String, 50))
        End If

        ' Each argument is right-trimmed and padded with '%' to 50 characters. Wrapped in '%' by
        ' the LIKE, an empty argument becomes all '%' and matches every non-null value.
        lV8strFirs = Deklarit.Utils.StringUtil.PadRight(Deklarit.Utils.StringUtil.RTrim(strFirstName), 50, "%")
        lV9strLast = Deklarit.Utils.StringUtil.PadRight(Deklarit.Utils.StringUtil.RTrim(strLastName), 50, "%")
        lV10strCom = Deklarit.Utils.StringUtil.PadRight(Deklarit.Utils.StringUtil.RTrim(strCompanyName), 50, "%")
        lV11strCom = Deklarit.Utils.StringUtil.PadRight(Deklarit.Utils.StringUtil.RTrim(strCompanyType), 50, "%")

        cmxContactsSelect1.SetParameter(0, lV8strFirs)
        cmxContactsSelect1.SetParameter(1, lV9strLast)
        cmxContactsSelect1.SetParameter(2, lV10strCom)
        cmxContactsSelect1.SetParameter(3, lV11strCom)
        cmxContactsSelect1.ErrorMask = cmxContactsSelect1.ErrorMask Or ErrorMask.DuplicateKey

        Me.xContactsSelect1 = cmxContactsSelect1.FetchData()
        ' A NULL count is treated as 0.
        If Me.xContactsSelect1.IsDBNull(0) Then
            m_RecordCount = 0
        Else
            m_RecordCount = Me.xContactsSelect1.GetInt32(0)
        End If
        xContactsSelect1.Close()

        Return m_RecordCount
    End Function


    'Called by the application programmer
    Public Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IvwCustomerContactsDataAdapter.Fill
        ' A typed dataset is filled directly; any other dataset gets a new typed set, filled with
        ' the stored arguments and merged into it.
        vwCustomerContactsSet = TryCast(dataSet, vwCustomerContactsDataSet)
        If vwCustomerContactsSet IsNot Nothing Then
            Return Fill(vwCustomerContactsSet)
        End If

        vwCustomerContactsSet = New vwCustomerContactsDataSet
        Fill(vwCustomerContactsSet)
        dataSet.Merge(vwCustomerContactsSet)
        Return 0
    End Function

    'Called by the application programmer
    Public Overridable Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwCustomerContactsDataAdapter.FillPage
        vwCustomerContactsSet = TryCast(dataSet, vwCustomerContactsDataSet)
        If vwCustomerContactsSet IsNot Nothing Then
            Return FillPage(vwCustomerContactsSet, startRow, maxRows)
        End If

        vwCustomerContactsSet = New vwCustomerContactsDataSet
        FillPage(vwCustomerContactsSet, startRow, maxRows)
        dataSet.Merge(vwCustomerContactsSet)
        Return 0
    End Function

    'Used by the DeKlaritwind code
    Public Overridable Function Fill(ByVal dataSet As vwCustomerContactsDataSet) As Integer Implements IvwCustomerContactsDataAdapter.Fill
        ' Needs GetFillParameters, or a fill or count that takes arguments, to have run first.
        ' Each parameter Value must be set because ToString is called on it; otherwise an
        ' ArgumentException or a null reference error results.
        If fillDataParameters IsNot Nothing Then
            Fill(dataSet, fillDataParameters(0).Value.ToString(), fillDataParameters(1).Value.ToString(), fillDataParameters(2).Value.ToString(), fillDataParameters(3).Value.ToString())
        Else
            Throw New ArgumentException
        End If
        Return 0
    End Function


    'Used by the DeKlaritwind code
    Public Overridable Function FillPage(ByVal dataSet As vwCustomerContactsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwCustomerContactsDataAdapter.FillPage
        If fillDataParameters IsNot Nothing Then
            FillPage(dataSet, fillDataParameters(0).Value.ToString(), fillDataParameters(1).Value.ToString(), fillDataParameters(2).Value.ToString(), fillDataParameters(3).Value.ToString(), startRow, maxRows)
        Else
            Throw New ArgumentException
        End If
        Return 0
    End Function

    'Creates and executes any necessary sql commands.
    Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)
        ' The text built from Filter goes directly in front of the first LIKE; with no Filter set,
        ' filterString is Nothing and adds nothing. The surrounding '%' give contains matching on
        ' each column.
        m_WhereString = " WHERE " & filterString & "  (TM1.[ContactFirstName] like '%' + @strFirstName + '%') AND (TM1.[ContactLastName] like '%' + @strLastName + '%') AND (T2.[CompanyName] like '%' + @strCompanyName + '%') AND (T3.[CompanyTypeName] like '%' + @strCompanyType + '%')"
        ' maxRows below zero means no limit: the full query with ORDER BY.
        If maxRows < 0 Then
            scmdbuf = "SELECT TM1.[ContactFirstName], TM1.[ContactLastName], TM1.[CompanyID], TM1.[ContactID], T2.[CompanyTypeID], T3.[CompanyTypeName], T2.[CompanyName] FROM (([xContacts] TM1" + " INNER JOIN [xCompanies] T2 ON T2.[CompanyID] = TM1.[CompanyID])" + " INNER JOIN [xCompanyTypes] T3 ON T3.[CompanyTypeID] = T2.[CompanyTypeID])" & m_WhereString & orderString & " "
        Else
            If startRow = 0 Then
                ' First page: TOP maxRows of the ordered result.
                scmdbuf = "SELECT TOP " + maxRows.ToString + "  TM1.[ContactFirstName], TM1.[ContactLastName], TM1.[CompanyID], TM1.[ContactID], T2.[CompanyTypeID], T3.[CompanyTypeName], T2.[CompanyName] FROM (([xContacts] TM1" + " INNER JOIN [xCompanies] T2 ON T2.[CompanyID] = TM1.[CompanyID])" + " INNER JOIN [xCompanyTypes] T3 ON T3.[CompanyTypeID] = T2.[CompanyTypeID])" + m_WhereString + orderString + ""
            Else
                ' m_WhereString starts with WHERE at this point, so the separator becomes AND.
                If m_WhereString.TrimEnd(New Char() {" "c}) = "".TrimEnd(New Char() {" "c}) Then
                    sWhereSep = " WHERE "
                Else
                    sWhereSep = " AND "
                End If

                ' Counts matches with the stored arguments to find out whether the requested page
                ' holds any rows.
                m_RecordCount = GetInternalRecordCount(AV8strFirs, AV9strLast, AV10strCom, AV11strCom)

                ' Example: 25 matches, startRow 20 and maxRows 10 give 5, because 25 is below 30
                ' but at least 20; startRow 30 gives 0.
                m_TopRowCount = IIf(m_RecordCount >= startRow + maxRows, maxRows, IIf(m_RecordCount >= startRow, m_RecordCount - startRow, 0))
                If m_TopRowCount <> 0 Then
                    ' The innermost query takes the first startRow ContactIDs in order, the middle
                    ' one takes the next maxRows IDs not among them, and the outer one loads full
                    ' rows for those IDs in order. Rows are excluded by ID, so paging depends on
                    ' ContactID being unique among the joined rows.
                    scmdbuf = "SELECT TM1.[ContactFirstName], TM1.[ContactLastName], TM1.[CompanyID], TM1.[ContactID], T2.[CompanyTypeID], T3.[CompanyTypeName], T2.[CompanyName] FROM (([xContacts] TM1" + " INNER JOIN [xCompanies] T2 ON T2.[CompanyID] = TM1.[CompanyID])" + " INNER JOIN [xCompanyTypes] T3 ON T3.[CompanyTypeID] = T2.[CompanyTypeID]) WHERE TM1.[ContactID] IN ( SELECT TOP " + maxRows.ToString + " TM1.[ContactID] " + " FROM (([xContacts] TM1" + " INNER JOIN [xCompanies] T2 ON T2.[CompanyID] = TM1.[CompanyID])" + " INNER JOIN [xCompanyTypes] T3 ON T3.[CompanyTypeID] = T2.[CompanyTypeID])" & m_WhereString & sWhereSep & "TM1.[ContactID] NOT IN ( SELECT TOP " + startRow.ToString + " TM1.[ContactID] " + " FROM (([xContacts] TM1" + " INNER JOIN [xCompanies] T2 ON T2.[CompanyID] = TM1.[CompanyID])" + " INNER JOIN [xCompanyTypes] T3 ON T3.[CompanyTypeID] = T2.[CompanyTypeID])" & m_WhereString & orderString & ")" & orderString & ")" & orderString & ""
                Else
                    ' The page lies past the last match, so nothing is queried or added; the
                    ' caller's Finally still runs Cleanup.
                    Exit Sub
                End If
            End If
        End If

        ' The paged and unpaged queries share this command, parameter setup and read loop.
        cmxContactsSelect2 = connDefault.GetCommand(scmdbuf, False)

        If cmxContactsSelect2.IDbCommand.Parameters.Count = 0 Then
            cmxContactsSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strFirstName", System.Data.DbType.String, 50))
            cmxContactsSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strLastName", System.Data.DbType.String, 50))
            cmxContactsSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strCompanyName", System.Data.DbType.String, 50))
            cmxContactsSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strCompanyType", System.Data.DbType.String, 50))
        End If

        ' Same padding as in the count query, applied to the stored arguments.
        lV8strFirs = Deklarit.Utils.StringUtil.PadRight(Deklarit.Utils.StringUtil.RTrim(AV8strFirs), 50, "%")
        lV9strLast = Deklarit.Utils.StringUtil.PadRight(Deklarit.Utils.StringUtil.RTrim(AV9strLast), 50, "%")
        lV10strCom = Deklarit.Utils.StringUtil.PadRight(Deklarit.Utils.StringUtil.RTrim(AV10strCom), 50, "%")
        lV11strCom = Deklarit.Utils.StringUtil.PadRight(Deklarit.Utils.StringUtil.RTrim(AV11strCom), 50, "%")

        cmxContactsSelect2.SetParameter(0, lV8strFirs)
        cmxContactsSelect2.SetParameter(1, lV9strLast)
        cmxContactsSelect2.SetParameter(2, lV10strCom)
        cmxContactsSelect2.SetParameter(3, lV11strCom)
        cmxContactsSelect2.ErrorMask = cmxContactsSelect2.ErrorMask Or ErrorMask.DuplicateKey

        Me.xContactsSelect2 = cmxContactsSelect2.FetchData()

        Dim i As Integer = 0
        ' maxRows -1 never equals the counter, so an unlimited fill reads until the reader is
        ' exhausted; otherwise at most maxRows rows are added.
        While cmxContactsSelect2.HasMoreRows AndAlso i <> maxRows
            m_ContactFirstName = dsDefault.Db.GetString(xContactsSelect2, 0, m__ContactFirstNameIsNull)
            m_ContactLastName = dsDefault.Db.GetString(xContactsSelect2, 1, m__ContactLastNameIsNull)
            m_CompanyID = dsDefault.Db.GetInt64(xContactsSelect2, 2, m__CompanyIDIsNull)
            m_ContactID = dsDefault.Db.GetInt64(xContactsSelect2, 3, m__ContactIDIsNull)
            m_CompanyTypeID = dsDefault.Db.GetInt64(xContactsSelect2, 4, m__CompanyTypeIDIsNull)
            m_CompanyTypeName = dsDefault.Db.GetString(xContactsSelect2, 5, m__CompanyTypeNameIsNull)
            m_CompanyName = dsDefault.Db.GetString(xContactsSelect2, 6, m__CompanyNameIsNull)

            m_CompanyTypeID = dsDefault.Db.GetInt64(xContactsSelect2, 4, m__CompanyTypeIDIsNull)
            m_CompanyName = dsDefault.Db.GetString(xContactsSelect2, 6, m__CompanyNameIsNull)
            m_CompanyTypeName = dsDefault.Db.GetString(xContactsSelect2, 5, m__CompanyTypeNameIsNull)

            ' Only the four xContacts columns are copied into the new row.
            rowxContacts = vwCustomerContactsSet.xContacts.NewxContactsRow

            ' When a null flag is set, the row gets DBNull instead of the value returned with the
            ' flag.
            rowxContacts("ContactFirstName") = IIf(m__ContactFirstNameIsNull, Convert.DBNull, m_ContactFirstName)
            rowxContacts("ContactLastName") = IIf(m__ContactLastNameIsNull, Convert.DBNull, m_ContactLastName)
            rowxContacts("CompanyID") = IIf(m__CompanyIDIsNull, Convert.DBNull, m_CompanyID)
            rowxContacts("ContactID") = IIf(m__ContactIDIsNull, Convert.DBNull, m_ContactID)


            AddRowXcontacts()
            i = i + 1
            cmxContactsSelect2.HasMoreRows = Me.xContactsSelect2.Read()
        End While
        ' The DataStore is disposed here as well, and Fill and FillPage call Cleanup again in
        ' their Finally blocks.
        xContactsSelect2.Close()
        Cleanup()
    End Sub

    ''' <summary>
    ''' The callers' Finally blocks run this after every fill or count, including when a query
    ''' throws.
    ''' </summary>
    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub

    Private Sub AddRowXcontacts()
        vwCustomerContactsSet.xContacts.AddxContactsRow(rowxContacts)
        ' Marks the new row Unchanged so the filled table shows no pending inserts.
        rowxContacts.AcceptChanges()
    End Sub

    Public Property Filter() As String Implements IvwCustomerContactsDataAdapter.Filter
        Get
            Return filterCondition
        End Get
        Set(ByVal Value As String)
            filterCondition = Value
            ' filterString is rebuilt on each assignment and takes effect on the next fill.
            filterString = Deklarit.Data.QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property

    Private Sub Init_order_Xcontacts()
        Order = New ArrayList
    End Sub

    ''' <summary>
    ''' Returns the SQL column text for an Attribute, including the TM1 alias.
    ''' </summary>
    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        Return attributeNames(attribute)
    End Function

    Private Sub Initialize()
        resourceManager = Deklarit.Utils.ResourceManager.Instance
        resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly)

        ' Clears the arguments, patterns, counters and row values left from the previous call.
        AV8strFirs = ""
        AV9strLast = ""
        AV10strCom = ""
        AV11strCom = ""
        scmdbuf = ""
        m_WhereString = ""
        lV8strFirs = ""
        lV9strLast = ""
        lV10strCom = ""
        lV11strCom = ""
        m_RecordCount = 0
        sWhereSep = ""
        m_TopRowCount = 0

        m__ContactFirstNameIsNull = False
        m_ContactFirstName = ""
        m__ContactLastNameIsNull = False
        m_ContactLastName = ""
        m__CompanyIDIsNull = False
        m_CompanyID = 0
        m__ContactIDIsNull = False
        m_ContactID = 0
        m__CompanyTypeIDIsNull = False
        m_CompanyTypeID = 0
        m__CompanyTypeNameIsNull = False
        m_CompanyTypeName = ""
        m__CompanyNameIsNull = False
        m_CompanyName = ""

        If Me.Transaction Is Nothing Then
            ' With no transaction set, the one stored in the thread's named data slot is used, so
            ' a fill can join a transaction opened elsewhere on the same thread. The value stays
            ' on the adapter for later calls.
            Me.Transaction = Threading.Thread.GetData(Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName))
        End If
    End Sub

End Class

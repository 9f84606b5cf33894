Imports System.Data.Common
Imports DeKlarit.Data
Imports DeKlarit.Utils

'! The data adapter object for accessing vwCommsContacts data rows in the database.
'----
Public Class vwCommsContactsDataAdapter
    Implements IDataAdapter, IvwCommsContactsDataAdapter

    ' <summary>
    ' Supported Attributes for DataAdapter 
    ' </summary>
    Public Enum Attribute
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

    ' <summary>
    ' Order class defined with public variables
    ' </summary>
    Public Class OrderAttribute

        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        Public Sub New(ByVal attributeName As Attribute, ByVal ascending As Boolean)
            Me.OrderAttributeName = attributeName
            Me.OrderAttributeAscending = ascending
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub

        Public Sub New(ByVal attributeName As Attribute)
            Me.OrderAttributeName = attributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub

    End Class

    Private Shared attributeNames() As String = {"TM1.[ContactID]", "TM1.[ContactCode]", _
        "TM1.[ContactPosition]", "TM1.[ContactFirstName]", "TM1.[ContactLastName]", _
        "TM1.[ContactInitials]", "TM1.[ContactPhone1]", "TM1.[ContactPhone2]", _
        "TM1.[ContactMobile]", "TM1.[ContactFax]", "TM1.[ContactEmail]", _
        "TM1.[ContactNote]", "TM1.[ContactIsActive]", "T2.[SalutationName]", _
        "TM1.[CompanyID]", "TM1.[DepartmentID]"}

    '! The DataSet to put the data in.
    '---
    Private vwCommsContactsSet As vwCommsContactsDataSet

    '! The transaction that is used for the load command.
    '---
    Private daCurrentTransaction As IDbTransaction

    '! Filter as a well-formed SQL expression.
    '----
    Private filterCondition As String

    '! Filter string as part of the SQL command.
    '----
    Private filterString As String

    '! Filter string as part of the SQL command.
    '----
    Private filterStringCond As String

    '! Order by clause as part of the SQL command.
    '----
    Private orderString As String

    '! Order by clause as part of the SQL command in reverse.
    '----
    Private reverseOrderString As String

    '! Order attributes.
    '----
    Private orderArray As ArrayList

    '! Parameters supplied with the original fill command.
    '---
    Private fillDataParameters As DbParameter()
    '! Holds the current row while retrieving
    '----
    Private rowxContacts As vwCommsContactsDataSet.xContactsRow
    Private m_RecordCount As Integer
    Private m_TopRowCount As Integer
    Private m_ContactID As Long
    Private m_CompanyID As Long
    Private m_DepartmentID As Long
    Private m_SalutationID As Long
    Dim scmdbuf As String
    Dim m_WhereString As String
    Dim sWhereSep As String
    Dim m__ContactIDIsNull As Boolean
    Dim m__ContactCodeIsNull As Boolean
    Dim m__ContactPositionIsNull As Boolean
    Dim m__ContactFirstNameIsNull As Boolean
    Dim m__ContactLastNameIsNull As Boolean
    Dim m__ContactInitialsIsNull As Boolean
    Dim m__ContactPhone1IsNull As Boolean
    Dim m__ContactPhone2IsNull As Boolean
    Dim m__ContactMobileIsNull As Boolean
    Dim m__ContactFaxIsNull As Boolean
    Dim m__ContactEmailIsNull As Boolean
    Dim m__ContactNoteIsNull As Boolean
    Dim m__ContactIsActiveIsNull As Boolean
    Dim m_ContactIsActive As Boolean
    Dim m__SalutationNameIsNull As Boolean
    Dim m__CompanyIDIsNull As Boolean
    Dim m__DepartmentIDIsNull As Boolean
    Dim m__SalutationIDIsNull As Boolean
    Dim m_ContactCode As String
    Dim m_ContactPosition As String
    Dim m_ContactFirstName As String
    Dim m_ContactLastName As String
    Dim m_ContactInitials As String
    Dim m_ContactPhone1 As String
    Dim m_ContactPhone2 As String
    Dim m_ContactMobile As String
    Dim m_ContactFax As String
    Dim m_ContactEmail As String
    Dim m_ContactNote As String
    Dim m_SalutationName As String
    Dim dsDefault As DataStore = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
    Dim resourceManager As System.Resources.ResourceManager
    Dim resourceManagerTables As System.Resources.ResourceManager
    Private connDefault As ReadWriteConnection
    Dim cmxContactsSelect1 As ReadWriteCommand
    Dim xContactsSelect1 As System.Data.IDataReader
    Dim cmxContactsSelect2 As ReadWriteCommand
    Dim xContactsSelect2 As System.Data.IDataReader

    Public Sub New()
        MyBase.New()
        Init_order_Xcontacts()
        Me.orderString = GetOrderString(Me.Order, True)
        Me.reverseOrderString = GetOrderString(Me.Order, False)
    End Sub

    ' <summary>
    ' The transaction for the command.
    ' </summary>
    Public Property Transaction() As System.Data.IDbTransaction
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal Value As IDbTransaction)
            daCurrentTransaction = Value
        End Set
    End Property

    ' <summary>
    ' Order Attributes
    ' </summary>
    Public Property Order() As System.Collections.ArrayList
        Get
            Return orderArray
        End Get
        Set(ByVal Value As System.Collections.ArrayList)
            orderArray = Value
        End Set
    End Property

    ' <summary>
    ' Returns the ORDER BY string based on the list and ascending flag values
    ' </summary>
    ' <param name="ListOrder">The array list of orderAttributeNames</param>
    ' <param name="AscendingOrder">The Boolean flag indicating if in ascending order</param>
    ' <returns>Returns the ORDER BY string</returns>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim lOrderString As String = ""
        Dim lOrderLegend As String = ""
        Dim lPrefix As String = ""
        If (ListOrder.Count > 0) Then
            lOrderLegend = " ORDER BY "
        End If
        For Each attr As OrderAttribute In ListOrder
            If (attr.OrderAttributeAscending = AscendingOrder) Then
                lOrderString = lOrderString & lOrderLegend & " " & attr.OrderAttributeString
            Else
                lOrderString = lOrderString & lOrderLegend & " " & attr.OrderAttributeString & " DESC"
            End If
            lOrderLegend = ", "
        Next
        Return lOrderString
    End Function

    ' <summary>
    ' How we handle missing mapping? (requided by interface implementation, needed for dataset object.
    ' </summary>
    ' <value>Ignores any missing mapping action.</value>
    Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
        Get
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As System.Data.MissingMappingAction)
        End Set
    End Property

    ' <summary>
    ' How we handle missing schema? (requided by interface implementation, needed for dataset object.
    ' </summary>
    ' <value>Ignores any missing schema.</value>
    Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
        Get
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As System.Data.MissingSchemaAction)
        End Set
    End Property

    ' <summary>
    ' How to map properties? (requided by interface implementation, needed for dataset object.
    ' </summary>
    ' <value>Returns empty table mapping.</value>
    Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
        Get
            Return New DataTableMappingCollection()
        End Get
    End Property

    ' <summary>
    ' Fills the schema onto the data set object passed in. (requided by interface implementation, needed for dataset object.
    ' </summary>
    ' <param optional="false" name="dataSet">The data set object to hold the data adapter object generated schema.</param>
    ' <param optional="false" name="schemaType">The data binding mechanism being used to obtain values.</param>
    ' <return>Returns the data table object.</return>
    Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements System.Data.IDataAdapter.FillSchema
        Dim tables(dataSet.Tables.Count - 1) As DataTable
        dataSet.Tables.CopyTo(tables, 0)
        Return tables
    End Function

    ' <summary>for IDataAdapter</summary>
    Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update
        Throw New System.InvalidOperationException()
    End Function

    ' <summary>
    ' Returns the array of fill data parameters with which the DataAdapter will be
    ' filled.  An empty array by default.  Used for binding to the DataSet.
    ' </summary>
    ' <returns>Returns an array of parameters that the data adapter will use to be filled.</returns>
    Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
        If (fillDataParameters Is Nothing) Then
            Dim factory As DbProviderFactory = DbProviderFactories.GetFactory("System.Data.SqlClient")
            fillDataParameters = New DbParameter(-1) {}
        End If
        Return fillDataParameters
    End Function

    ' <summary>
    ' Fill the vwCommsContactsDataSet instance with the contents of vwCommsContacts data from database.
    ' This method wraps the strongly typed Fill method.
    ' </summary>
    ' <param name="dataSet">The vwCommsContactsDataSet object to put the data into.</param>
    ' <returns>The result of the strongly typed Fill method, or 0.</returns>
    Public Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IvwCommsContactsDataAdapter.Fill
        vwCommsContactsSet = TryCast(dataSet, vwCommsContactsDataSet)
        If (Not vwCommsContactsSet Is Nothing) Then
            Return Me.Fill(vwCommsContactsSet)
        Else
            vwCommsContactsSet = New vwCommsContactsDataSet
            Me.Fill(vwCommsContactsSet)
            dataSet.Merge(vwCommsContactsSet)
            Return 0
        End If
    End Function

    ' <summary>
    ' Fill a page of data from the vwCommsContactsDataSet object with the contents of the vwCommsContacts data in the database.
    ' </summary>
    ' <param optional="false" name="dataSet">The vwCommsContactsDataSet object to put the data into.</param>
    ' <param optional="false" name="startRow">The zero-based offset into the result table at which to start.</param>
    ' <param optional="false" name="maxRows">The maximum number of rows to retrieve or -1 if no limit is to be applied.</param>
    ' <returns>The result of the strongly typed FillPage method, or 0.</returns>
    Public Overridable Function FillPage(ByVal dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwCommsContactsDataAdapter.FillPage
        vwCommsContactsSet = TryCast(dataSet, vwCommsContactsDataSet)
        If (Not vwCommsContactsSet Is Nothing) Then
            Return Me.FillPage(vwCommsContactsSet, startRow, maxRows)
        Else
            vwCommsContactsSet = New vwCommsContactsDataSet
            Me.FillPage(vwCommsContactsSet, startRow, maxRows)
            dataSet.Merge(vwCommsContactsSet)
            Return 0
        End If
    End Function

    ' <summary>
    ' Fill the vwCommsContactsDataSet object with the contents of the vwCommsContacts data in database.
    ' </summary>
    ' <param optional="false" name="dataSet">The vwCommsContactsDataSet object to put the data into.</param>
    ' <returns>Returns 0.</returns>
    Public Overridable Function Fill(ByVal dataSet As vwCommsContactsDataSet) As Integer Implements IvwCommsContactsDataAdapter.Fill
        Initialize()
        connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
        vwCommsContactsSet = dataSet
        rowxContacts = vwCommsContactsSet.xContacts.NewxContactsRow
        Me.orderString = GetOrderString(Me.Order, True)
        Me.reverseOrderString = GetOrderString(Me.Order, False)
        Try
            Me.executePrivate(0, -1)
        Finally
            Me.Cleanup()
        End Try
        Return 0
    End Function

    ' <summary>
    ' Fill a page of data from the vwCommsContactsDataSet object with the contents of the vwCommsContacts data in database.
    ' </summary>
    ' <param optional="false" name="dataSet">The vwCommsContactsDataSet object to put the data into.</param>
    ' <param optional="false" name="startRow">The zero-based offset into the result table at which to start.</param>
    ' <param optional="false" name="maxRows">The maximum number of rows to retrieve or -1 if no limit is to be applied.</param>
    ' <returns>Returns 0.</returns>
    Public Overridable Function FillPage(ByVal dataSet As vwCommsContactsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwCommsContactsDataAdapter.FillPage
        Initialize()
        connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
        vwCommsContactsSet = dataSet
        rowxContacts = vwCommsContactsSet.xContacts.NewxContactsRow
        Me.orderString = GetOrderString(Me.Order, True)
        Me.reverseOrderString = GetOrderString(Me.Order, False)
        Try
            Me.executePrivate(startRow, maxRows)
        Finally
            Me.Cleanup()
        End Try
        Return 0
    End Function

    ' <summary>
    ' Gets the record count for the the vwCommsContacts table for given arguments.
    ' </summary>
    Public Overridable Function GetRecordCount() As Integer Implements IvwCommsContactsDataAdapter.GetRecordCount
        Try
            Return Me.GetInternalRecordCount()
        Finally
            Me.Cleanup()
        End Try
    End Function

    ' <summary>
    ' Gets the record count for the the vwCommsContacts table for vwCommsContacts.
    ' </summary>
    Private Function GetInternalRecordCount() As Integer
        connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)

        Dim lc_WhereString As String

        lc_WhereString = " WHERE " & Me.filterString & "  TM1.[ContactIsActive] = 1"

        scmdbuf = "SELECT COUNT(*) FROM ([xContacts] TM1 INNER JOIN [xSalutation] T2 ON T2.[SalutationID] = TM1.[SalutationID])" & lc_WhereString & "  "
        cmxContactsSelect1 = connDefault.GetCommand(scmdbuf, False)
        cmxContactsSelect1.ErrorMask = cmxContactsSelect1.ErrorMask Or ErrorMask.NotFound
        xContactsSelect1 = cmxContactsSelect1.FetchData
        If xContactsSelect1.IsDBNull(0) Then
            m_RecordCount = 0
        Else
            m_RecordCount = xContactsSelect1.GetInt32(0)
        End If
        xContactsSelect1.Close()

        Return m_RecordCount

    End Function

    ' <summary>
    ' Creates the command object for vwCommsContacts and executes it.
    ' </summary>
    Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim lRowCount As Integer
        m_WhereString = " WHERE " & Me.filterString & "  TM1.[ContactIsActive] = 1"
        If maxRows >= 0 Then
            If startRow = 0 Then
                scmdbuf = "SELECT TOP " & maxRows.ToString() & "  TM1.[ContactID], TM1.[ContactCode], TM1.[ContactPosition], TM1.[ContactFirstName], TM1.[ContactLastName], TM1.[ContactInitials], TM1.[ContactPhone1], TM1.[ContactPhone2], TM1.[ContactMobile], TM1.[ContactFax], TM1.[ContactEmail], TM1.[ContactNote], TM1.[ContactIsActive], T2.[SalutationName], TM1.[CompanyID], TM1.[DepartmentID], TM1.[SalutationID] FROM ([xContacts] TM1 INNER JOIN [xSalutation] T2 ON T2.[SalutationID] = TM1.[SalutationID])" & m_WhereString & Me.orderString & ""
            Else
                If (String.Compare(m_WhereString.TrimEnd(New Char() {" "c}), "".TrimEnd(New Char() {" "c}), False, Globalization.CultureInfo.CurrentCulture) = 0) Then
                    sWhereSep = " WHERE "
                Else
                    sWhereSep = " AND "
                End If
                lRowCount = GetInternalRecordCount()
                m_TopRowCount = CInt(IIf(lRowCount >= (startRow + maxRows), maxRows, IIf(lRowCount >= startRow, lRowCount - startRow, 0)))
                If (m_TopRowCount <> 0) Then
                    scmdbuf = "SELECT TM1.[ContactID], TM1.[ContactCode], TM1.[ContactPosition], TM1.[ContactFirstName], TM1.[ContactLastName], TM1.[ContactInitials], TM1.[ContactPhone1], TM1.[ContactPhone2], TM1.[ContactMobile], TM1.[ContactFax], TM1.[ContactEmail], TM1.[ContactNote], TM1.[ContactIsActive], T2.[SalutationName], TM1.[CompanyID], TM1.[DepartmentID], TM1.[SalutationID] FROM ([xContacts] TM1 INNER JOIN [xSalutation] T2 ON T2.[SalutationID] = TM1.[SalutationID]) WHERE TM1.[ContactID] IN ( SELECT TOP " & maxRows.ToString() & " TM1.[ContactID]  FROM ([xContacts] TM1 INNER JOIN [xSalutation] T2 ON T2.[SalutationID] = TM1.[SalutationID])" & m_WhereString & sWhereSep & "TM1.[ContactID] NOT IN ( SELECT TOP " & startRow.ToString() & " TM1.[ContactID]  FROM ([xContacts] TM1 INNER JOIN [xSalutation] T2 ON T2.[SalutationID] = TM1.[SalutationID])" & m_WhereString & Me.orderString & ")" & Me.orderString & ")" & Me.orderString & ""
                Else
                    ' the startRow is out of range, skip fetching data
                    Exit Sub
                End If
            End If
        Else
            scmdbuf = "SELECT TM1.[ContactID], TM1.[ContactCode], TM1.[ContactPosition], TM1.[ContactFirstName], TM1.[ContactLastName], TM1.[ContactInitials], TM1.[ContactPhone1], TM1.[ContactPhone2], TM1.[ContactMobile], TM1.[ContactFax], TM1.[ContactEmail], TM1.[ContactNote], TM1.[ContactIsActive], T2.[SalutationName], TM1.[CompanyID], TM1.[DepartmentID], TM1.[SalutationID] FROM ([xContacts] TM1 INNER JOIN [xSalutation] T2 ON T2.[SalutationID] = TM1.[SalutationID])" & m_WhereString & Me.orderString & " "
        End If
        cmxContactsSelect2 = connDefault.GetCommand(scmdbuf, False)
        cmxContactsSelect2.ErrorMask = cmxContactsSelect2.ErrorMask Or ErrorMask.NotFound
        xContactsSelect2 = cmxContactsSelect2.FetchData
        lRowCount = 0
        Do While (cmxContactsSelect2.HasMoreRows AndAlso (lRowCount <> maxRows))
            m_ContactID = dsDefault.Db.GetInt64(xContactsSelect2, 0, m__ContactIDIsNull)
            m_ContactCode = dsDefault.Db.GetString(xContactsSelect2, 1, m__ContactCodeIsNull)
            m_ContactPosition = dsDefault.Db.GetString(xContactsSelect2, 2, m__ContactPositionIsNull)
            m_ContactFirstName = dsDefault.Db.GetString(xContactsSelect2, 3, m__ContactFirstNameIsNull)
            m_ContactLastName = dsDefault.Db.GetString(xContactsSelect2, 4, m__ContactLastNameIsNull)
            m_ContactInitials = dsDefault.Db.GetString(xContactsSelect2, 5, m__ContactInitialsIsNull)
            m_ContactPhone1 = dsDefault.Db.GetString(xContactsSelect2, 6, m__ContactPhone1IsNull)
            m_ContactPhone2 = dsDefault.Db.GetString(xContactsSelect2, 7, m__ContactPhone2IsNull)
            m_ContactMobile = dsDefault.Db.GetString(xContactsSelect2, 8, m__ContactMobileIsNull)
            m_ContactFax = dsDefault.Db.GetString(xContactsSelect2, 9, m__ContactFaxIsNull)
            m_ContactEmail = dsDefault.Db.GetString(xContactsSelect2, 10, m__ContactEmailIsNull)
            m_ContactNote = dsDefault.Db.GetString(xContactsSelect2, 11, m__ContactNoteIsNull)
            m_ContactIsActive = dsDefault.Db.GetBoolean(xContactsSelect2, 12, m__ContactIsActiveIsNull)

            m_SalutationName = dsDefault.Db.GetString(xContactsSelect2, 13, m__SalutationNameIsNull)
            m_CompanyID = dsDefault.Db.GetInt64(xContactsSelect2, 14, m__CompanyIDIsNull)
            m_DepartmentID = dsDefault.Db.GetInt64(xContactsSelect2, 15, m__DepartmentIDIsNull)
            m_SalutationID = dsDefault.Db.GetInt64(xContactsSelect2, 16, m__SalutationIDIsNull)
            m_SalutationName = dsDefault.Db.GetString(xContactsSelect2, 13, m__SalutationNameIsNull)
            rowxContacts = vwCommsContactsSet.xContacts.NewxContactsRow
            ' Handle dbnull values
            rowxContacts.Item("ContactID") = IIf(m__ContactIDIsNull, System.Convert.DBNull, m_ContactID)
            rowxContacts.Item("ContactCode") = IIf(m__ContactCodeIsNull, System.Convert.DBNull, m_ContactCode)
            rowxContacts.Item("ContactPosition") = IIf(m__ContactPositionIsNull, System.Convert.DBNull, m_ContactPosition)
            rowxContacts.Item("ContactFirstName") = IIf(m__ContactFirstNameIsNull, System.Convert.DBNull, m_ContactFirstName)
            rowxContacts.Item("ContactLastName") = IIf(m__ContactLastNameIsNull, System.Convert.DBNull, m_ContactLastName)
            rowxContacts.Item("ContactInitials") = IIf(m__ContactInitialsIsNull, System.Convert.DBNull, m_ContactInitials)
            rowxContacts.Item("ContactPhone1") = IIf(m__ContactPhone1IsNull, System.Convert.DBNull, m_ContactPhone1)
            rowxContacts.Item("ContactPhone2") = IIf(m__ContactPhone2IsNull, System.Convert.DBNull, m_ContactPhone2)
            rowxContacts.Item("ContactMobile") = IIf(m__ContactMobileIsNull, System.Convert.DBNull, m_ContactMobile)
            rowxContacts.Item("ContactFax") = IIf(m__ContactFaxIsNull, System.Convert.DBNull, m_ContactFax)
            rowxContacts.Item("ContactEmail") = IIf(m__ContactEmailIsNull, System.Convert.DBNull, m_ContactEmail)
            rowxContacts.Item("ContactNote") = IIf(m__ContactNoteIsNull, System.Convert.DBNull, m_ContactNote)
            rowxContacts.Item("ContactIsActive") = IIf(m__ContactIsActiveIsNull, System.Convert.DBNull, m_ContactIsActive)
            rowxContacts.Item("SalutationName") = IIf(m__SalutationNameIsNull, System.Convert.DBNull, m_SalutationName)
            rowxContacts.Item("CompanyID") = IIf(m__CompanyIDIsNull, System.Convert.DBNull, m_CompanyID)
            rowxContacts.Item("DepartmentID") = IIf(m__DepartmentIDIsNull, System.Convert.DBNull, m_DepartmentID)
            Me.AddRowXcontacts()

            lRowCount = lRowCount + 1
            cmxContactsSelect2.HasMoreRows = xContactsSelect2.Read
        Loop
        xContactsSelect2.Close()
        Me.Cleanup()
    End Sub

    ' <summary>
    ' This method cleans up all database objects and disconnects from the database.
    ' </summary>
    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub

    ' <summary>
    ' Adds an row object in the dataset
    ' </summary>
    Private Sub AddRowXcontacts()
        ' Add the row to the table
        vwCommsContactsSet.xContacts.AddxContactsRow(rowxContacts)
        ' Call accept changes for this row so that the row state is reset (if not, the row is marked as added)
        rowxContacts.AcceptChanges()
    End Sub


    ' <summary>
    ' Holds the filter condition that is added to the standard WHERE clause.
    ' </summary>
    Public Property Filter() As String Implements IvwCommsContactsDataAdapter.Filter
        Get
            Return filterCondition
        End Get
        Set(ByVal Value As String)
            filterCondition = Value
            filterString = QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property

    ' <summary>
    ' Initialize the order arraylist
    ' </summary>
    Private Sub Init_order_Xcontacts()
        Order = New ArrayList()
    End Sub

    ' <summary>
    ' Returns the attribute names for a given attribute names
    ' </summary>
    Public Shared Function GetAttributeName(ByVal attr As Attribute) As String
        Return attributeNames(attr)
    End Function


    '! Initializes the member variables.
    Private Sub Initialize()
        resourceManager = DeKlarit.Utils.ResourceManager.Instance
        resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly)
        scmdbuf = ""
        m_WhereString = ""
        m_RecordCount = 0
        sWhereSep = ""
        m_TopRowCount = 0
        m__ContactIDIsNull = False
        m_ContactID = 0
        m__ContactCodeIsNull = False
        m_ContactCode = ""
        m__ContactPositionIsNull = False
        m_ContactPosition = ""
        m__ContactFirstNameIsNull = False
        m_ContactFirstName = ""
        m__ContactLastNameIsNull = False
        m_ContactLastName = ""
        m__ContactInitialsIsNull = False
        m_ContactInitials = ""
        m__ContactPhone1IsNull = False
        m_ContactPhone1 = ""
        m__ContactPhone2IsNull = False
        m_ContactPhone2 = ""
        m__ContactMobileIsNull = False
        m_ContactMobile = ""
        m__ContactFaxIsNull = False
        m_ContactFax = ""
        m__ContactEmailIsNull = False
        m_ContactEmail = ""
        m__ContactNoteIsNull = False
        m_ContactNote = ""
        m__ContactIsActiveIsNull = False
        m_ContactIsActive = False
        m__SalutationNameIsNull = False
        m_SalutationName = ""
        m__CompanyIDIsNull = False
        m_CompanyID = 0
        m__DepartmentIDIsNull = False
        m_DepartmentID = 0
        m__SalutationIDIsNull = False
        m_SalutationID = 0
        If Me.Transaction Is Nothing Then
            Me.Transaction = Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName))
        End If
    End Sub
End Class

' Builds and runs one parameterized SQL Server query that joins asset rows to their location,
' site, department, condition, type and category rows, filtered by substring matches and a
' disposed flag, and returns the open IDataReader. Callers may set Order, Filter and Transaction
' first and then call Open, which rebuilds the ORDER BY text and a new DataStore, gets a
' connection bound to the transaction, assembles the SQL, binds eight parameters and executes.
' Dispose (or Close) closes the reader, then the connection, then the DataStore. The shared
' attributeNames array is indexed by the Attribute enum's integer values, so the two must stay in
' the same order.
Option Strict Off
Option Explicit On
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports Deklarit.Data
Imports Deklarit.Utils

Public Class sDisposeDataReader
    Implements IDisposable

    ' Filter attributes for dynamically constructing query filters
    Public Enum Attribute
        ''' <summary>
        ''' Values start at 0 and index attributeNames directly, so AssetID (0) maps to
        ''' "TM1.[AssetID]" and AssetIsCheckedOut (9) to the last entry.
        ''' </summary>
        AssetID ' tm1.[AssetID]
        AssetNo ' tm1.[AssetNo]
        AssetTypeDescription ' t6.[AssetTypeDescription]
        SiteDescription ' t3.[SiteDescription]
        LocationDescription ' t2.[LocationDescription]
        ConditionDescription ' t5.[ConditionDescription]
        DepartmentName ' t4.[DepartmentName]
        AssetCategoryDescription ' t7.[AssetCategoryDescription]
        AssetIsDisposed ' tm1.[AssetIsDisposed]
        AssetIsCheckedOut ' tm1.[AssetIsCheckedOut]
    End Enum

    ' Order attributes for rearranging data in output list
    Public Class OrderAttribute
        Public OrderAttributeName As sDisposeDataReader.Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String
        Public Sub New(ByVal orderAttributeName As sDisposeDataReader.Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            ' The column text is looked up once here, so the string stays fixed for this entry
            ' even if the Order list is later rearranged.
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub
        ''' <summary>
        ''' Same as the other constructor with the direction defaulted to ascending.
        ''' </summary>
        Public Sub New(ByVal orderAttributeName As sDisposeDataReader.Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub
    End Class

    ''' <summary>
    ''' When this is still Nothing at Open time, Initialize fills it from the thread's named data
    ''' slot, and its presence also switches the reader's CommandBehavior to Default.
    ''' </summary>
    Private daCurrentTransaction As IDbTransaction

    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    Private orderString As String
    ''' <summary>
    ''' Built from the same list with every entry's direction inverted, because GetOrderString is
    ''' called with AscendingOrder set to False.
    ''' </summary>
    Private reverseOrderString As String
    Private orderArray As ArrayList

    ' Strings containing the fields and the associated DEKLARIT source
    Private Shared attributeNames() As String = _
       {"TM1.[AssetID]", _
    "TM1.[AssetNo]", _
    "T6.[AssetTypeDescription]", _
    "T3.[SiteDescription]", _
    "T2.[LocationDescription]", _
    "T5.[ConditionDescription]", _
    "T4.[DepartmentName]", _
    "T7.[AssetCategoryDescription]", _
    "TM1.[AssetIsDisposed]", _
    "TM1.[AssetIsCheckedOut]"}
    Private scmdbuf As String
    Private m_WhereString As String
    Private m_Disposed As Boolean
    Private m_Closed As Boolean
    Private lV14strAss As String
    Private lV8strLoca As String
    Private lV9strSite As String
    Private lV10strCon As String
    Private lV11strSer As String
    Private lV12strDep As String
    Private lV13strCat As String
    Private dsDefault As Deklarit.Data.DataStore
    Private connDefault As Deklarit.Data.ReadWriteConnection
    Private cmeaAssetSelect3 As Deklarit.Data.ReadWriteCommand
    Private eaAssetSelect3 As IDataReader
    Public Sub New()
        MyBase.New()

        ' Order definition
        Init_order_Eaasset()

        ' The list is empty here, so both strings come out empty; entries added to Order later
        ' only take effect when Open recomputes them in init_reader.
        orderString = GetOrderString(Me.Order, True)
        reverseOrderString = GetOrderString(Me.Order, False)
    End Sub

    ''' <summary>
    ''' Runs at the start of every Open, so each Open gets freshly reset fields, current ORDER BY
    ''' text and a new DataStore.
    ''' </summary>
    Private Sub init_reader()
        ' Initialization of class level variables
        Initialize()

        orderString = GetOrderString(Me.Order, True)
        reverseOrderString = GetOrderString(Me.Order, False)

        ' Default datastore for reader
        dsDefault = New Deklarit.Data.DataStore( _
                   New Deklarit.Data.SqlServer2005Handler(), _
                   "System.Data.SqlClient", _
                   Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        m_Disposed = False
        m_Closed = True
    End Sub

    Public Property Transaction() As IDbTransaction
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal Value As IDbTransaction)
            daCurrentTransaction = Value
        End Set
    End Property

    ' Open the data reader with the specified parameters
    Public Function Open( _
              ByVal strLocationName As System.String, _
              ByVal strSiteName As System.String, _
              ByVal strConditionDescription As System.String, _
              ByVal strSerialNo As System.String, _
              ByVal strDepartmentName As System.String, _
              ByVal strCategoryDescription As System.String, _
              ByVal strAssetNo As System.String, _
              ByVal boolIsDisposed As System.Boolean) As IDataReader

        ' Must run before the connection is requested, because it creates dsDefault and may load
        ' the transaction from the thread slot.
        init_reader()

        '  Status of the object is opened
        m_Closed = False

        ' The connections used for the object browsing
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        ' The where clause of the query
        m_WhereString = " WHERE " + filterString + " " + _
       " (TM1.[AssetNo] like '%' + @strAssetNo + '%')" + " AND" + _
       " (T2.[LocationName] like '%' + @strLocationName + '%')" + " AND" + _
       " (T3.[SiteName] like '%' + @strSiteName + '%')" + " AND" + _
       " (T5.[ConditionDescription] like '%' + @strConditionDescription + '%')" + " AND" + _
       " (TM1.[AssetSerialNo] like '%' + @strSerialNo + '%')" + " AND" + _
       " (T4.[DepartmentName] like '%' + @strDepartmentName + '%')" + " AND" + _
       " (T7.[AssetCategoryDescription] like '%' + @strCategoryDescription + '%')" + " AND" + _
       " (TM1.[AssetIsDisposed] = @boolIsDisposed)"

        ' The query for the current data reader
        scmdbuf = "SELECT " & _
       "TM1.[AssetID], " & _
       "TM1.[AssetNo], " & _
       "T6.[AssetTypeDescription], " & _
       "T3.[SiteDescription], " & _
       "T2.[LocationDescription], " & _
       "T5.[ConditionDescription], " & _
       "T4.[DepartmentName], " & _
       "T7.[AssetCategoryDescription], " & _
       "TM1.[AssetIsDisposed], " & _
       "TM1.[AssetIsCheckedOut], " & _
       "TM1.[LocationID], " & _
       "T2.[SiteID], " & _
       "TM1.[DepartmentID], " & _
       "TM1.[ConditionID], " & _
       "TM1.[AssetTypeID], " & _
       "T6.[AssetCategoryID], " & _
       "TM1.[AssetSerialNo], " & _
       "T3.[SiteName], " & _
       "T2.[LocationName] " & _
        "FROM ((((((" & _
           "[eaAsset] TM1 " & _
           "INNER JOIN [eaLocation] T2 ON T2.[LocationID] = TM1.[LocationID]) " & _
           "INNER JOIN [eaSite] T3 ON T3.[SiteID] = T2.[SiteID]) " & _
           "INNER JOIN [xDepartment] T4 ON T4.[DepartmentID] = TM1.[DepartmentID]) " & _
           "INNER JOIN [eaCondition] T5 ON T5.[ConditionID] = TM1.[ConditionID]) " & _
           "INNER JOIN [eaAssetType] T6 ON T6.[AssetTypeID] = TM1.[AssetTypeID]) " & _
           "INNER JOIN [eaAssetCategory] T7 ON T7.[AssetCategoryID] = T6.[AssetCategoryID])" & _
        m_WhereString & _
       " " & orderString & " " & _
       " "

        ' The command object which encapsulates the query and the parameters
        cmeaAssetSelect3 = connDefault.GetCommand(scmdbuf, False)

        ' The guard stops the parameters being added a second time if GetCommand hands back a
        ' command that already carries them.
        If (cmeaAssetSelect3.IDbCommand.Parameters.Count = 0) Then

            ' The order of these Add calls fixes the indexes 0 to 7 used by SetParameter below, so
            ' the two lists must be changed together.
            cmeaAssetSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strAssetNo", DbType.String, 50))
            cmeaAssetSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strLocationName", DbType.String, 50))
            cmeaAssetSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strSiteName", DbType.String, 50))
            cmeaAssetSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strConditionDescription", DbType.String, 50))
            cmeaAssetSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strSerialNo", DbType.String, 50))
            cmeaAssetSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strDepartmentName", DbType.String, 50))
            cmeaAssetSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strCategoryDescription", DbType.String, 50))
            cmeaAssetSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@boolIsDisposed", DbType.Boolean))

        End If

        ' Pad String parameters with wildcard (%) character
        lV14strAss = StringUtil.PadRight(StringUtil.RTrim(strAssetNo), 50, "%")
        ' RTrim first stops trailing spaces becoming part of the pattern; for example "AB "
        ' becomes "AB" followed by 48 '%' characters, so '%' + value + '%' matches any name
        ' containing AB, while an empty input becomes 50 '%' and matches any non-null value.
        lV8strLoca = StringUtil.PadRight(StringUtil.RTrim(strLocationName), 50, "%")
        lV9strSite = StringUtil.PadRight(StringUtil.RTrim(strSiteName), 50, "%")
        lV10strCon = StringUtil.PadRight(StringUtil.RTrim(strConditionDescription), 50, "%")
        lV11strSer = StringUtil.PadRight(StringUtil.RTrim(strSerialNo), 50, "%")
        lV12strDep = StringUtil.PadRight(StringUtil.RTrim(strDepartmentName), 50, "%")
        lV13strCat = StringUtil.PadRight(StringUtil.RTrim(strCategoryDescription), 50, "%")

        cmeaAssetSelect3.SetParameter(0, lV14strAss)
        cmeaAssetSelect3.SetParameter(1, lV8strLoca)
        cmeaAssetSelect3.SetParameter(2, lV9strSite)
        cmeaAssetSelect3.SetParameter(3, lV10strCon)
        cmeaAssetSelect3.SetParameter(4, lV11strSer)
        cmeaAssetSelect3.SetParameter(5, lV12strDep)
        cmeaAssetSelect3.SetParameter(6, lV13strCat)
        cmeaAssetSelect3.SetParameter(7, boolIsDisposed)
        ' The Or keeps any flags already in the mask and adds NotFound.
        cmeaAssetSelect3.ErrorMask = cmeaAssetSelect3.ErrorMask Or ErrorMask.NotFound

        ' Without a transaction the configured reader behavior is used; inside a transaction
        ' CommandBehavior.Default is used instead.
        eaAssetSelect3 = cmeaAssetSelect3.ExecuteReader(  _
        CType(IIf(daCurrentTransaction Is Nothing, _
          Configuration.ReaderCommandBehavior, CommandBehavior.Default), CommandBehavior))

        ' The reader stays owned by this object; Dispose closes it, so callers should finish
        ' reading before disposing.
        Return eaAssetSelect3
    End Function

    ' Close the data reader
    Public Sub Dispose() Implements IDisposable.Dispose
        ' The flag is set before any closing so a second call does nothing, even if a close below
        ' throws.
        If Not m_Disposed Then

            m_Disposed = True
            ' The nested Finally blocks make the connection close and the DataStore cleanup run
            ' even when an earlier close throws.
            Try
                If Not eaAssetSelect3 Is Nothing Then eaAssetSelect3.Close()
            Finally
                Try
                    If Not connDefault Is Nothing Then connDefault.Close()
                Finally
                    Cleanup()
                End Try
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Alias for Dispose, so closing also disposes the DataStore.
    ''' </summary>
    Public Sub Close()
        Dispose()
    End Sub


    Public Property Order() As ArrayList
        Get
            Return Me.orderArray
        End Get
        Set(ByVal Value As ArrayList)
            Me.orderArray = Value
        End Set
    End Property

    ' Build the 'ORDER BY' string used to sort the output list
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim strOrder As String = ""
        Dim SepString As String = ""

        ' The prefix is only needed for a non-empty list; an empty list returns "", and a Nothing
        ' list throws at the Count call.
        If ListOrder.Count > 0 Then SepString = " ORDER BY "

        Dim obj As OrderAttribute

        ' Each element is cast to OrderAttribute, so any other type in the list fails here.
        For Each obj In ListOrder

            ' With [AssetNo ascending, SiteDescription descending] and AscendingOrder True the
            ' result is " ORDER BY  TM1.[AssetNo],  T3.[SiteDescription] DESC"; with False the
            ' DESC moves to AssetNo.
            If (obj.OrderAttributeAscending = AscendingOrder) Then
                strOrder = strOrder & SepString & " " & obj.OrderAttributeString
            Else
                strOrder = strOrder & SepString & " " & obj.OrderAttributeString & " DESC"
            End If
            ' After the first entry the separator becomes a comma so later columns are appended to
            ' the same ORDER BY.
            SepString = ", "
        Next
        Return strOrder

    End Function

    ' Filter condition specified by the user.
    Property Filter() As String
        Get
            Return filterCondition
        End Get
        Set(ByVal Value As String)

            filterCondition = Value
            ' The converted text is inserted verbatim right after WHERE in Open, ahead of the
            ' fixed LIKE conditions.
            filterString = QueryHelper.AddFilterString(filterCondition)

        End Set
    End Property

    Private Sub Init_order_Eaasset()
        ' Ensures Order is never Nothing, which GetOrderString relies on.
        Order = New ArrayList()
    End Sub

    ' Returns the DEKLARIT source for the attribute
    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        ' An integer cast to Attribute outside 0 to 9 raises IndexOutOfRangeException.
        Return attributeNames(attribute)
    End Function


    ' Close the DataStore when this object is disposed of.
    Protected Sub Cleanup()
        ' dsDefault keeps its reference after disposal; the next Open replaces it with a new
        ' DataStore.
        If Not dsDefault Is Nothing Then dsDefault.Dispose()
    End Sub

    ' Initialization method
    Private Sub Initialize()

        ' m_Closed is set False here, then True at the end of init_reader, and False again in
        ' Open.
        m_Disposed = False
        m_Closed = False

        scmdbuf = ""
        m_WhereString = ""
        lV14strAss = ""
        lV8strLoca = ""
        lV9strSite = ""
        lV10strCon = ""
        lV11strSer = ""
        lV12strDep = ""
        lV13strCat = ""

        ' An explicitly set Transaction takes precedence; otherwise the transaction stored in the
        ' thread's named slot is used, the same slot name passed to the DataStore.
        If Transaction Is Nothing Then
            Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
        End If

    End Sub

End Class

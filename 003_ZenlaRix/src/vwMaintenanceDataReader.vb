' Runs a parameterised SELECT that joins eaMaintenance to eaMaintenanceOccurs for one
' MaintenanceID and hands the open IDataReader back to the caller. Callers may set Transaction,
' Filter and Order before Open. Open calls init_reader, which rebuilds the order strings and
' creates a fresh DataStore, then builds the SQL from the filter and order strings and executes
' it. The Attribute enum indexes the shared attributeNames array, which OrderAttribute and
' GetOrderString use to turn enum values into column references. Dispose closes the reader, then
' the connection, then the DataStore, each in a Finally so later steps still run if an earlier one
' throws.
Imports Deklarit.Data
Imports System.Data
Imports System.Threading

Public Class vwMaintenanceDataReader
    Implements IDisposable

    

    ''' <summary>
    ''' Each value's integer position indexes attributeNames, so members must stay in the same order
    ''' as that array and the SELECT list.
    ''' </summary>
    Public Enum Attribute As Integer
        MaintenanceID
        MaintenanceOccursID
        MaintenanceInstructions
        MaintenanceStartDate
        MaintenanceAssignedToID
        MaintenanceWarrantyEnds
        MaintenanceWarrantyBegins
        MaintenanceWarrantyProvider
        MaintenanceOccursDescription
        MaintenanceOccursNoOfDays
        MaintenanceOccursNoOfMonths
        MaintenanceOccursIsActive
        MaintenanceOccursDayOfTheWeek
        MaintenanceOccursNoOfWeeks
        MaintenanceOccursUseMonthMethod1
        MaintenanceOccursTabSelected
    End Enum

    ' **
    ' * The transaction to use if the Open method is called.
    ' **
    Public Property Transaction() As IDbTransaction
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal Value As IDbTransaction)
            daCurrentTransaction = Value
        End Set
    End Property

    ' **
    ' * Opens a data reader based on the specified input variables.
    ' **
    Public Function Open(intMaintenanceID As Int32) As System.Data.IDataReader
        ' Re-running init_reader on every Open picks up any Order set since construction and gives
        ' this call its own DataStore.
        init_reader()
        m_Closed = False
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        ' filterString is placed directly before the key condition. An unset Filter leaves it
        ' Nothing, which VB string concatenation treats as empty, giving just the MaintenanceID
        ' test.
        m_WhereString = " WHERE " + filterString + "  TM1.[MaintenanceID] = @intMaintenanceID"
        scmdbuf = "SELECT TM1.[MaintenanceID], TM1.[MaintenanceOccursID], TM1.[MaintenanceInstructions], TM1.[MaintenanceStartDate], TM1.[MaintenanceAssignedToID], TM1.[MaintenanceWarrantyEnds], TM1.[MaintenanceWarrantyBegins], TM1.[MaintenanceWarrantyProvider], T2.[MaintenanceOccursDescription], T2.[MaintenanceOccursNoOfDays], T2.[MaintenanceOccursNoOfMonths], T2.[MaintenanceOccursIsActive], T2.[MaintenanceOccursDayOfTheWeek], T2.[MaintenanceOccursNoOfWeeks], T2.[MaintenanceOccursUseMonthMethod1], T2.[MaintenanceOccursTabSelected] FROM ([eaMaintenance] TM1 INNER JOIN [eaMaintenanceOccurs] T2 ON T2.[MaintenanceOccursID] = TM1.[MaintenanceOccursID])" + m_WhereString + " " + orderString + "  "
        cmeaMaintenanceSelect3 = connDefault.GetCommand(scmdbuf, False)
        ' The parameter is added only when the command has none, so a command that already carries
        ' one does not get a duplicate; SetParameter(0) then fills that first slot.
        If cmeaMaintenanceSelect3.IDbCommand.Parameters.Count = 0 Then
            cmeaMaintenanceSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@intMaintenanceID", DbType.Int32))
        End If
        cmeaMaintenanceSelect3.SetParameter(0, intMaintenanceID)
        ' Or keeps whatever mask bits the command already had and adds NotFound.
        cmeaMaintenanceSelect3.ErrorMask = ErrorMask.NotFound Or cmeaMaintenanceSelect3.ErrorMask
        ' With no transaction the configured reader behaviour is used; inside a transaction it
        ' falls back to Default. The reader is also kept in a field so Dispose can close it.
        eaMaintenanceSelect3 = cmeaMaintenanceSelect3.ExecuteReader(CType(IIf(daCurrentTransaction Is Nothing, Configuration.ReaderCommandBehavior, CommandBehavior.Default), CommandBehavior))
        Return eaMaintenanceSelect3
    End Function

    ' **
    ' * Implements IDisposable.
    ' **
    Public Sub Dispose() Implements IDisposable.Dispose
        ' The flag is set first, so a second Dispose or Close does nothing.
        If Not m_Disposed Then
            m_Disposed = True
            Try
                eaMaintenanceSelect3.Close()
            Finally
                Try
                    connDefault.Close()
                Finally
                    Cleanup()
                End Try
            End Try
        End If
    End Sub

    ' **
    ' * Closes the reader.
    ' **
    Public Sub Close()
        Dispose()
    End Sub


    ' **
    ' * The collection of Attributes that specifies how to order the data read
    ' * by the reader. Add Attributes to this collection to get the data
    ' * ordered ascending or descending by those Attributes. The Attributes are specified
    ' * using the Attribute enumeration, and they must be set with the Order attribute.
    ' * This property must be set before opening the reader.
    ' **
    Public Property Order As ArrayList
        Get
            Return orderArray
        End Get
        Set(ByVal Value As ArrayList)
            orderArray = Value
        End Set
    End Property

    ''' <summary>
    ''' Entries whose ascending flag equals AscendingOrder are plain and the others get DESC, so
    ''' passing False flips every direction. For a single ascending MaintenanceID entry, True gives
    ''' " ORDER BY  TM1.[MaintenanceID]" and False adds " DESC". Later entries are joined with ", ",
    ''' and an empty list returns "".
    ''' </summary>
    Public Shared Function GetOrderString(ListOrder As ArrayList, AscendingOrder As Boolean) As String
        Dim strOrderString As String = ""
        Dim strComma As String = ""
        Dim strOrder As String = ""
        Dim Order As OrderAttribute

        If ListOrder.Count > 0 Then
            strComma = " ORDER BY "
        End If
        For Each Order In ListOrder
            If Order.OrderAttributeAscending = AscendingOrder Then
                strOrderString = strOrderString + strComma + " " + Order.OrderAttributeString
            Else
                strOrderString = strOrderString + strComma + " " + Order.OrderAttributeString + " DESC"
            End If
            strComma = ", "
        Next Order
        Return strOrderString
    End Function

    ' **
    ' * The condition that all the records returned by this reader should comply
    ' * with. It is written in the form of an SQL condition.
    ' **
    Public Property Filter() As String
        Get
            Return filterCondition
        End Get
        Set(ByVal Value As String)
            filterCondition = Value
            ' The SQL fragment is derived here at set time, and Open reads only this derived
            ' value.
            filterString = QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property

    ''' <summary>
    ''' The default ordering is MaintenanceID ascending.
    ''' </summary>
    Private Sub Init_order_Eamaintenance()
        Order = New ArrayList()
        Order.Add(New vwMaintenanceDataReader.OrderAttribute(vwMaintenanceDataReader.Attribute.MaintenanceID, True))
    End Sub

    Public Shared Function GetAttributeName(attributeValue As Attribute) As String
        Return attributeNames(CType(attributeValue, Int32))
    End Function


    Public Sub New()
        Init_order_Eamaintenance()
        ' Precomputed for the default order; init_reader recomputes both strings from Order on
        ' each Open.
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
    End Sub

    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        ''' <summary>
        ''' The column text is resolved once, when the instance is built, from attributeNames.
        ''' </summary>
        Public Sub New(attributeName As Attribute, isAscending As Boolean)
            Me.OrderAttributeName = attributeName
            Me.OrderAttributeAscending = isAscending
            Me.OrderAttributeString = attributeNames(CType(Me.OrderAttributeName, Int32))
        End Sub
        ''' <summary>
        ''' Omitting the direction means ascending.
        ''' </summary>
        Public Sub New(attributeName As Attribute)
            Me.OrderAttributeName = attributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = attributeNames(CType(Me.OrderAttributeName, Int32))
        End Sub
    End Class

    Private Shared attributeNames() As String = New String() _
           { _
               "TM1.[MaintenanceID]", "TM1.[MaintenanceOccursID]", "TM1.[MaintenanceInstructions]", "TM1.[MaintenanceStartDate]", "TM1.[MaintenanceAssignedToID]", "TM1.[MaintenanceWarrantyEnds]", "TM1.[MaintenanceWarrantyBegins]", "TM1.[MaintenanceWarrantyProvider]", "T2.[MaintenanceOccursDescription]", "T2.[MaintenanceOccursNoOfDays]", "T2.[MaintenanceOccursNoOfMonths]", "T2.[MaintenanceOccursIsActive]", "T2.[MaintenanceOccursDayOfTheWeek]", "T2.[MaintenanceOccursNoOfWeeks]", "T2.[MaintenanceOccursUseMonthMethod1]", "T2.[MaintenanceOccursTabSelected]" _
           }


    Private daCurrentTransaction As IDbTransaction
    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    Private orderString As String
    Private reverseOrderString As String
    Private orderArray As ArrayList
    Private scmdbuf As String
    Private m_WhereString As String

#Region "Private"
    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub

    Private Sub Initialize()
        m_Disposed = False
        m_Closed = False
        scmdbuf = ""
        m_WhereString = ""
        ' A transaction set through the property wins. Only when none is set is one taken from the
        ' thread's named data slot, which may also be Nothing.
        If Transaction Is Nothing Then
            Transaction = CType(Thread.GetData( _
              Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), _
              IDbTransaction)
        End If
    End Sub

#End Region

#Region "VB More Methods"
    Private Sub init_reader()
        Initialize()
        orderString = GetOrderString(Me.Order, True)
        reverseOrderString = GetOrderString(Me.Order, False)

        ' Each Open builds a new DataStore for SQL Server on the configured connection string,
        ' using the same transaction slot name as Initialize.
        dsDefault = New DataStore(New SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        m_Disposed = False
        ' Open sets m_Closed back to False right after this returns.
        m_Closed = True
    End Sub
#End Region


#Region "Private Fields"
    ''' <summary>
    ''' Initialize resets this flag, so after Dispose a later Open runs with a new DataStore and
    ''' connection.
    ''' </summary>
    Private m_Disposed As Boolean
    Private m_Closed As Boolean
    Private dsDefault As DataStore
    Private connDefault As ReadWriteConnection
    Private cmeaMaintenanceSelect3 As ReadWriteCommand
    ''' <summary>
    ''' The same object Open returns to the caller, so Close or Dispose ends the caller's reader as
    ''' well.
    ''' </summary>
    Private eaMaintenanceSelect3 As IDataReader
#End Region

End Class

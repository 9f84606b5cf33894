Option Strict Off
Option Explicit On
Imports Deklarit.Data
Imports System.Threading

''' <summary>
''' Opens a forward-only reader over the eaMaintenance rows of one occurrence. Each Open creates a
''' new DataStore and clears the disposed flag, so the instance can be opened again after Close. The
''' caller must call Close or Dispose to release the connection.
''' </summary>
Public Class sMaintenanceDataReader
    Implements IDisposable

    ' IMPLEMENTED CLASS INTERFACE

    ' Transaction management
    Private daCurrentTransaction As IDbTransaction
    Public Property Transaction() As IDbTransaction
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal Value As IDbTransaction)
            daCurrentTransaction = Value
        End Set
    End Property

    ' Filter members
    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String


    ' Order members
    Private orderString As String
    Private reverseOrderString As String
    ' Keep orderArray as private to avoid outside user controlled modifications
    Private orderArray As ArrayList

    Public Property Order() As ArrayList
        Get
            Return orderArray
        End Get
        Set(ByVal Value As ArrayList)
            orderArray = Value
        End Set
    End Property


    ''' <summary>
    ''' Follows the same rule as the adapter: an attribute gets DESC when its direction differs from
    ''' AscendingOrder, and an empty list gives an empty string.
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, _
                                        ByVal AscendingOrder As Boolean) As String
        Dim orderString As String = ""
        Dim separator As String = ""

        ' if at least an attribute is to be included here, we put ORDER BY 
        If ListOrder.Count > 0 Then
            separator = " ORDER BY "
        End If

        Dim oAtt As OrderAttribute
        For Each oAtt In ListOrder
            ' Check if requested order type for this attribute is the same as required in this call 
            If oAtt.OrderAttributeAscending = AscendingOrder Then
                orderString += separator + " " + oAtt.OrderAttributeString

            Else
                orderString += separator + " " + oAtt.OrderAttributeString + " DESC"

            End If

            separator = ", "
        Next oAtt

        Return orderString
    End Function

    ' OPEN interface
    Public Function Open(ByVal intOccursID As Integer) As System.Data.IDataReader

        ' Initialize class instance fields, due to the fact that ADO.NET
        ' calls the constructor only once.
        init_reader()

        ' init_reader leaves m_Closed True. It becomes False only here, just before a reader is
        ' returned.
        m_Closed = False

        'Obtain read/write connection (standard data source and transaction management)
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        ' CODE SELECTING MAIN DATA RECORD SOURCE
        m_WhereString = " WHERE " + filterString + "  TM1.[MaintenanceOccursID] = @intOccursID"
        ' filterString sits between WHERE and the occurrence condition, so it must be empty or end
        ' with its own connector.
        scmdbuf = "SELECT TM1.[MaintenanceOccursID], TM1.[MaintenanceID] FROM [eaMaintenance] TM1" + m_WhereString + " " + orderString + "  "

        'Set the command with a SQL command
        cmeaMaintenanceSelect3 = connDefault.GetCommand(scmdbuf, False)

        ' Parameters are added only to a command that has none, so SetParameter(0, ...) always
        ' targets @intOccursID.
        If cmeaMaintenanceSelect3.IDbCommand.Parameters.Count = 0 Then
            cmeaMaintenanceSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@intOccursID", System.Data.DbType.Int32))
        End If

        cmeaMaintenanceSelect3.SetParameter(0, intOccursID)

        ' NotFound is OR-ed into the existing mask. In the ExecuteReader call below, the
        ' configured reader behavior applies only when there is no transaction; inside one, the
        ' default behavior is used.
        cmeaMaintenanceSelect3.ErrorMask = cmeaMaintenanceSelect3.ErrorMask Or ErrorMask.NotFound

        'Execute the SQL command and obtain the resultset
        eaMaintenanceSelect3 = cmeaMaintenanceSelect3.ExecuteReader(IIf(daCurrentTransaction Is Nothing, Configuration.ReaderCommandBehavior, System.Data.CommandBehavior.Default))
        'Return resultset object to client
        Return eaMaintenanceSelect3
        
    End Function


    ' CLOSE interface
    Private m_Disposed As Boolean
    Private m_Closed As Boolean

    ''' <summary>
    ''' The body runs once per Open. The nested Finally blocks close the connection and dispose the
    ''' DataStore even if closing the reader throws.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If Not m_Disposed Then
            'Dispose operations are done once
            m_Disposed = True

            ' Release the resultset
            Try
                eaMaintenanceSelect3.Close()

            Finally
                ' Release the transactional unit of work 
                Try
                    connDefault.Close()

                Finally
                    ' Release data source
                    Cleanup()
                End Try

            End Try

        End If
    End Sub

    Public Sub Close()
        Dispose()
    End Sub

    ' OrderAttribute definition
    Public Class OrderAttribute


        Public OrderAttributeName As Attribute

        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            ' attributeNames is indexed by enum value, so the array must keep the same order as
            ' the enum.
            OrderAttributeString = attributeNames(OrderAttributeName)
        End Sub

        Public Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            OrderAttributeString = attributeNames(OrderAttributeName)
        End Sub
    End Class

    Private Sub Init_order_Eamaintenance()
        Order = New ArrayList
        Order.Add(New OrderAttribute(Attribute.MaintenanceOccursID, True))
    End Sub

    ' Filter Interface
    Public Property Filter() As String
        Get
            Return filterCondition
        End Get
        Set(ByVal Value As String)
            ' Cache the original condition to avoid useless translation
            filterCondition = Value
            filterString = QueryHelper.AddFilterString(filterCondition)

        End Set
    End Property


    Public Enum Attribute
        MaintenanceOccursID
        MaintenanceID
    End Enum

    ' GETATTRIBUTENAME interface
    Private Shared attributeNames() As String = New String() {"TM1.[MaintenanceOccursID]", "TM1.[MaintenanceID]"}

    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        Return attributeNames(attribute)
    End Function

    ' Release a temporary resource and unbind DataSet form Adapter instance
    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub ' Cleanup()


    ' DEFAULT DATASOURCE HANDLE AND DBMS HANDLER
    Dim dsDefault As DataStore

    Dim connDefault As ReadWriteConnection

    Dim cmeaMaintenanceSelect3 As ReadWriteCommand
    Dim eaMaintenanceSelect3 As IDataReader


    Private scmdbuf As String
    Private m_WhereString As String


    ' METHODS PERFORMING OPERATION ON CLASS PRIVATE FIELDS
    Private Sub Initialize()


        m_Disposed = False

        m_Closed = False
        scmdbuf = ""
        m_WhereString = ""


        ' Set default transaction object, based on current thread data
        If (Me.Transaction Is Nothing) Then
            ' An assigned transaction is kept across Opens. The thread slot is read only while
            ' none is set.
            Transaction = CType(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
        End If

    End Sub ' Initialize()


    ''' <summary>
    ''' Runs on every Open. A new DataStore is needed each time because Dispose disposes the
    ''' previous one through Cleanup.
    ''' </summary>
    Private Sub init_reader()

        ' Initialize class instance fields, due to the fact that ADO.NET
        ' calls the constructor only once.
        Initialize()

        ' Support variable sorting 
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
        ' DEFAULT DATASOURCE HANDLE AND DBMS HANDLER
        dsDefault = New DataStore(New Deklarit.Data.SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        m_Disposed = False
        m_Closed = True

    End Sub

    Public Sub New()
        Init_order_Eamaintenance()
        ' Support variable sorting 
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
    End Sub ' New()
    
End Class

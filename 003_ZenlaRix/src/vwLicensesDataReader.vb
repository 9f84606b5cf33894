' Runs a filtered query on the xLicenses table and hands the caller a live IDataReader over the
' matching LicenseKey and LicenseValue rows. Open prepares state through init_reader, then builds
' the SQL from three pieces: the Filter text, LIKE tests on both columns, and the ORDER BY text
' that GetOrderString makes from the Order list. It executes that SQL on a connection from a fresh
' DataStore. The returned reader depends on this object's connection, so the caller must call
' Close or Dispose when done, which releases the reader, the connection and the DataStore in that
' order.
Option Strict Off
Option Explicit On 

Imports System.Data
Imports System.Data.Common
Imports System.Threading
Imports Deklarit.Data
Imports Deklarit.Security
Imports Deklarit.Service
Imports Deklarit.Utils
Imports System.Math

Public Class vwLicensesDataReader
   Implements IDisposable
 	
   '+---------------------------------------------------------------------------+
   '+ Class private members                                                     +
   '+---------------------------------------------------------------------------+
 
   Private daCurrentTransaction      As IDbTransaction
   Private filterCondition    As String
   Private filterString       As String
   Private filterStringCond   As String


   Private orderString        As String
   Private reverseOrderString As String
   Private orderArray         As ArrayList


   Private scmdbuf          As String
   Private m_WhereString    As String
   ''' <summary>
   ''' Guards Dispose so the reader, connection and store are released once per Open; init_reader
   ''' sets it back to False for the next Open.
   ''' </summary>
   Private m_Disposed       As Boolean
   Private m_Closed         As Boolean
   Private lV8strKey As String
   Private lV9strValu As String
   Private dsDefault          As DataStore
   Private connDefault        As ReadWriteConnection
   Private cmxLicensesSelect3   As ReadWriteCommand
   Private xLicensesSelect3   As IDataReader
   '+---------------------------------------------------------------------------+
   '+ Class attributes                                                          +
   '+---------------------------------------------------------------------------+

   Public Enum Attribute
      LicenseKey
      LicenseValue
   End Enum

   ''' <summary>
   ''' Indexed by the Attribute value, so the entries must stay in the same order as the enum
   ''' members.
   ''' </summary>
   Private Shared attributeNames() As String = New String() _
               { _
                "TM1.[LicenseKey]" _
                , "TM1.[LicenseValue]" _
               }

   Public Class OrderAttribute
      Public OrderAttributeName      As vwLicensesDataReader.Attribute
      Public OrderAttributeAscending As Boolean
      Public OrderAttributeString    As String


      Public Sub New(ByVal orderAttributeName As vwLicensesDataReader.Attribute _
                    , ByVal orderAttributeAscending As Boolean)

         Me.OrderAttributeName      = orderAttributeName
         Me.OrderAttributeAscending = orderAttributeAscending
         Me.OrderAttributeString    = vwLicensesDataReader.attributeNames(Me.OrderAttributeName)
      End Sub


      Public Sub New(ByVal orderAttributeName As vwLicensesDataReader.Attribute)

         Me.OrderAttributeName      = orderAttributeName
         Me.OrderAttributeAscending = True
         Me.OrderAttributeString    = vwLicensesDataReader.attributeNames(Me.OrderAttributeName)
      End Sub
   End Class

   '+---------------------------------------------------------------------------+
   '+ Class constructor
   '+---------------------------------------------------------------------------+

   Public Sub New()


      ' if list-order is fixed, init list order for this data object
      ' remove code when list order is changing dynamically
      '
      Init_order_Xlicenses()
      orderString = GetOrderString(Order, True)
      reverseOrderString = GetOrderString(Order, False)
   End Sub

   ''' <summary>
   ''' Runs at the start of every Open, so each query gets reset fields, freshly built order strings
   ''' and a new DataStore.
   ''' </summary>
   Private Sub init_reader()
      Initialize()
      orderString = GetOrderString(Order, True)
      reverseOrderString = GetOrderString(Order, False)
      ' A new store is needed because Dispose, through Cleanup, disposes the one used by the
      ' previous Open.
      dsDefault          = New DataStore(New Deklarit.Data.SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
      m_Disposed = False
      m_Closed = True
   End Sub

#Region "IDataAdapter Properties"

   Public Property Transaction As IDbTransaction
      Get
         Transaction = daCurrentTransaction
      End Get
      Set
         daCurrentTransaction = value
      End Set
   End Property


   Public Function Open(ByVal strKey As String, ByVal strValue As String) As IDataReader
      init_reader()
      m_Closed = False
      connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

      ' filterString is placed right after WHERE, ahead of the LIKE tests; if Filter was never set
      ' it is Nothing, which + joins as empty text.
      m_WhereString = " WHERE " + filterString + "  (TM1.[LicenseKey] like '%' + @strKey + '%') AND (TM1.[LicenseValue] like '%' + @strValue + '%')"

      '
      ' Insert Block Occurrence

      scmdbuf = "SELECT TM1.[LicenseKey], TM1.[LicenseValue] FROM [xLicenses] TM1" + m_WhereString + " " + orderString + "  "
      cmxLicensesSelect3 = connDefault.GetCommand(scmdbuf, false)
      ' Parameters are added only when the command has none, so a command that already carries
      ' them keeps two rather than gaining duplicates.
      If cmxLicensesSelect3.IDbCommand.Parameters.Count = 0 Then
         cmxLicensesSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strKey", DbType.String, 50))
         cmxLicensesSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strValue", DbType.String, 50))
      End if
      ' Trailing spaces are trimmed, then the value is padded to 50 characters with '%'. For
      ' example, "ab  " becomes "ab" followed by 48 '%', so it matches any key containing "ab". An
      ' empty value becomes 50 '%', which matches every non-null value.
      lV8strKey = StringUtil.PadRight(StringUtil.RTrim(strKey),50,"%")
      lV9strValu = StringUtil.PadRight(StringUtil.RTrim(strValue),50,"%")
      cmxLicensesSelect3.SetParameter(0, lV8strKey)
      cmxLicensesSelect3.SetParameter(1, lV9strValu)
      cmxLicensesSelect3.ErrorMask = cmxLicensesSelect3.ErrorMask Or ErrorMask.NotFound
      ' With no transaction the configured reader behavior is used; inside a transaction
      ' CommandBehavior.Default is used.
      xLicensesSelect3 = cmxLicensesSelect3.ExecuteReader(CType(IIf(daCurrentTransaction Is Nothing, Configuration.ReaderCommandBehavior, CommandBehavior.Default), CommandBehavior))
      Return xLicensesSelect3

   End Function

   ' Disposable interface (Idisposable)
   Public Sub Dispose() Implements IDisposable.Dispose
      If Not m_Disposed Then
         m_Disposed = True
         Try
            ' The nested Finally blocks make the connection close and the store disposal run even
            ' if closing the reader throws.
            xLicensesSelect3.Close()
         Finally
            Try
               connDefault.Close()
            Finally
              Cleanup()
            End Try
         End Try
      End If
   End Sub

   Public Sub Close()
      Dispose()
   End Sub


   Public Property Order() As ArrayList
      Get
         Order = orderArray
      End Get

      Set(ByVal Value As ArrayList)
         orderArray = Value
      End Set
   End Property


   ''' <summary>
   ''' For the list [LicenseKey ascending, LicenseValue descending], True gives " ORDER BY
   ''' TM1.[LicenseKey],  TM1.[LicenseValue] DESC" and False gives " ORDER BY  TM1.[LicenseKey]
   ''' DESC,  TM1.[LicenseValue]". An empty list gives "", which leaves the query unordered.
   ''' </summary>
   Public Shared Function GetOrderString(ByVal ListOrder As ArrayList _
                                         , ByVal AscendingOrder As Boolean) As String
      Dim orderString As String = ""
      Dim separator   As String = ""
      ' If the ListOrder is not empty the starting separator for the Order by
      ' command must be added
      '
      If (ListOrder.Count > 0)
         separator = " ORDER BY "
      End If
      ' for each attribute in the list order we add its name to the
      ' order by command.
      ' if the attribute is in the ascending we just add it in the string
      ' if the attribute is in the descending list we must add "DESC" after the
      ' attribute name.
      ' at the end if we add the attribute add a comma to separate visually
      ' the command

      Dim orderItem As OrderAttribute
      For Each orderItem in ListOrder
         ' DESC is added when the item's direction differs from the requested one, so passing
         ' False flips every item's direction.
         If (orderItem.OrderAttributeAscending = AscendingOrder) Then
            orderString = orderString + separator + " " + _
                          orderItem.OrderAttributeString
         Else
            orderString = orderString + separator + " " + _
                          orderItem.OrderAttributeString + " DESC" 
         End If
         ' Only the first item gets the ORDER BY prefix; each later item is joined with a comma.
         separator = ", "
      Next
      
      Return orderString
   End Function


#End Region


#Region "FilterString"

   Public Property Filter() As String 
      Get
         Filter = Me.filterCondition
      End Get
      Set
         filterCondition = Value
         ' Open uses whatever QueryHelper returns as a prefix to the fixed LIKE conditions, so the
         ' setting only affects queries opened after it is changed.
         Me.filterString = QueryHelper.AddFilterString(Me.filterCondition)
      End Set
   End Property


#End Region

#Region "init_order"

   Private Sub Init_order_Xlicenses()

      Order = New ArrayList()
   End Sub

#End Region

#Region "GetAttributeName"

   Public Shared Function GetAttributeName(attribute As vwLicensesDataReader.Attribute) As String
      Return attributeNames(attribute)
   End Function

#End Region

#Region "Initialize"

   ' Protected Methods

   Protected Sub Cleanup()
      ' Disposes the store without replacing it; the next init_reader creates the replacement.
      dsDefault.Dispose()
   End Sub

   Private Sub Initialize()
     
      m_Disposed = False
      m_Closed   = False
      scmdbuf = ""
      m_WhereString = ""
      lV8strKey = ""
      lV9strValu = ""
      ' An explicitly set transaction takes precedence; otherwise the transaction stored in the
      ' thread's named slot is used, and that value may be Nothing.
      If Me.Transaction Is Nothing Then
         Me.Transaction = CType(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
      End If
   End Sub

#End Region

End Class

' Opens forward-only readers over the eaMaintenanceOccurs table, either every row or the row with
' one ID, always ordered by ID and read with the NOLOCK hint. Each Open call first rebuilds the
' Deklarit data store through init_reader. If no transaction was set, it takes one from the
' thread's named data slot. The caller reads the returned IDataReader and must then call Close or
' Dispose. These close the reader, then the connection, then dispose the store.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports Deklarit.Data
Imports System.Data.Common
Imports System.Data.SqlTypes
Imports System.Threading
Imports Microsoft.VisualBasic


Public Class eaMaintenanceOccursDataReader : Implements IDisposable
    Private daCurrentTransaction As IDbTransaction
    Private scmdbuf As String
    Private m_Disposed As Boolean
    Private m_Closed As Boolean


    Private dsDefault As Deklarit.Data.DataStore
    Private connDefault As Deklarit.Data.ReadWriteConnection
    Private cmeaMaintenanceOccursSelect5 As Deklarit.Data.ReadWriteCommand
    Private eaMaintenanceOccursSelect5 As IDataReader

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Any earlier store that has not been disposed is disposed first, so calling Open again does
    ''' not leave the previous reader and connection open. Setting m_Closed to True means a Dispose
    ''' before a reader exists skips closing one.
    ''' </summary>
    Private Sub init_reader()
        If dsDefault IsNot Nothing AndAlso Not m_Disposed Then
            Dispose()
        End If
        Initialize()

        dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        m_Disposed = False
        m_Closed = True
    End Sub

    Public Property Transaction() As IDbTransaction
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal Data As IDbTransaction)
            daCurrentTransaction = Data
        End Set
    End Property

    Public Function Open() As IDataReader
        init_reader()
        m_Closed = False
        ' Passing the current transaction, which may be Nothing, lets the read join an open
        ' transaction.
        Me.connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        Me.cmeaMaintenanceOccursSelect5 = connDefault.GetCommand("SELECT TM1.[MaintenanceOccursID], TM1.[MaintenanceOccursDescription], TM1.[MaintenanceOccursNoOfDays], TM1.[MaintenanceOccursNoOfMonths], TM1.[MaintenanceOccursIsActive], TM1.[MaintenanceOccursDayOfTheWeek], TM1.[MaintenanceOccursNoOfWeeks], TM1.[MaintenanceOccursUseMonthMethod1], TM1.[MaintenanceOccursTabSelected] FROM [eaMaintenanceOccurs] TM1 WITH (NOLOCK) ORDER BY TM1.[MaintenanceOccursID] ", False)
        ' Outside a transaction the command behavior comes from
        ' Configuration.ReaderCommandBehavior. Inside one, CommandBehavior.Default is used
        ' instead.
        Me.eaMaintenanceOccursSelect5 = Me.cmeaMaintenanceOccursSelect5.ExecuteReader(CType(IIf(daCurrentTransaction Is Nothing, Configuration.ReaderCommandBehavior, CommandBehavior.Default), CommandBehavior))

        Return Me.eaMaintenanceOccursSelect5
    End Function 'Open

    Public Function OpenByMaintenanceOccursID(ByVal maintenanceOccursID As Long) As IDataReader
        init_reader()
        m_Closed = False
        Me.connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        Me.cmeaMaintenanceOccursSelect5 = connDefault.GetCommand("SELECT TM1.[MaintenanceOccursID], TM1.[MaintenanceOccursDescription], TM1.[MaintenanceOccursNoOfDays], TM1.[MaintenanceOccursNoOfMonths], TM1.[MaintenanceOccursIsActive], TM1.[MaintenanceOccursDayOfTheWeek], TM1.[MaintenanceOccursNoOfWeeks], TM1.[MaintenanceOccursUseMonthMethod1], TM1.[MaintenanceOccursTabSelected] FROM [eaMaintenanceOccurs] TM1 WITH (NOLOCK) WHERE TM1.[MaintenanceOccursID] = @MaintenanceOccursID ORDER BY TM1.[MaintenanceOccursID] ", False)
        ' The parameter is added only when the command has none, so a command that already carries
        ' it doesn't get a duplicate.
        If Me.cmeaMaintenanceOccursSelect5.IDbCommand.Parameters.Count = 0 Then
            Me.cmeaMaintenanceOccursSelect5.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MaintenanceOccursID", DbType.Int64))
        End If
        ' Index 0 is the single @MaintenanceOccursID parameter. An ID with no matching row gives a
        ' reader with no rows.
        Me.cmeaMaintenanceOccursSelect5.SetParameter(0, maintenanceOccursID)
        Me.eaMaintenanceOccursSelect5 = Me.cmeaMaintenanceOccursSelect5.ExecuteReader(CType(IIf(daCurrentTransaction Is Nothing, Configuration.ReaderCommandBehavior, CommandBehavior.Default), CommandBehavior))

        Return Me.eaMaintenanceOccursSelect5
    End Function 'OpenByMaintenanceOccursID


    ''' <summary>
    ''' m_Disposed is set before any cleanup, so a second call, such as Close after Dispose, does
    ''' nothing. The nested Finally blocks still close the connection and dispose the store if
    ''' closing the reader throws.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If Not m_Disposed Then
            m_Disposed = True
            Try
                If Not m_Closed Then
                    If Me.eaMaintenanceOccursSelect5 IsNot Nothing Then
                        m_Closed = True
                        Me.eaMaintenanceOccursSelect5.Close()
                    End If
                End If
            Finally
                Try
                    If connDefault IsNot Nothing Then
                        connDefault.Close()
                    End If
                Finally
                    Cleanup()
                End Try
            End Try
        End If

    End Sub 'Dispose

    ''' <summary>
    ''' Close is only an alias for Dispose. Open may be called again afterwards because init_reader
    ''' builds a new store.
    ''' </summary>
    Public Sub Close()
        Dispose()
    End Sub 'Close

    Protected Sub Cleanup()
        If dsDefault IsNot Nothing Then
            dsDefault.Dispose()
        End If
    End Sub 'Cleanup

    Private Sub Initialize()
        m_Disposed = False
        m_Closed = False
        scmdbuf = ""
        ' A transaction set through the property takes precedence. The thread slot is consulted
        ' only when none was set.
        If Transaction Is Nothing Then
            Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
        End If
    End Sub

End Class 'eaMaintenanceOccursDataReader

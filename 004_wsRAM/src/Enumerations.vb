Imports System.Data.SqlClient


    Public Enum DataType
        _Bit
        _String
        _DateTime
        _Currency
        _Integer
        _BigInt
        _Decimal
        _Guid
    End Enum

    ''' <summary>
    ''' Members take the values 0 to 4 in declared order, so reordering them changes any stored or
    ''' compared number.
    ''' </summary>
    Public Enum connStatus
        ProgramStart 'Looking for connection 1 minute after program start
        JustDisconnected 'Looking for connection 10 seconds after disconnected
        Disconnected 'Looking for connection every minute after it has been disconnected 10 seconds
        NewConnection 'Looking for connection every minute after it has been disconnected more than 10 seconds
        Connected 'Looking for connection every minute after it is connected
    End Enum

' Opens a reader over active contacts of company 1 joined to their department, keeping rows whose
' department code contains the given text and sorting them by the current order. Each Open first
' disposes any earlier reader, connection and data store, then resets state, picks up the thread's
' transaction if none is set, builds the SQL, binds the single parameter and executes. Dispose
' releases the reader, connection and store in that order through nested Finally blocks, so each
' step runs even if an earlier one throws.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Threading
Imports Deklarit.Data
Imports Deklarit.Utils

Partial Public Class vwReportsEmployeeDataReader
    Implements IDisposable

    '#Start_User_Defined_Reader_Class_Vars
    Private lV8strDepa As String
    '#End_User_Defined_Reader_Class_Vars

    Private Sub init_reader()
        Initialize()
        ' Recomputed on each Open so changes made to Order after construction take effect.
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
        dsDefault = New DataStore(New SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        m_Disposed = False
        m_Closed = True
    End Sub

    Public Function Open(ByVal strDepartmentCode As String) As IDataReader

        ' Releases the previous Open's resources before new ones are created; on the first call
        ' dsDefault is Nothing and this is skipped.
        If dsDefault IsNot Nothing AndAlso Not m_Disposed Then
            Dispose()
        End If
        init_reader()
        m_Closed = False

        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        ' filterString sits between WHERE and the fixed conditions, which always restrict rows to
        ' CompanyID 1 and active contacts.
        m_WhereString = " WHERE " & filterString & " " & _
            " (TM1.[CompanyID] = 1) AND (TM1.[ContactIsActive] = 1)" & _
                " AND (T2.[DepartmentCode] like '%' + @strDepartmentCode + '%')"

        scmdbuf = "SELECT " & _
                  "TM1.[ContactID], " & _
                  "TM1.[ContactCode], " & _
                  "TM1.[ContactPosition], " & _
                  "TM1.[ContactFirstName], " & _
                  "TM1.[ContactLastName], " & _
                  "TM1.[ContactInitials], " & _
                  "TM1.[ContactPhone1], " & _
                  "TM1.[ContactPhone2], " & _
                  "TM1.[ContactMobile], " & _
                  "TM1.[ContactFax], " & _
                  "TM1.[ContactEmail], " & _
                  "TM1.[ContactNote], " & _
                  "TM1.[ContactIsActive], " & _
                  "TM1.[CompanyID], " & _
                  "TM1.[DepartmentID], " & _
                  "T2.[DepartmentCode] " & _
                  "FROM ([xContacts] TM1 INNER JOIN [xDepartment] T2 ON T2.[DepartmentID] = TM1.[DepartmentID])" & m_WhereString & " " & orderString & "  "

        cmxContactsSelect3 = connDefault.GetCommand(scmdbuf, False)

        ' Adds the parameter only when the command has none, so a command already carrying one is
        ' not given a second.
        If cmxContactsSelect3.IDbCommand.Parameters.Count = 0 Then
            cmxContactsSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strDepartmentCode", DbType.String, 50))
        End If

        ' Trailing spaces are trimmed and the value is padded toward 50 characters with "%", e.g.
        ' "HR  " becomes "HR" followed by "%" characters, which the LIKE treats as wildcards.
        lV8strDepa = StringUtil.PadRight(StringUtil.RTrim(strDepartmentCode), 50, "%")
        cmxContactsSelect3.SetParameter(0, lV8strDepa)
        cmxContactsSelect3.ErrorMask = cmxContactsSelect3.ErrorMask Or ErrorMask.NotFound

        ' Outside a transaction the configured reader behavior is used; inside one the default
        ' behavior is used.
        xContactsSelect3 = cmxContactsSelect3.ExecuteReader(IIf(daCurrentTransaction Is Nothing, Configuration.ReaderCommandBehavior, CommandBehavior.Default))

        Return xContactsSelect3
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' m_Disposed makes repeat calls do nothing until init_reader clears it on the next Open.
        If Not m_Disposed Then
            m_Disposed = True
            Try
                If xContactsSelect3 IsNot Nothing Then
                    xContactsSelect3.Close()
                End If
            Finally
                Try
                    If connDefault IsNot Nothing Then
                        connDefault.Close()
                    End If
                Finally
                    If dsDefault IsNot Nothing Then
                        Cleanup()
                    End If
                End Try
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same as Dispose; Open can be called again afterwards since it rebuilds all state.
    ''' </summary>
    Public Sub Close()
        Dispose()
    End Sub

    Private Sub Initialize()
        m_Disposed = False
        m_Closed = False
        scmdbuf = ""
        m_WhereString = ""
        lV8strDepa = ""

        ' An explicitly assigned Transaction is kept across Opens; only when none is set is it
        ' read from the thread's named data slot.
        If Transaction Is Nothing Then
            Transaction = System.Threading.Thread.GetData( _
                      System.Threading.Thread.GetNamedDataSlot( _
                      DeklaritTransaction.TransactionSlotName))
        End If

    End Sub

End Class

Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.SqlClient


''' <summary>
''' Class which wraps access to the table or view "eaMobileAudit".
''' </summary>
Friend NotInheritable Class clseaMobileAudit

  ' This class no longer AUTOMATICALLY uses Transactions for Insert, Update & Delete.  You must explicitly do this.
  ' Also, you may want to ensure your SELECT routines are NOT blocked by CHANGES from OTHER sessions/transactions; YOU must explicitly handle this with YOUR Begin/End calls.
  '
  ' If you have TIMESTAMP/ROWVERSION columns, you MUST explicitly handle concurrency issues with your OWN Transactions.
  '
  ' This class is NOT guaranteed to be reentrant from multiple threads.

#Region " Automatically generated code from Class Builder "

  ' This code was generated at 16 November 2010 4:08:41 PM

  ' ===============================================================================
  '   WARNING: Any manual changes made to this class will be overwritten if the
  ' class is regenerated.
  ' ===============================================================================

  ''' <summary>
  ''' Creates a new <b>clseaMobileAudit</b> record.
  ''' </summary>
  ''' <param name="strMobileAuditAssetNo"></param>
  ''' <param name="intMobileAuditTypeID">Mandatory. </param>
  ''' <param name="strMobileAuditSiteCode"></param>
  ''' <param name="strMobileAuditLocationCode"></param>
  ''' <param name="intMobileAuditQty"></param>
  ''' <returns>New long Identity ID</returns>
  ''' <remarks>
  ''' </remarks>
  Friend Shared Function Insert( _
      ByVal strMobileAuditAssetNo As String, _
      ByVal intMobileAuditTypeID As Integer, _
      ByVal strMobileAuditSiteCode As String, _
      ByVal strMobileAuditLocationCode As String, _
      ByVal intMobileAuditQty As System.Nullable(Of Integer) _
  ) As Long

    ' Uses its own connection from gConnectionString. Nothing here begins a transaction. Returns
    ' the MobileAuditID assigned by the database.
    Try

      Const cSQL As String = "INSERT INTO [eaMobileAudit] ([MobileAuditAssetNo], [MobileAuditTypeID], [MobileAuditSiteCode], [MobileAuditLocationCode], [MobileAuditQty]) VALUES (@MobileAuditAssetNo, @MobileAuditTypeID, @MobileAuditSiteCode, @MobileAuditLocationCode, @MobileAuditQty)"

      Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)

        scConnection.Open()

        ' Create the COMMAND object, and add the parameters.

        Using scCommand As New SqlCommand(cSQL, scConnection)

          ' String arguments are assigned as they come. A Nothing string leaves its parameter
          ' without a value, and the INSERT fails, so every string argument needs a value.
          scCommand.Parameters.Add("@MobileAuditAssetNo", SqlDbType.NVarChar).Value = strMobileAuditAssetNo
          scCommand.Parameters.Add("@MobileAuditTypeID", SqlDbType.Int).Value = intMobileAuditTypeID
          scCommand.Parameters.Add("@MobileAuditSiteCode", SqlDbType.NVarChar).Value = strMobileAuditSiteCode
          scCommand.Parameters.Add("@MobileAuditLocationCode", SqlDbType.NVarChar).Value = strMobileAuditLocationCode
          ' An empty Nullable assigned directly would leave Value as Nothing, which SqlClient
          ' treats as a parameter that was never supplied. DBNull.Value sends SQL NULL instead.
          If intMobileAuditQty Is Nothing Then
            scCommand.Parameters.Add("@MobileAuditQty", SqlDbType.Int).Value = System.DBNull.Value
          Else
            scCommand.Parameters.Add("@MobileAuditQty", SqlDbType.Int).Value = intMobileAuditQty
          End If

          ' Go insert the record.

          scCommand.ExecuteNonQuery()

        End Using

        ' Retrieve the AUTONUMBER value assigned to this record by the database.

        Using scId As New SqlCommand("SELECT @@Identity", scConnection)

          ' @@Identity is kept per session, so this read must use the same connection as the
          ' INSERT above. The value arrives as a decimal, and CType converts it to Long. If the
          ' session has produced no identity value, the result is DBNull, the conversion throws,
          ' and the catch below wraps the error. By then the row is already in the table.
          Insert = CType(scId.ExecuteScalar(), Long)

        End Using

        scConnection.Close()

      End Using

    Catch exThreadAbort As Threading.ThreadAbortException

      ' Rethrown unchanged so that a thread abort is not turned into an ApplicationException by
      ' the general handler below.
      Throw

    Catch ex As Exception

      ' Every other failure is wrapped with the method name. The original exception stays in
      ' InnerException.
      Throw New ApplicationException("clseaMobileAudit.Insert: Error inserting record to table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Insert <b>clseaMobileAudit</b> using the mandatory primary key.
  ''' </summary>
  ''' <param name="lngMobileAuditID">Mandatory. This key value gets inserted as the record "key".</param>
  ''' <param name="strMobileAuditAssetNo"></param>
  ''' <param name="intMobileAuditTypeID">Mandatory. </param>
  ''' <param name="strMobileAuditSiteCode"></param>
  ''' <param name="strMobileAuditLocationCode"></param>
  ''' <param name="intMobileAuditQty"></param>
  ''' <remarks>The AUTONUMBER column is NOT inserted in the table, so its value is NOT returned.
  ''' HOWEVER, that value is KNOWN since it was provided to the routine!
  ''' <para>Use this when you know the Autonumber key first and want to insert a new record with this key value.</para>
  ''' </remarks>
  Friend Shared Sub Insert( _
      ByVal lngMobileAuditID As Long, _
      ByVal strMobileAuditAssetNo As String, _
      ByVal intMobileAuditTypeID As Integer, _
      ByVal strMobileAuditSiteCode As String, _
      ByVal strMobileAuditLocationCode As String, _
      ByVal intMobileAuditQty As System.Nullable(Of Integer) _
  )

    ' The row gets exactly the caller's key. Nothing is read back, so the caller already knows the
    ' ID.
    Try

      Const cSQL As String = "SET IDENTITY_INSERT [eaMobileAudit] ON; INSERT INTO [eaMobileAudit] ([MobileAuditID], [MobileAuditAssetNo], [MobileAuditTypeID], [MobileAuditSiteCode], [MobileAuditLocationCode], [MobileAuditQty]) VALUES (@MobileAuditID, @MobileAuditAssetNo, @MobileAuditTypeID, @MobileAuditSiteCode, @MobileAuditLocationCode, @MobileAuditQty); SET IDENTITY_INSERT [eaMobileAudit] OFF"

      Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)

        scConnection.Open()

        ' Create the COMMAND object, and add the parameters.

        Using scCommand As New SqlCommand(cSQL, scConnection)

          scCommand.Parameters.Add("@MobileAuditID", SqlDbType.BigInt).Value = lngMobileAuditID
          scCommand.Parameters.Add("@MobileAuditAssetNo", SqlDbType.NVarChar).Value = strMobileAuditAssetNo
          scCommand.Parameters.Add("@MobileAuditTypeID", SqlDbType.Int).Value = intMobileAuditTypeID
          scCommand.Parameters.Add("@MobileAuditSiteCode", SqlDbType.NVarChar).Value = strMobileAuditSiteCode
          scCommand.Parameters.Add("@MobileAuditLocationCode", SqlDbType.NVarChar).Value = strMobileAuditLocationCode
          If intMobileAuditQty Is Nothing Then
            scCommand.Parameters.Add("@MobileAuditQty", SqlDbType.Int).Value = System.DBNull.Value
          Else
            scCommand.Parameters.Add("@MobileAuditQty", SqlDbType.Int).Value = intMobileAuditQty
          End If

          ' Go insert the record.

          scCommand.ExecuteNonQuery()

        End Using

        scConnection.Close()

      End Using

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.Insert: Error inserting record to table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Sub

  ''' <summary>
  ''' Insert a <b>clseaMobileAudit</b> record using an existing SqlConnection (which might contain an open Transaction).
  ''' </summary>
  ''' <param name="scConnection">SqlConnection object, pre-configured.</param>
  ''' <param name="strMobileAuditAssetNo"></param>
  ''' <param name="intMobileAuditTypeID">Mandatory. </param>
  ''' <param name="strMobileAuditSiteCode"></param>
  ''' <param name="strMobileAuditLocationCode"></param>
  ''' <param name="intMobileAuditQty"></param>
  ''' <returns>New long Identity ID</returns>
  ''' <remarks>
  ''' <para>this routine has been customised by adding datatype checking, error handling and special columns handling. Please validate this.</para>
  ''' </remarks>
  Friend Shared Function Insert( _
      ByVal scConnection As SqlConnection, _
      ByVal strMobileAuditAssetNo As String, _
      ByVal intMobileAuditTypeID As Integer, _
      ByVal strMobileAuditSiteCode As String, _
      ByVal strMobileAuditLocationCode As String, _
      ByVal intMobileAuditQty As System.Nullable(Of Integer) _
  ) As Long

    ' The connection must already be open, because ExecuteNonQuery does not open it. It must not
    ' have a pending local transaction: SqlClient rejects a command that lacks the Transaction on
    ' such a connection.
    Try

      Const cSQL As String = "INSERT INTO [eaMobileAudit] ([MobileAuditAssetNo], [MobileAuditTypeID], [MobileAuditSiteCode], [MobileAuditLocationCode], [MobileAuditQty]) VALUES (@MobileAuditAssetNo, @MobileAuditTypeID, @MobileAuditSiteCode, @MobileAuditLocationCode, @MobileAuditQty)"

      ' Create the COMMAND object, and add the parameters.

      Using scCommand As New SqlCommand(cSQL, scConnection)

        scCommand.Parameters.Add("@MobileAuditAssetNo", SqlDbType.NVarChar).Value = strMobileAuditAssetNo
        scCommand.Parameters.Add("@MobileAuditTypeID", SqlDbType.Int).Value = intMobileAuditTypeID
        scCommand.Parameters.Add("@MobileAuditSiteCode", SqlDbType.NVarChar).Value = strMobileAuditSiteCode
        scCommand.Parameters.Add("@MobileAuditLocationCode", SqlDbType.NVarChar).Value = strMobileAuditLocationCode
        If intMobileAuditQty Is Nothing Then
          scCommand.Parameters.Add("@MobileAuditQty", SqlDbType.Int).Value = System.DBNull.Value
        Else
          scCommand.Parameters.Add("@MobileAuditQty", SqlDbType.Int).Value = intMobileAuditQty
        End If

        ' Go insert the record.

        scCommand.ExecuteNonQuery()

      End Using

      ' Retrieve the AUTONUMBER value assigned to this record by the database.

      Using scId As New SqlCommand("SELECT @@Identity", scConnection)

        ' Shares scConnection with the INSERT, so both run in one session. The caller still owns
        ' the connection, which is not closed here.
        Insert = CType(scId.ExecuteScalar(), Long)

      End Using

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.Insert: Error inserting record to table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Insert <b>clseaMobileAudit</b> using a given SqlConnection and mandatory primary key.
  ''' </summary>
  ''' <param name="scConnection">SqlConnection object, pre-configured.</param>
  ''' <param name="lngMobileAuditID">Mandatory. This key value gets inserted as the record "key".</param>
  ''' <param name="strMobileAuditAssetNo"></param>
  ''' <param name="intMobileAuditTypeID">Mandatory. </param>
  ''' <param name="strMobileAuditSiteCode"></param>
  ''' <param name="strMobileAuditLocationCode"></param>
  ''' <param name="intMobileAuditQty"></param>
  ''' <remarks>The AUTONUMBER column is NOT inserted in the table, so its value is NOT returned.
  ''' HOWEVER, that value is KNOWN since it was provided to the routine!
  ''' <para>Use this when you know the Autonumber key first and want to insert a new record with this key value.</para>
  ''' <para>this routine has been customised by adding datatype checking, error handling and special columns handling. Please validate this.</para>
  ''' </remarks>
  Friend Shared Sub Insert( _
      ByVal scConnection As SqlConnection, _
      ByVal lngMobileAuditID As Long, _
      ByVal strMobileAuditAssetNo As String, _
      ByVal intMobileAuditTypeID As Integer, _
      ByVal strMobileAuditSiteCode As String, _
      ByVal strMobileAuditLocationCode As String, _
      ByVal intMobileAuditQty As System.Nullable(Of Integer) _
  )

    ' If MobileAuditID is an IDENTITY column, the caller must set IDENTITY_INSERT ON for
    ' eaMobileAudit on this connection before calling.
    Try

      Const cSQL As String = "INSERT INTO [eaMobileAudit] ([MobileAuditID], [MobileAuditAssetNo], [MobileAuditTypeID], [MobileAuditSiteCode], [MobileAuditLocationCode], [MobileAuditQty]) VALUES (@MobileAuditID, @MobileAuditAssetNo, @MobileAuditTypeID, @MobileAuditSiteCode, @MobileAuditLocationCode, @MobileAuditQty)"

      ' Create the COMMAND object, and add the parameters.

      Using scCommand As New SqlCommand(cSQL, scConnection)

        scCommand.Parameters.Add("@MobileAuditID", SqlDbType.BigInt).Value = lngMobileAuditID
        scCommand.Parameters.Add("@MobileAuditAssetNo", SqlDbType.NVarChar).Value = strMobileAuditAssetNo
        scCommand.Parameters.Add("@MobileAuditTypeID", SqlDbType.Int).Value = intMobileAuditTypeID
        scCommand.Parameters.Add("@MobileAuditSiteCode", SqlDbType.NVarChar).Value = strMobileAuditSiteCode
        scCommand.Parameters.Add("@MobileAuditLocationCode", SqlDbType.NVarChar).Value = strMobileAuditLocationCode
        If intMobileAuditQty Is Nothing Then
          scCommand.Parameters.Add("@MobileAuditQty", SqlDbType.Int).Value = System.DBNull.Value
        Else
          scCommand.Parameters.Add("@MobileAuditQty", SqlDbType.Int).Value = intMobileAuditQty
        End If

        ' Go insert the record.

        scCommand.ExecuteNonQuery()

      End Using

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.Insert: Error inserting record to table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Sub

  ''' <summary>
  ''' Insert a <b>clseaMobileAudit</b> record using an existing SqlConnection and SqlTransaction.
  ''' </summary>
  ''' <param name="scConnection">SqlConnection object, pre-configured.</param>
  ''' <param name="stTransaction">SqlTransaction object, currently-pending.</param>
  ''' <param name="strMobileAuditAssetNo"></param>
  ''' <param name="intMobileAuditTypeID">Mandatory. </param>
  ''' <param name="strMobileAuditSiteCode"></param>
  ''' <param name="strMobileAuditLocationCode"></param>
  ''' <param name="intMobileAuditQty"></param>
  ''' <returns>New long Identity ID</returns>
  ''' <remarks>
  ''' <para>this routine has been customised by adding datatype checking, error handling and special columns handling. Please validate this.</para>
  ''' </remarks>
  Friend Shared Function Insert( _
      ByVal scConnection As SqlConnection, _
      ByVal stTransaction As SqlTransaction, _
      ByVal strMobileAuditAssetNo As String, _
      ByVal intMobileAuditTypeID As Integer, _
      ByVal strMobileAuditSiteCode As String, _
      ByVal strMobileAuditLocationCode As String, _
      ByVal intMobileAuditQty As System.Nullable(Of Integer) _
  ) As Long

    ' stTransaction must belong to scConnection. Both the INSERT and the identity read run inside
    ' it. After a rollback, no row carries the returned ID.
    Try

      Const cSQL As String = "INSERT INTO [eaMobileAudit] ([MobileAuditAssetNo], [MobileAuditTypeID], [MobileAuditSiteCode], [MobileAuditLocationCode], [MobileAuditQty]) VALUES (@MobileAuditAssetNo, @MobileAuditTypeID, @MobileAuditSiteCode, @MobileAuditLocationCode, @MobileAuditQty)"

      ' Create the COMMAND object, and add the parameters.

      Using scCommand As New SqlCommand(cSQL, scConnection, stTransaction)

        scCommand.Parameters.Add("@MobileAuditAssetNo", SqlDbType.NVarChar).Value = strMobileAuditAssetNo
        scCommand.Parameters.Add("@MobileAuditTypeID", SqlDbType.Int).Value = intMobileAuditTypeID
        scCommand.Parameters.Add("@MobileAuditSiteCode", SqlDbType.NVarChar).Value = strMobileAuditSiteCode
        scCommand.Parameters.Add("@MobileAuditLocationCode", SqlDbType.NVarChar).Value = strMobileAuditLocationCode
        If intMobileAuditQty Is Nothing Then
          scCommand.Parameters.Add("@MobileAuditQty", SqlDbType.Int).Value = System.DBNull.Value
        Else
          scCommand.Parameters.Add("@MobileAuditQty", SqlDbType.Int).Value = intMobileAuditQty
        End If

        ' Go insert the record.

        scCommand.ExecuteNonQuery()

      End Using

      ' Retrieve the AUTONUMBER value assigned to this record by the database.

      Using scId As New SqlCommand("SELECT @@Identity", scConnection, stTransaction)

        ' Also runs inside stTransaction. A command on a connection with a pending transaction
        ' must carry that transaction, or SqlClient throws.
        Insert = CType(scId.ExecuteScalar(), Long)

      End Using

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.Insert: Error inserting record to table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Insert <b>clseaMobileAudit</b> using a given SqlConnection and SqlTransaction, and mandatory primary key.
  ''' </summary>
  ''' <param name="scConnection">SqlConnection object, pre-configured.</param>
  ''' <param name="stTransaction">SqlTransaction object, currently pending.</param>
  ''' <param name="lngMobileAuditID">Mandatory. This key value gets inserted as the record "key".</param>
  ''' <param name="strMobileAuditAssetNo"></param>
  ''' <param name="intMobileAuditTypeID">Mandatory. </param>
  ''' <param name="strMobileAuditSiteCode"></param>
  ''' <param name="strMobileAuditLocationCode"></param>
  ''' <param name="intMobileAuditQty"></param>
  ''' <remarks>The AUTONUMBER column is NOT inserted in the table, so its value is NOT returned.
  ''' HOWEVER, that value is KNOWN since it was provided to the routine!
  ''' <para>Use this when you know the Autonumber key first and want to insert a new record with this key value.</para>
  ''' <para>this routine has been customised by adding datatype checking, error handling and special columns handling. Please validate this.</para>
  ''' </remarks>
  Friend Shared Sub Insert( _
      ByVal scConnection As SqlConnection, _
      ByVal stTransaction As SqlTransaction, _
      ByVal lngMobileAuditID As Long, _
      ByVal strMobileAuditAssetNo As String, _
      ByVal intMobileAuditTypeID As Integer, _
      ByVal strMobileAuditSiteCode As String, _
      ByVal strMobileAuditLocationCode As String, _
      ByVal intMobileAuditQty As System.Nullable(Of Integer) _
  )

    ' Runs inside stTransaction, which must belong to scConnection. The same IDENTITY_INSERT
    ' precondition as the key-taking overloads applies on this connection.
    Try

      Const cSQL As String = "INSERT INTO [eaMobileAudit] ([MobileAuditID], [MobileAuditAssetNo], [MobileAuditTypeID], [MobileAuditSiteCode], [MobileAuditLocationCode], [MobileAuditQty]) VALUES (@MobileAuditID, @MobileAuditAssetNo, @MobileAuditTypeID, @MobileAuditSiteCode, @MobileAuditLocationCode, @MobileAuditQty)"

      ' Create the COMMAND object, and add the parameters.

      Using scCommand As New SqlCommand(cSQL, scConnection, stTransaction)

        scCommand.Parameters.Add("@MobileAuditID", SqlDbType.BigInt).Value = lngMobileAuditID
        scCommand.Parameters.Add("@MobileAuditAssetNo", SqlDbType.NVarChar).Value = strMobileAuditAssetNo
        scCommand.Parameters.Add("@MobileAuditTypeID", SqlDbType.Int).Value = intMobileAuditTypeID
        scCommand.Parameters.Add("@MobileAuditSiteCode", SqlDbType.NVarChar).Value = strMobileAuditSiteCode
        scCommand.Parameters.Add("@MobileAuditLocationCode", SqlDbType.NVarChar).Value = strMobileAuditLocationCode
        If intMobileAuditQty Is Nothing Then
          scCommand.Parameters.Add("@MobileAuditQty", SqlDbType.Int).Value = System.DBNull.Value
        Else
          scCommand.Parameters.Add("@MobileAuditQty", SqlDbType.Int).Value = intMobileAuditQty
        End If

        ' Go insert the record.

        scCommand.ExecuteNonQuery()

      End Using

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.Insert: Error inserting record to table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Sub

  ''' <summary>
  ''' Update a <b>clseaMobileAudit</b> record with the new values.
  ''' </summary>
  ''' <remarks>
  ''' <para>this routine has been customised by adding datatype checking, error handling and special columns handling. Please validate this.</para>
  ''' </remarks>
  Friend Shared Sub Update( _
      ByVal lngMobileAuditID As Long, _
      ByVal strMobileAuditAssetNo As String, _
      ByVal intMobileAuditTypeID As Integer, _
      ByVal strMobileAuditSiteCode As String, _
      ByVal strMobileAuditLocationCode As String, _
      ByVal intMobileAuditQty As System.Nullable(Of Integer) _
  )

    ' Overwrites all five non-key columns. Passing Nothing for intMobileAuditQty stores NULL. An
    ' ID with no matching row changes nothing and raises no error, since the affected-row count is
    ' ignored.
    Try

      Const cSQL As String = "UPDATE [eaMobileAudit] SET [MobileAuditAssetNo] = @MobileAuditAssetNo, [MobileAuditTypeID] = @MobileAuditTypeID, [MobileAuditSiteCode] = @MobileAuditSiteCode, [MobileAuditLocationCode] = @MobileAuditLocationCode, [MobileAuditQty] = @MobileAuditQty WHERE [MobileAuditID] = @MobileAuditID"

      Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)

        scConnection.Open()

        ' Create the COMMAND object, and add the parameters.

        Using scCommand As New SqlCommand(cSQL, scConnection)

          ' MobileAuditID is only matched in the WHERE clause and is never changed.
          scCommand.Parameters.Add("@MobileAuditID", SqlDbType.BigInt).Value = lngMobileAuditID
          scCommand.Parameters.Add("@MobileAuditAssetNo", SqlDbType.NVarChar).Value = strMobileAuditAssetNo
          scCommand.Parameters.Add("@MobileAuditTypeID", SqlDbType.Int).Value = intMobileAuditTypeID
          scCommand.Parameters.Add("@MobileAuditSiteCode", SqlDbType.NVarChar).Value = strMobileAuditSiteCode
          scCommand.Parameters.Add("@MobileAuditLocationCode", SqlDbType.NVarChar).Value = strMobileAuditLocationCode
          If intMobileAuditQty Is Nothing Then
            scCommand.Parameters.Add("@MobileAuditQty", SqlDbType.Int).Value = System.DBNull.Value
          Else
            scCommand.Parameters.Add("@MobileAuditQty", SqlDbType.Int).Value = intMobileAuditQty
          End If

          ' Go update the record.

          scCommand.ExecuteNonQuery()

        End Using

        scConnection.Close()

      End Using

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.Update: Error updating record in table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Sub

  ''' <summary>
  ''' Update a <b>clseaMobileAudit</b> record with the new values.
  ''' </summary>
  ''' <param name="aspParams">Array of SqlParameter objects, containing newly assigned values.
  ''' <para>Use the @PARAMETERNAME convention to specify parameters; the leading "@" is REQUIRED.</para></param>
  ''' <remarks>This method allows you to build your array with ONLY the colums you want to update.
  ''' <para>The following columns are EXCLUDED from the UPDATE statement: [MobileAuditID].</para></remarks>
  Friend Shared Sub Update( _
      ByVal lngMobileAuditID As Long, _
      ByVal ParamArray aspParams() As SqlParameter _
  )

    ' Columns not named in aspParams keep their current values. MobileAuditID is always the key
    ' and never a SET target.
    Dim strSQL As String
    Dim lsParams As New List(Of String)

    Try

      ' Each parameter name serves as both the column name and the placeholder, so it must be "@"
      ' plus a column of eaMobileAudit. A missing '@' throws here before any SQL runs, and the
      ' catch below wraps it again.
      For Each sqParam As SqlParameter In aspParams
        If Not sqParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sqParam.ParameterName)
        End If
        ' "@MobileAuditQty" becomes "[MobileAuditQty] = @MobileAuditQty". TrimStart removes only
        ' the leading '@' characters.
        lsParams.Add("[" & sqParam.ParameterName.TrimStart(New Char() {"@"c}) & "] = " & sqParam.ParameterName)
      Next

      ' An empty aspParams gives an empty SET list, which the server rejects. At least one
      ' parameter is required.
      strSQL = "UPDATE [eaMobileAudit] SET " & _
        String.Join(", ", lsParams.ToArray()) & _
        " WHERE [MobileAuditID] = @MobileAuditID"

      Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)

        scConnection.Open()

        ' Create the COMMAND object, and add the parameters.

        Using scCommand As New SqlCommand(strSQL, scConnection)

          scCommand.Parameters.Add("@MobileAuditID", SqlDbType.BigInt).Value = lngMobileAuditID
          ' A SqlParameter can belong to only one parameter collection. Each call therefore needs
          ' parameter objects that no other command has taken. None of them may be named
          ' @MobileAuditID, because that name is already added above as the key.
          scCommand.Parameters.AddRange(aspParams)

          ' Go update the record.

          scCommand.ExecuteNonQuery()

        End Using

        scConnection.Close()

      End Using

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.Update: Error updating record in table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Sub

  ''' <summary>
  ''' Update a <b>clseaMobileAudit</b> record with the new values, given a pending SqlConnection.
  ''' </summary>
  ''' <param name="scConnection">SqlConnection object, pre-configured.</param>
  ''' <remarks>
  ''' <para>this routine has been customised by adding datatype checking, error handling and special columns handling. Please validate this.</para>
  ''' </remarks>
  Friend Shared Sub Update( _
      ByVal scConnection As SqlConnection, _
      ByVal lngMobileAuditID As Long, _
      ByVal strMobileAuditAssetNo As String, _
      ByVal intMobileAuditTypeID As Integer, _
      ByVal strMobileAuditSiteCode As String, _
      ByVal strMobileAuditLocationCode As String, _
      ByVal intMobileAuditQty As System.Nullable(Of Integer) _
  )

    ' Same full-row update, but on the caller's open connection, which stays open afterwards. It
    ' cannot be used while that connection has a pending transaction.
    Try

      Const cSQL As String = "UPDATE [eaMobileAudit] SET [MobileAuditAssetNo] = @MobileAuditAssetNo, [MobileAuditTypeID] = @MobileAuditTypeID, [MobileAuditSiteCode] = @MobileAuditSiteCode, [MobileAuditLocationCode] = @MobileAuditLocationCode, [MobileAuditQty] = @MobileAuditQty WHERE [MobileAuditID] = @MobileAuditID"

      ' Create the COMMAND object, and add the parameters.

      Using scCommand As New SqlCommand(cSQL, scConnection)

        scCommand.Parameters.Add("@MobileAuditID", SqlDbType.BigInt).Value = lngMobileAuditID
        scCommand.Parameters.Add("@MobileAuditAssetNo", SqlDbType.NVarChar).Value = strMobileAuditAssetNo
        scCommand.Parameters.Add("@MobileAuditTypeID", SqlDbType.Int).Value = intMobileAuditTypeID
        scCommand.Parameters.Add("@MobileAuditSiteCode", SqlDbType.NVarChar).Value = strMobileAuditSiteCode
        scCommand.Parameters.Add("@MobileAuditLocationCode", SqlDbType.NVarChar).Value = strMobileAuditLocationCode
        If intMobileAuditQty Is Nothing Then
          scCommand.Parameters.Add("@MobileAuditQty", SqlDbType.Int).Value = System.DBNull.Value
        Else
          scCommand.Parameters.Add("@MobileAuditQty", SqlDbType.Int).Value = intMobileAuditQty
        End If

        ' Go update the record.

        scCommand.ExecuteNonQuery()

      End Using

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.Update: Error updating record in table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Sub

  ''' <summary>
  ''' Update a <b>clseaMobileAudit</b> record with the new values, given a pending SqlConnection and an array of SqlParameters.
  ''' </summary>
  ''' <param name="scConnection">SqlConnection object, pre-configured.</param>
  ''' <param name="aspParams">Array of SqlParameter objects, containing newly assigned values.
  ''' <para>Use the @PARAMETERNAME convention to specify parameters; the leading "@" is REQUIRED.</para></param>
  ''' <remarks>This method allows you to build your array with ONLY the colums you want to update.
  ''' <para>The following columns are EXCLUDED from the UPDATE statement: [MobileAuditID].</para></remarks>
  Friend Shared Sub Update( _
      ByVal scConnection As SqlConnection, _
      ByVal lngMobileAuditID As Long, _
      ByVal ParamArray aspParams() As SqlParameter _
  )

    ' Partial update on the caller's connection. The same parameter rules apply: a leading '@', a
    ' column name, at least one entry, and no @MobileAuditID.
    Dim strSQL As String
    Dim lsParams As New List(Of String)

    Try

      For Each sqParam As SqlParameter In aspParams
        If Not sqParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sqParam.ParameterName)
        End If
        lsParams.Add("[" & sqParam.ParameterName.TrimStart(New Char() {"@"c}) & "] = " & sqParam.ParameterName)
      Next

      strSQL = "UPDATE [eaMobileAudit] SET " & _
        String.Join(", ", lsParams.ToArray()) & _
        " WHERE [MobileAuditID] = @MobileAuditID"

      ' Create the COMMAND object, and add the parameters.

      Using scCommand As New SqlCommand(strSQL, scConnection)

        scCommand.Parameters.Add("@MobileAuditID", SqlDbType.BigInt).Value = lngMobileAuditID
        ' These parameter objects become part of this command's collection and cannot be added to
        ' another command later.
        scCommand.Parameters.AddRange(aspParams)

        ' Go update the record.

        scCommand.ExecuteNonQuery()

      End Using

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.Update: Error updating record in table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Sub

  ''' <summary>
  ''' Update a <b>clseaMobileAudit</b> record with the new values, given a pending SqlConnection and SqlTransaction.
  ''' </summary>
  ''' <param name="scConnection">SqlConnection object, pre-configured.</param>
  ''' <param name="stTransaction">SqlTransaction object, currently-pending.</param>
  ''' <remarks>
  ''' <para>this routine has been customised by adding datatype checking, error handling and special columns handling. Please validate this.</para>
  ''' </remarks>
  Friend Shared Sub Update( _
      ByVal scConnection As SqlConnection, _
      ByVal stTransaction As SqlTransaction, _
      ByVal lngMobileAuditID As Long, _
      ByVal strMobileAuditAssetNo As String, _
      ByVal intMobileAuditTypeID As Integer, _
      ByVal strMobileAuditSiteCode As String, _
      ByVal strMobileAuditLocationCode As String, _
      ByVal intMobileAuditQty As System.Nullable(Of Integer) _
  )

    ' Runs inside stTransaction, which must belong to scConnection. A rollback by the caller
    ' undoes the change.
    Try

      Const cSQL As String = "UPDATE [eaMobileAudit] SET [MobileAuditAssetNo] = @MobileAuditAssetNo, [MobileAuditTypeID] = @MobileAuditTypeID, [MobileAuditSiteCode] = @MobileAuditSiteCode, [MobileAuditLocationCode] = @MobileAuditLocationCode, [MobileAuditQty] = @MobileAuditQty WHERE [MobileAuditID] = @MobileAuditID"

      ' Create the COMMAND object, and add the parameters.

      Using scCommand As New SqlCommand(cSQL, scConnection, stTransaction)

        scCommand.Parameters.Add("@MobileAuditID", SqlDbType.BigInt).Value = lngMobileAuditID
        scCommand.Parameters.Add("@MobileAuditAssetNo", SqlDbType.NVarChar).Value = strMobileAuditAssetNo
        scCommand.Parameters.Add("@MobileAuditTypeID", SqlDbType.Int).Value = intMobileAuditTypeID
        scCommand.Parameters.Add("@MobileAuditSiteCode", SqlDbType.NVarChar).Value = strMobileAuditSiteCode
        scCommand.Parameters.Add("@MobileAuditLocationCode", SqlDbType.NVarChar).Value = strMobileAuditLocationCode
        If intMobileAuditQty Is Nothing Then
          scCommand.Parameters.Add("@MobileAuditQty", SqlDbType.Int).Value = System.DBNull.Value
        Else
          scCommand.Parameters.Add("@MobileAuditQty", SqlDbType.Int).Value = intMobileAuditQty
        End If

        ' Go update the record.

        scCommand.ExecuteNonQuery()

      End Using

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.Update: Error updating record in table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Sub

  ''' <summary>
  ''' Update a <b>clseaMobileAudit</b> record with the new values, given a pending SqlConnection and SqlTransaction.
  ''' </summary>
  ''' <param name="scConnection">SqlConnection object, pre-configured.</param>
  ''' <param name="stTransaction">SqlTransaction object, currently-pending.</param>
  ''' <param name="aspParams">Array of SqlParameter objects, containing newly assigned values.
  ''' <para>Use the @PARAMETERNAME convention to specify parameters; the leading "@" is REQUIRED.</para></param>
  ''' <remarks>This method allows you to build your array with ONLY the colums you want to update.
  ''' <para>The following columns are EXCLUDED from the UPDATE statement: [MobileAuditID].</para></remarks>
  Friend Shared Sub Update( _
      ByVal scConnection As SqlConnection, _
      ByVal stTransaction As SqlTransaction, _
      ByVal lngMobileAuditID As Long, _
      ByVal ParamArray aspParams() As SqlParameter _
  )

    ' Partial update inside stTransaction. The parameter rules of the other partial-update
    ' overloads apply.
    Dim strSQL As String
    Dim lsParams As New List(Of String)

    Try

      For Each sqParam As SqlParameter In aspParams
        If Not sqParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sqParam.ParameterName)
        End If
        lsParams.Add("[" & sqParam.ParameterName.TrimStart(New Char() {"@"c}) & "] = " & sqParam.ParameterName)
      Next

      strSQL = "UPDATE [eaMobileAudit] SET " & _
        String.Join(", ", lsParams.ToArray()) & _
        " WHERE [MobileAuditID] = @MobileAuditID"

      ' Create the COMMAND object, and add the parameters.

      Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

        scCommand.Parameters.Add("@MobileAuditID", SqlDbType.BigInt).Value = lngMobileAuditID
        scCommand.Parameters.AddRange(aspParams)

        ' Go update the record.

        scCommand.ExecuteNonQuery()

      End Using

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.Update: Error updating record in table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Sub

  ''' <summary>
  ''' Returns a DataRow for a clseaMobileAudit record.
  ''' </summary>
  Friend Shared Function GetDataRow() As DataRow

    ' Returns Nothing for an empty table. Otherwise it returns the first row of an unordered
    ' SELECT, so the server decides which row comes back.
    GetDataRow = Nothing

    Try

      Const cSQL As String = "SELECT [MobileAuditID], [MobileAuditAssetNo], [MobileAuditTypeID], [MobileAuditSiteCode], [MobileAuditLocationCode], [MobileAuditQty] FROM [eaMobileAudit]"

      Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)

        scConnection.Open()

        ' Create the COMMAND and DATA ADAPTER objects.

        Using scCommand As New SqlCommand(cSQL, scConnection)

          Using daAdapter As New SqlDataAdapter(scCommand)

            ' Due to OleDB limitations with Parameter usage, we must treat a
            ' DataRow as a table and pull out the first row into our record.
            ' There are limitations with using SqlTypes and Schema structures.
            Using adtAdapter As New DataTable("eaMobileAudit")

              daAdapter.Fill(adtAdapter)

              ' Fill loads every row of the table. Only row 0 is returned.
              If adtAdapter.Rows.Count > 0 Then GetDataRow = adtAdapter.Rows(0)

            End Using

          End Using ' DataAdapter

        End Using ' Command

        scConnection.Close()

      End Using ' Connection

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.GetDataRow: Error retrieving data from table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Returns a DataRow for a filtered clseaMobileAudit record.
  ''' </summary>
  ''' <param name="aspParams">Array of parameters.</param>
  ''' <remarks>This method allows you to build an array with ONLY the filters you want.</remarks>
  Friend Shared Function GetDataRow(ByVal ParamArray aspParams() As SqlParameter) As DataRow

    ' Filters are exact matches joined with AND. With no parameters there is no WHERE clause, and
    ' this behaves like the parameterless overload.
    GetDataRow = Nothing

    Try

      Dim strSQL As String
      Dim lsParams As New List(Of String)

      strSQL = "SELECT [MobileAuditID], [MobileAuditAssetNo], [MobileAuditTypeID], [MobileAuditSiteCode], [MobileAuditLocationCode], [MobileAuditQty] FROM [eaMobileAudit]"

      ' Names double as column names, so each must be "@" plus an existing column, or the server
      ' rejects the query.
      For Each sqParam As SqlParameter In aspParams
        If Not sqParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sqParam.ParameterName)
        End If
        ' Trim strips '@' from both ends, so "@MobileAuditSiteCode" becomes "[MobileAuditSiteCode]
        ' = @MobileAuditSiteCode".
        lsParams.Add("[" & sqParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & sqParam.ParameterName)
      Next

      If lsParams.Count > 0 Then
        ' Two parameters give, for example, "WHERE [MobileAuditSiteCode] = @MobileAuditSiteCode
        ' AND [MobileAuditTypeID] = @MobileAuditTypeID".
        strSQL &= " WHERE " & Join(lsParams.ToArray(), " AND ")
      End If

      Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)

        scConnection.Open()

        ' Create the COMMAND and DATA ADAPTER objects.

        Using scCommand As New SqlCommand(strSQL, scConnection)

          ' Each SqlParameter joins this command's collection. Passing the same object to a later
          ' call fails, because this collection still holds it.
          scCommand.Parameters.AddRange(aspParams)

          Using daAdapter As New SqlDataAdapter(scCommand)

            ' Due to OleDB limitations with Parameter usage, we must treat a
            ' DataRow as a table and pull out the first row into our record.
            ' There are limitations with using SqlTypes and Schema structures.
            Using adtAdapter As New DataTable("eaMobileAudit")

              daAdapter.Fill(adtAdapter)

              ' With several matches, only the first is kept. No ORDER BY is applied, so the
              ' server decides which one that is.
              If adtAdapter.Rows.Count > 0 Then GetDataRow = adtAdapter.Rows(0)

            End Using

          End Using ' DataAdapter

        End Using ' Command

        scConnection.Close()

      End Using ' Connection

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.GetDataRow: Error retrieving data from table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Returns a DataRow for a filtered clseaMobileAudit record WHERE string columns are "LIKE'ed".
  ''' </summary>
  ''' <param name="aspParams">Array of parameters.</param>
  ''' <remarks>This method allows you to build an array with ONLY the filters you want.
  ''' For String Data Types, USE "%" for wildcards, e.g. to find all names like "L":
  ''' <code>cCustomer.GetDataRowLike(New SqlParameter("@Surname", "L%")) 'or
  ''' cCustomer.GetDataRowLike(New SqlParameter("@Surname", "%L%"))
  ''' </code></remarks>
  Friend Shared Function GetDataRowLike(ByVal ParamArray aspParams() As SqlParameter) As DataRow

    ' Same as the filtered GetDataRow, except that string-valued filters use LIKE. Returns Nothing
    ' when no row matches.
    GetDataRowLike = Nothing

    Try

      Dim strSQL As String
      Dim lsParams As New List(Of String)

      strSQL = "SELECT [MobileAuditID], [MobileAuditAssetNo], [MobileAuditTypeID], [MobileAuditSiteCode], [MobileAuditLocationCode], [MobileAuditQty] FROM [eaMobileAudit]"

      For Each sqParam As SqlParameter In aspParams
        If Not sqParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sqParam.ParameterName)
        End If
        ' The choice depends on the runtime type of Value. Strings get LIKE, where '%', '_' and
        ' '[' act as pattern characters. Every other type gets '='. For example,
        ' ("@MobileAuditAssetNo", "A1%") becomes "[MobileAuditAssetNo] LIKE @MobileAuditAssetNo".
        If TypeOf sqParam.Value Is String Then
          lsParams.Add("[" & sqParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & sqParam.ParameterName)
        Else
          ' A DBNull value here becomes a comparison with NULL, which matches no row under
          ' standard NULL semantics. Columns holding NULL cannot be selected through these
          ' filters.
          lsParams.Add("[" & sqParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & sqParam.ParameterName)
        End If
      Next

      If lsParams.Count > 0 Then
        strSQL &= " WHERE " & Join(lsParams.ToArray(), " AND ")
      End If

      Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)

        scConnection.Open()

        ' Create the COMMAND and DATA ADAPTER objects.

        Using scCommand As New SqlCommand(strSQL, scConnection)

          scCommand.Parameters.AddRange(aspParams)

          Using daAdapter As New SqlDataAdapter(scCommand)

            ' Due to OleDB limitations with Parameter usage, we must treat a
            ' DataRow as a table and pull out the first row into our record.
            ' There are limitations with using SqlTypes and Schema structures.
            Using adtAdapter As New DataTable("eaMobileAudit")

              daAdapter.Fill(adtAdapter)

              If adtAdapter.Rows.Count > 0 Then GetDataRowLike = adtAdapter.Rows(0)

            End Using

          End Using ' DataAdapter

        End Using ' Command

        scConnection.Close()

      End Using ' Connection

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.GetDataRow: Error retrieving data from table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Returns a DataRow for a given clseaMobileAudit record.
  ''' </summary>
  ''' <param name="lngMobileAuditID">Mandatory. </param>
  Friend Shared Function GetDataRow(ByVal lngMobileAuditID As Long) As DataRow

    ' Returns Nothing when no row has this ID.
    GetDataRow = Nothing

    Try

      Const cSQL As String = "SELECT [MobileAuditID], [MobileAuditAssetNo], [MobileAuditTypeID], [MobileAuditSiteCode], [MobileAuditLocationCode], [MobileAuditQty] FROM [eaMobileAudit] WHERE [MobileAuditID] = @MobileAuditID"

      Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)

        scConnection.Open()

        ' Create the COMMAND and DATA ADAPTER objects.

        Using scCommand As New SqlCommand(cSQL, scConnection)

          ' AddWithValue infers BigInt from the Long, the same type the Insert, Update and Delete
          ' overloads declare for @MobileAuditID.
          scCommand.Parameters.AddWithValue("@MobileAuditID", lngMobileAuditID)

          Using daAdapter As New SqlDataAdapter(scCommand)

            ' Due to OleDB limitations with Parameter usage, we must treat a
            ' DataRow as a table and pull out the first row into our record.
            ' There are limitations with using SqlTypes and Schema structures.
            Using adtAdapter As New DataTable("eaMobileAudit")

              daAdapter.Fill(adtAdapter)

              If adtAdapter.Rows.Count > 0 Then GetDataRow = adtAdapter.Rows(0)

            End Using

          End Using ' DataAdapter

        End Using ' Command

        scConnection.Close()

      End Using ' Connection

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.GetDataRow: Error retrieving data from table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Returns a DataTable for a clseaMobileAudit record.
  ''' </summary>
  Friend Shared Function GetDataTable() As DataTable

    ' Returns the whole table, unordered. An empty table gives a DataTable with no rows, not
    ' Nothing.
    Try

      Const cSQL As String = "SELECT [MobileAuditID], [MobileAuditAssetNo], [MobileAuditTypeID], [MobileAuditSiteCode], [MobileAuditLocationCode], [MobileAuditQty] FROM [eaMobileAudit]"

      Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)

        scConnection.Open()

        ' Create the COMMAND and DATA ADAPTER objects.

        Using scCommand As New SqlCommand(cSQL, scConnection)

          Using daAdapter As New SqlDataAdapter(scCommand)

            ' Created inside the Using blocks but not disposed by them. The caller owns the
            ' returned table.
            GetDataTable = New DataTable("eaMobileAudit")

            daAdapter.Fill(GetDataTable)

          End Using ' DataAdapter

        End Using ' Command

        scConnection.Close()

      End Using ' Connection

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.GetDataTable: Error retrieving data from table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Returns a sorted DataTable for a clseaMobileAudit record.
  ''' </summary>
  ''' <param name="strOrderBy">ORDER By clause.</param>
  Friend Shared Function GetDataTableSort(ByVal strOrderBy As String) As DataTable

    ' strOrderBy is appended verbatim after "ORDER BY ", so it must be a complete sort list such
    ' as "[MobileAuditAssetNo], [MobileAuditID] DESC". An empty string sorts by a constant, so the
    ' rows come back in no particular order.
    Try

      Const cSQL As String = "SELECT [MobileAuditID], [MobileAuditAssetNo], [MobileAuditTypeID], [MobileAuditSiteCode], [MobileAuditLocationCode], [MobileAuditQty] FROM [eaMobileAudit] ORDER BY "

      Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)

        scConnection.Open()

        ' Create the COMMAND and DATA ADAPTER objects.

        Using scCommand As New SqlCommand(cSQL & If(String.IsNullOrWhiteSpace(strOrderBy), "(SELECT NULL)", strOrderBy), scConnection)

          Using daAdapter As New SqlDataAdapter(scCommand)

            GetDataTableSort = New DataTable("eaMobileAudit")

            daAdapter.Fill(GetDataTableSort)

          End Using ' DataAdapter

        End Using ' Command

        scConnection.Close()

      End Using ' Connection

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.GetDataTable: Error retrieving data from table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Returns a DataTable for a filtered clseaMobileAudit record.
  ''' </summary>
  ''' <param name="aspParams">Array of parameters.</param>
  ''' <remarks>This method allows you to build an array with ONLY the filters you want.</remarks>
  Friend Shared Function GetDataTable(ByVal ParamArray aspParams() As SqlParameter) As DataTable

    ' Returns every row matching all filters, unordered. With no parameters it returns the whole
    ' table.
    Try

      Dim strSQL As String
      Dim lsParams As New List(Of String)

      strSQL = "SELECT [MobileAuditID], [MobileAuditAssetNo], [MobileAuditTypeID], [MobileAuditSiteCode], [MobileAuditLocationCode], [MobileAuditQty] FROM [eaMobileAudit]"

      For Each sqParam As SqlParameter In aspParams
        If Not sqParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sqParam.ParameterName)
        End If
        lsParams.Add("[" & sqParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & sqParam.ParameterName)
      Next

      If lsParams.Count > 0 Then
        strSQL &= " WHERE " & Join(lsParams.ToArray(), " AND ")
      End If

      Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)

        scConnection.Open()

        ' Create the COMMAND and DATA ADAPTER objects.

        Using scCommand As New SqlCommand(strSQL, scConnection)

          scCommand.Parameters.AddRange(aspParams)

          Using daAdapter As New SqlDataAdapter(scCommand)

            GetDataTable = New DataTable("eaMobileAudit")

            daAdapter.Fill(GetDataTable)

          End Using ' DataAdapter

        End Using ' Command

        scConnection.Close()

      End Using ' Connection

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.GetDataTable: Error retrieving data from table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Returns a sorted DataTable for a filtered clseaMobileAudit record.
  ''' </summary>
  ''' <param name="strOrderBy">ORDER By clause.</param>
  ''' <param name="aspParams">Array of parameters.</param>
  ''' <remarks>This method allows you to build an array with ONLY the filters you want.</remarks>
  Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataTable

    ' Filtered and sorted. The same ORDER BY rule applies: strOrderBy must be a complete sort
    ' list.
    Try

      Dim strSQL As String
      Dim lsParams As New List(Of String)

      strSQL = "SELECT [MobileAuditID], [MobileAuditAssetNo], [MobileAuditTypeID], [MobileAuditSiteCode], [MobileAuditLocationCode], [MobileAuditQty] FROM [eaMobileAudit]"

      For Each sqParam As SqlParameter In aspParams
        If Not sqParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sqParam.ParameterName)
        End If
        lsParams.Add("[" & sqParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & sqParam.ParameterName)
      Next

      If lsParams.Count > 0 Then
        strSQL &= " WHERE " & Join(lsParams.ToArray(), " AND ")
      End If

      ' The sort text must come after the WHERE clause, which is why it is appended last.
      If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy

      Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)

        scConnection.Open()

        ' Create the COMMAND and DATA ADAPTER objects.

        Using scCommand As New SqlCommand(strSQL, scConnection)

          scCommand.Parameters.AddRange(aspParams)

          Using daAdapter As New SqlDataAdapter(scCommand)

            GetDataTableSort = New DataTable("eaMobileAudit")

            daAdapter.Fill(GetDataTableSort)

          End Using ' DataAdapter

        End Using ' Command

        scConnection.Close()

      End Using ' Connection

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.GetDataTable: Error retrieving data from table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Returns a DataTable for a filtered clseaMobileAudit record WHERE string columns are "LIKE'ed".
  ''' </summary>
  ''' <param name="aspParams">Array of parameters.</param>
  ''' <remarks>This method allows you to build an array with ONLY the filters you want.
  ''' For String Data Types, USE "%" for wildcards, e.g. to find all names like "L":
  ''' <code>cCustomer.GetDataTableLike(New SqlParameter("@Surname", "L%")) 'or
  ''' cCustomer.GetDataTableLike(New SqlParameter("@Surname", "%L%"))
  ''' </code></remarks>
  Friend Shared Function GetDataTableLike(ByVal ParamArray aspParams() As SqlParameter) As DataTable

    ' Returns every row matching all filters. String values are treated as LIKE patterns.
    Try

      Dim strSQL As String
      Dim lsParams As New List(Of String)

      strSQL = "SELECT [MobileAuditID], [MobileAuditAssetNo], [MobileAuditTypeID], [MobileAuditSiteCode], [MobileAuditLocationCode], [MobileAuditQty] FROM [eaMobileAudit]"

      For Each sqParam As SqlParameter In aspParams
        If Not sqParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sqParam.ParameterName)
        End If
        If TypeOf sqParam.Value Is String Then
          lsParams.Add("[" & sqParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & sqParam.ParameterName)
        Else
          lsParams.Add("[" & sqParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & sqParam.ParameterName)
        End If
      Next

      If lsParams.Count > 0 Then
        strSQL &= " WHERE " & Join(lsParams.ToArray(), " AND ")
      End If

      Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)

        scConnection.Open()

        ' Create the COMMAND and DATA ADAPTER objects.

        Using scCommand As New SqlCommand(strSQL, scConnection)

          scCommand.Parameters.AddRange(aspParams)

          Using daAdapter As New SqlDataAdapter(scCommand)

            GetDataTableLike = New DataTable("eaMobileAudit")

            daAdapter.Fill(GetDataTableLike)

          End Using ' DataAdapter

        End Using ' Command

        scConnection.Close()

      End Using ' Connection

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.GetDataTable: Error retrieving data from table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Returns a sorted DataTable for a filtered clseaMobileAudit record WHERE string columns are "LIKE'ed".
  ''' </summary>
  ''' <param name="strOrderBy">ORDER By clause.</param>
  ''' <param name="aspParams">Array of parameters.</param>
  ''' <remarks>This method allows you to build an array with ONLY the filters you want.
  ''' For String Data Types, USE "%" for wildcards, e.g. to find all names like "L":
  ''' <code>cCustomer.GetDataTableLike(New SqlParameter("@Surname", "L%")) 'or
  ''' cCustomer.GetDataTableLike(New SqlParameter("@Surname", "%L%"))
  ''' </code></remarks>
  Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataTable

    ' LIKE filters plus a verbatim sort list.
    Try

      Dim strSQL As String
      Dim lsParams As New List(Of String)

      strSQL = "SELECT [MobileAuditID], [MobileAuditAssetNo], [MobileAuditTypeID], [MobileAuditSiteCode], [MobileAuditLocationCode], [MobileAuditQty] FROM [eaMobileAudit]"

      For Each sqParam As SqlParameter In aspParams
        If Not sqParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sqParam.ParameterName)
        End If
        If TypeOf sqParam.Value Is String Then
          lsParams.Add("[" & sqParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & sqParam.ParameterName)
        Else
          lsParams.Add("[" & sqParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & sqParam.ParameterName)
        End If
      Next

      If lsParams.Count > 0 Then
        strSQL &= " WHERE " & Join(lsParams.ToArray(), " AND ")
      End If

      If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy

      Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)

        scConnection.Open()

        ' Create the COMMAND and DATA ADAPTER objects.

        Using scCommand As New SqlCommand(strSQL, scConnection)

          scCommand.Parameters.AddRange(aspParams)

          Using daAdapter As New SqlDataAdapter(scCommand)

            GetDataTableLikeSort = New DataTable("eaMobileAudit")

            daAdapter.Fill(GetDataTableLikeSort)

          End Using ' DataAdapter

        End Using ' Command

        scConnection.Close()

      End Using ' Connection

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.GetDataTable: Error retrieving data from table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Returns a DataTable for a given clseaMobileAudit ID.
  ''' </summary>
  ''' <param name="lngMobileAuditID">Mandatory. </param>
  Friend Shared Function GetDataTable( _
      ByVal lngMobileAuditID As Long _
  ) As DataTable

    ' An unknown ID yields an empty table, not Nothing.
    Try

      Const cSQL As String = "SELECT [MobileAuditID], [MobileAuditAssetNo], [MobileAuditTypeID], [MobileAuditSiteCode], [MobileAuditLocationCode], [MobileAuditQty] FROM [eaMobileAudit] WHERE [MobileAuditID] = @MobileAuditID"

      Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)

        scConnection.Open()

        ' Create the COMMAND and DATA ADAPTER objects.

        Using scCommand As New SqlCommand(cSQL, scConnection)

          scCommand.Parameters.AddWithValue("@MobileAuditID", lngMobileAuditID)

          Using daAdapter As New SqlDataAdapter(scCommand)

            GetDataTable = New DataTable("eaMobileAudit")

            daAdapter.Fill(GetDataTable)

          End Using ' DataAdapter

        End Using ' Command

        scConnection.Close()

      End Using ' Connection

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.GetDataTable: Error retrieving data from table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Returns a sorted DataTable for a given clseaMobileAudit ID.
  ''' </summary>
  ''' <param name="strOrderBy">ORDER By clause.</param>
  ''' <param name="lngMobileAuditID">Mandatory. </param>
  Friend Shared Function GetDataTableSort( _
      ByVal strOrderBy As String, _
      ByVal lngMobileAuditID As Long _
  ) As DataTable

    ' Filters by ID, then sorts by the verbatim strOrderBy.
    Try

      Const cSQL As String = "SELECT [MobileAuditID], [MobileAuditAssetNo], [MobileAuditTypeID], [MobileAuditSiteCode], [MobileAuditLocationCode], [MobileAuditQty] FROM [eaMobileAudit] WHERE [MobileAuditID] = @MobileAuditID ORDER BY "

      Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)

        scConnection.Open()

        ' Create the COMMAND and DATA ADAPTER objects.

        Using scCommand As New SqlCommand(cSQL & If(String.IsNullOrWhiteSpace(strOrderBy), "(SELECT NULL)", strOrderBy), scConnection)

          scCommand.Parameters.AddWithValue("@MobileAuditID", lngMobileAuditID)

          Using daAdapter As New SqlDataAdapter(scCommand)

            GetDataTableSort = New DataTable("eaMobileAudit")

            daAdapter.Fill(GetDataTableSort)

          End Using ' DataAdapter

        End Using ' Command

        scConnection.Close()

      End Using ' Connection

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.GetDataTable: Error retrieving data from table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Returns a DataSet for a clseaMobileAudit record.
  ''' </summary>
  Friend Shared Function GetDataSet() As DataSet

    ' Returns the whole table in a new DataSet.
    Try

      Const cSQL As String = "SELECT [MobileAuditID], [MobileAuditAssetNo], [MobileAuditTypeID], [MobileAuditSiteCode], [MobileAuditLocationCode], [MobileAuditQty] FROM [eaMobileAudit]"

      Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)

        scConnection.Open()

        ' Create the COMMAND and DATA ADAPTER objects.

        Using scCommand As New SqlCommand(cSQL, scConnection)

          Using daAdapter As New SqlDataAdapter(scCommand)

            GetDataSet = New DataSet

            ' The rows land in a table named "eaMobileAudit", which callers index by that name.
            daAdapter.Fill(GetDataSet, "eaMobileAudit")

          End Using ' DataAdapter

        End Using ' Command

        scConnection.Close()

      End Using ' Connection

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.GetDataSet: Error retrieving data from table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Returns a sorted DataSet for a clseaMobileAudit record.
  ''' </summary>
  ''' <param name="strOrderBy">ORDER By clause.</param>
  Friend Shared Function GetDataSetSort(ByVal strOrderBy As String) As DataSet

    ' Whole table sorted by strOrderBy, which is appended verbatim.
    Try

      Const cSQL As String = "SELECT [MobileAuditID], [MobileAuditAssetNo], [MobileAuditTypeID], [MobileAuditSiteCode], [MobileAuditLocationCode], [MobileAuditQty] FROM [eaMobileAudit] ORDER BY "

      Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)

        scConnection.Open()

        ' Create the COMMAND and DATA ADAPTER objects.

        Using scCommand As New SqlCommand(cSQL & If(String.IsNullOrWhiteSpace(strOrderBy), "(SELECT NULL)", strOrderBy), scConnection)

          Using daAdapter As New SqlDataAdapter(scCommand)

            GetDataSetSort = New DataSet

            daAdapter.Fill(GetDataSetSort, "eaMobileAudit")

          End Using ' DataAdapter

        End Using ' Command

        scConnection.Close()

      End Using ' Connection

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.GetDataSet: Error retrieving data from table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Returns a DataSet for a filtered clseaMobileAudit record.
  ''' </summary>
  ''' <param name="aspParams">Array of parameters.</param>
  ''' <remarks>This method allows you to build an array with ONLY the filters you want.</remarks>
  Friend Shared Function GetDataSet(ByVal ParamArray aspParams() As SqlParameter) As DataSet

    ' Exact-match filters joined with AND. The result table is named "eaMobileAudit".
    Try

      Dim strSQL As String
      Dim lsParams As New List(Of String)

      strSQL = "SELECT [MobileAuditID], [MobileAuditAssetNo], [MobileAuditTypeID], [MobileAuditSiteCode], [MobileAuditLocationCode], [MobileAuditQty] FROM [eaMobileAudit]"

      For Each sqParam As SqlParameter In aspParams
        If Not sqParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sqParam.ParameterName)
        End If
        lsParams.Add("[" & sqParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & sqParam.ParameterName)
      Next

      If lsParams.Count > 0 Then
        strSQL &= " WHERE " & Join(lsParams.ToArray(), " AND ")
      End If

      Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)

        scConnection.Open()

        ' Create the COMMAND and DATA ADAPTER objects.

        Using scCommand As New SqlCommand(strSQL, scConnection)

          scCommand.Parameters.AddRange(aspParams)

          Using daAdapter As New SqlDataAdapter(scCommand)

            GetDataSet = New DataSet

            daAdapter.Fill(GetDataSet, "eaMobileAudit")

          End Using ' DataAdapter

        End Using ' Command

        scConnection.Close()

      End Using ' Connection

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.GetDataSet: Error retrieving data from table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Returns a sorted DataSet for a filtered clseaMobileAudit record.
  ''' </summary>
  ''' <param name="strOrderBy">ORDER By clause.</param>
  ''' <param name="aspParams">Array of parameters.</param>
  ''' <remarks>This method allows you to build an array with ONLY the filters you want.</remarks>
  Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataSet

    ' Exact-match filters followed by a verbatim sort list. The sort text goes after the WHERE
    ' clause.
    Try

      Dim strSQL As String
      Dim lsParams As New List(Of String)

      strSQL = "SELECT [MobileAuditID], [MobileAuditAssetNo], [MobileAuditTypeID], [MobileAuditSiteCode], [MobileAuditLocationCode], [MobileAuditQty] FROM [eaMobileAudit]"

      For Each sqParam As SqlParameter In aspParams
        If Not sqParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sqParam.ParameterName)
        End If
        lsParams.Add("[" & sqParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & sqParam.ParameterName)
      Next

      If lsParams.Count > 0 Then
        strSQL &= " WHERE " & Join(lsParams.ToArray(), " AND ")
      End If

      If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy

      Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)

        scConnection.Open()

        ' Create the COMMAND and DATA ADAPTER objects.

        Using scCommand As New SqlCommand(strSQL, scConnection)

          scCommand.Parameters.AddRange(aspParams)

          Using daAdapter As New SqlDataAdapter(scCommand)

            GetDataSetSort = New DataSet

            daAdapter.Fill(GetDataSetSort, "eaMobileAudit")

          End Using ' DataAdapter

        End Using ' Command

        scConnection.Close()

      End Using ' Connection

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.GetDataSet: Error retrieving data from table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Returns a DataSet for a filtered clseaMobileAudit record WHERE string columns are "LIKE'ed".
  ''' </summary>
  ''' <param name="aspParams">Array of parameters.</param>
  ''' <remarks>This method allows you to build an array with ONLY the filters you want.
  ''' For String Data Types, USE "%" for wildcards, e.g. to find all names like "L":
  ''' <code>cCustomer.GetDataSetLike(New SqlParameter("@Surname", "L%")) 'or
  ''' cCustomer.GetDataSetLike(New SqlParameter("@Surname", "%L%"))
  ''' </code></remarks>
  Friend Shared Function GetDataSetLike(ByVal ParamArray aspParams() As SqlParameter) As DataSet

    ' String-valued filters use LIKE, all others use '='. The result table is named
    ' "eaMobileAudit".
    Try

      Dim strSQL As String
      Dim lsParams As New List(Of String)

      strSQL = "SELECT [MobileAuditID], [MobileAuditAssetNo], [MobileAuditTypeID], [MobileAuditSiteCode], [MobileAuditLocationCode], [MobileAuditQty] FROM [eaMobileAudit]"

      For Each sqParam As SqlParameter In aspParams
        If Not sqParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sqParam.ParameterName)
        End If
        If TypeOf sqParam.Value Is String Then
          lsParams.Add("[" & sqParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & sqParam.ParameterName)
        Else
          lsParams.Add("[" & sqParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & sqParam.ParameterName)
        End If
      Next

      If lsParams.Count > 0 Then
        strSQL &= " WHERE " & Join(lsParams.ToArray(), " AND ")
      End If

      Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)

        scConnection.Open()

        ' Create the COMMAND and DATA ADAPTER objects.

        Using scCommand As New SqlCommand(strSQL, scConnection)

          scCommand.Parameters.AddRange(aspParams)

          Using daAdapter As New SqlDataAdapter(scCommand)

            GetDataSetLike = New DataSet

            daAdapter.Fill(GetDataSetLike, "eaMobileAudit")

          End Using ' DataAdapter

        End Using ' Command

        scConnection.Close()

      End Using ' Connection

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.GetDataSet: Error retrieving data from table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Returns a sorted DataSet for a filtered clseaMobileAudit record WHERE string columns are "LIKE'ed".
  ''' </summary>
  ''' <param name="strOrderBy">ORDER By clause.</param>
  ''' <param name="aspParams">Array of parameters.</param>
  ''' <remarks>This method allows you to build an array with ONLY the filters you want.
  ''' For String Data Types, USE "%" for wildcards, e.g. to find all names like "L":
  ''' <code>cCustomer.GetDataSetLike(New SqlParameter("@Surname", "L%")) 'or
  ''' cCustomer.GetDataSetLike(New SqlParameter("@Surname", "%L%"))
  ''' </code></remarks>
  Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataSet

    ' LIKE filters plus a verbatim sort list.
    Try

      Dim strSQL As String
      Dim lsParams As New List(Of String)

      strSQL = "SELECT [MobileAuditID], [MobileAuditAssetNo], [MobileAuditTypeID], [MobileAuditSiteCode], [MobileAuditLocationCode], [MobileAuditQty] FROM [eaMobileAudit]"

      For Each sqParam As SqlParameter In aspParams
        If Not sqParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sqParam.ParameterName)
        End If
        If TypeOf sqParam.Value Is String Then
          lsParams.Add("[" & sqParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & sqParam.ParameterName)
        Else
          lsParams.Add("[" & sqParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & sqParam.ParameterName)
        End If
      Next

      If lsParams.Count > 0 Then
        strSQL &= " WHERE " & Join(lsParams.ToArray(), " AND ")
      End If

      If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy

      Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)

        scConnection.Open()

        ' Create the COMMAND and DATA ADAPTER objects.

        Using scCommand As New SqlCommand(strSQL, scConnection)

          scCommand.Parameters.AddRange(aspParams)

          Using daAdapter As New SqlDataAdapter(scCommand)

            GetDataSetLikeSort = New DataSet

            daAdapter.Fill(GetDataSetLikeSort, "eaMobileAudit")

          End Using ' DataAdapter

        End Using ' Command

        scConnection.Close()

      End Using ' Connection

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.GetDataSet: Error retrieving data from table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Returns a DataSet for a given clseaMobileAudit record.
  ''' </summary>
  ''' <param name="lngMobileAuditID">Mandatory. </param>
  Friend Shared Function GetDataSet(ByVal lngMobileAuditID As Long) As DataSet

    ' An unknown ID gives a DataSet whose "eaMobileAudit" table has no rows.
    Try

      Const cSQL As String = "SELECT [MobileAuditID], [MobileAuditAssetNo], [MobileAuditTypeID], [MobileAuditSiteCode], [MobileAuditLocationCode], [MobileAuditQty] FROM [eaMobileAudit] WHERE [MobileAuditID] = @MobileAuditID"

      Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)

        scConnection.Open()

        ' Create the COMMAND and DATA ADAPTER objects.

        Using scCommand As New SqlCommand(cSQL, scConnection)

          scCommand.Parameters.AddWithValue("@MobileAuditID", lngMobileAuditID)

          Using daAdapter As New SqlDataAdapter(scCommand)

            GetDataSet = New DataSet

            daAdapter.Fill(GetDataSet, "eaMobileAudit")

          End Using ' DataAdapter

        End Using ' Command

        scConnection.Close()

      End Using ' Connection

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.GetDataSet: Error retrieving data from table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Returns a sorted DataSet for a given clseaMobileAudit record.
  ''' </summary>
  ''' <param name="strOrderBy">ORDER By clause.</param>
  ''' <param name="lngMobileAuditID">Mandatory. </param>
  Friend Shared Function GetDataSetSort( _
      ByVal strOrderBy As String, _
      ByVal lngMobileAuditID As Long _
  ) As DataSet

    ' Filters by ID and sorts by strOrderBy.
    Try

      Const cSQL As String = "SELECT [MobileAuditID], [MobileAuditAssetNo], [MobileAuditTypeID], [MobileAuditSiteCode], [MobileAuditLocationCode], [MobileAuditQty] FROM [eaMobileAudit] WHERE [MobileAuditID] = @MobileAuditID ORDER BY "

      Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)

        scConnection.Open()

        ' Create the COMMAND and DATA ADAPTER objects.

        Using scCommand As New SqlCommand(cSQL & If(String.IsNullOrWhiteSpace(strOrderBy), "(SELECT NULL)", strOrderBy), scConnection)

          scCommand.Parameters.AddWithValue("@MobileAuditID", lngMobileAuditID)

          Using daAdapter As New SqlDataAdapter(scCommand)

            GetDataSetSort = New DataSet

            daAdapter.Fill(GetDataSetSort, "eaMobileAudit")

          End Using ' DataAdapter

        End Using ' Command

        scConnection.Close()

      End Using ' Connection

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.GetDataSet: Error retrieving data from table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Returns a DataSet for a given clseaMobileAudit record.
  ''' </summary>
  ''' <param name="lngMobileAuditID">Mandatory.</param>
  Friend Shared Function GetRecord(ByVal lngMobileAuditID As Long) As DataSet

    ' Same query and result shape as GetDataSet with an ID.
    Try

      Const cSQL As String = "SELECT [MobileAuditID], [MobileAuditAssetNo], [MobileAuditTypeID], [MobileAuditSiteCode], [MobileAuditLocationCode], [MobileAuditQty] FROM [eaMobileAudit] WHERE [MobileAuditID] = @MobileAuditID"

      Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)

        scConnection.Open()

        ' Create the COMMAND and DATA ADAPTER objects.

        Using scCommand As New SqlCommand(cSQL, scConnection)

          scCommand.Parameters.AddWithValue("@MobileAuditID", lngMobileAuditID)

          Using daAdapter As New SqlDataAdapter(scCommand)

            GetRecord = New DataSet

            daAdapter.Fill(GetRecord, "eaMobileAudit")

          End Using ' DataAdapter

        End Using ' Command

        scConnection.Close()

      End Using ' Connection

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.GetRecord: Error retrieving data from table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Returns a DataSet for a filtered clseaMobileAudit record.
  ''' </summary>
  ''' <param name="aspParams">Array of parameters.</param>
  ''' <remarks>This method allows you to build an array with ONLY the filters you want.</remarks>
  Friend Shared Function GetRecord(ByVal ParamArray aspParams() As SqlParameter) As DataSet

    ' Same query and result shape as the filtered GetDataSet. Names need the leading '@'.
    Try

      Dim strSQL As String
      Dim lsParams As New List(Of String)

      strSQL = "SELECT [MobileAuditID], [MobileAuditAssetNo], [MobileAuditTypeID], [MobileAuditSiteCode], [MobileAuditLocationCode], [MobileAuditQty] FROM [eaMobileAudit]"

      For Each sqParam As SqlParameter In aspParams
        If Not sqParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sqParam.ParameterName)
        End If
        lsParams.Add("[" & sqParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & sqParam.ParameterName)
      Next

      If lsParams.Count > 0 Then
        strSQL &= " WHERE " & Join(lsParams.ToArray(), " AND ")
      End If

      Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)

        scConnection.Open()

        ' Create the COMMAND and DATA ADAPTER objects.

        Using scCommand As New SqlCommand(strSQL, scConnection)

          scCommand.Parameters.AddRange(aspParams)

          Using daAdapter As New SqlDataAdapter(scCommand)

            GetRecord = New DataSet

            daAdapter.Fill(GetRecord, "eaMobileAudit")

          End Using ' DataAdapter

        End Using ' Command

        scConnection.Close()

      End Using ' Connection

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.GetRecord: Error retrieving data from table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Returns a DataSet for a filtered clseaMobileAudit record WHERE string columns are "LIKE'ed".
  ''' </summary>
  ''' <param name="aspParams">Array of parameters.</param>
  ''' <remarks>This method allows you to build an array with ONLY the filters you want.
  ''' For String Data Types, USE "%" for wildcards, e.g. to find all names like "L":
  ''' <code>cCustomer.GetRecordLike(New SqlParameter("@Surname", "L%")) 'or
  ''' cCustomer.GetRecordLike(New SqlParameter("@Surname", "%L%"))
  ''' </code></remarks>
  Friend Shared Function GetRecordLike(ByVal ParamArray aspParams() As SqlParameter) As DataSet

    ' Same as GetDataSetLike: strings use LIKE, other types use '='.
    Try

      Dim strSQL As String
      Dim lsParams As New List(Of String)

      strSQL = "SELECT [MobileAuditID], [MobileAuditAssetNo], [MobileAuditTypeID], [MobileAuditSiteCode], [MobileAuditLocationCode], [MobileAuditQty] FROM [eaMobileAudit]"

      For Each sqParam As SqlParameter In aspParams
        If Not sqParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sqParam.ParameterName)
        End If
        If TypeOf sqParam.Value Is String Then
          lsParams.Add("[" & sqParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & sqParam.ParameterName)
        Else
          lsParams.Add("[" & sqParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & sqParam.ParameterName)
        End If
      Next

      If lsParams.Count > 0 Then
        strSQL &= " WHERE " & Join(lsParams.ToArray(), " AND ")
      End If

      Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)

        scConnection.Open()

        ' Create the COMMAND and DATA ADAPTER objects.

        Using scCommand As New SqlCommand(strSQL, scConnection)

          scCommand.Parameters.AddRange(aspParams)

          Using daAdapter As New SqlDataAdapter(scCommand)

            GetRecordLike = New DataSet

            daAdapter.Fill(GetRecordLike, "eaMobileAudit")

          End Using ' DataAdapter

        End Using ' Command

        scConnection.Close()

      End Using ' Connection

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.GetRecord: Error retrieving data from table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Returns a DataRow for a clseaMobileAudit record.
  ''' </summary>
  ''' <param name="scConnection">SqlConnection object, pre-configured.</param>
  ''' <remarks>
  ''' </remarks>
  Friend Shared Function GetDataRow( _
      ByVal scConnection As SqlConnection _
  ) As DataRow

    ' The caller's connection is neither opened nor closed here. SqlDataAdapter.Fill opens a
    ' closed connection for the call and closes it again, so an open or a closed connection both
    ' work. A connection with a pending transaction needs the overload that takes stTransaction.
    GetDataRow = Nothing

    Try

      Const cSQL As String = "SELECT [MobileAuditID], [MobileAuditAssetNo], [MobileAuditTypeID], [MobileAuditSiteCode], [MobileAuditLocationCode], [MobileAuditQty] FROM [eaMobileAudit]"

      ' Create the COMMAND and DATA ADAPTER objects.

      Using scCommand As New SqlCommand(cSQL, scConnection)

        Using daAdapter As New SqlDataAdapter(scCommand)

          ' Due to OleDB limitations with Parameter usage, we must treat a
          ' DataRow as a table and pull out the first row into our record.
          ' There are limitations with using SqlTypes and Schema structures.
          Using adtAdapter As New DataTable("eaMobileAudit")

            daAdapter.Fill(adtAdapter)

            If adtAdapter.Rows.Count > 0 Then GetDataRow = adtAdapter.Rows(0)

          End Using

        End Using ' DataAdapter

      End Using ' Command

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.GetDataRow: Error retrieving data from table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Returns a DataRow for a filtered clseaMobileAudit record.
  ''' </summary>
  ''' <param name="scConnection">SqlConnection object, pre-configured.</param>
  ''' <param name="aspParams">Array of parameters.</param>
  ''' <remarks>This method allows you to build an array with ONLY the filters you want.</remarks>
  Friend Shared Function GetDataRow( _
      ByVal scConnection As SqlConnection, _
      ByVal ParamArray aspParams() As SqlParameter _
  ) As DataRow

    ' Filtered first-row read on the caller's connection. Returns Nothing when no row matches.
    GetDataRow = Nothing

    Try

      Dim strSQL As String
      Dim lsParams As New List(Of String)

      strSQL = "SELECT [MobileAuditID], [MobileAuditAssetNo], [MobileAuditTypeID], [MobileAuditSiteCode], [MobileAuditLocationCode], [MobileAuditQty] FROM [eaMobileAudit]"

      For Each sqParam As SqlParameter In aspParams
        If Not sqParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sqParam.ParameterName)
        End If
        lsParams.Add("[" & sqParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & sqParam.ParameterName)
      Next

      If lsParams.Count > 0 Then
        strSQL &= " WHERE " & Join(lsParams.ToArray(), " AND ")
      End If

      ' Create the COMMAND and DATA ADAPTER objects.

      Using scCommand As New SqlCommand(strSQL, scConnection)

        ' These parameter objects stay in this command's collection and cannot be reused in
        ' another call.
        scCommand.Parameters.AddRange(aspParams)

        Using daAdapter As New SqlDataAdapter(scCommand)

          ' Due to OleDB limitations with Parameter usage, we must treat a
          ' DataRow as a table and pull out the first row into our record.
          ' There are limitations with using SqlTypes and Schema structures.
          Using adtAdapter As New DataTable("eaMobileAudit")

            daAdapter.Fill(adtAdapter)

            If adtAdapter.Rows.Count > 0 Then GetDataRow = adtAdapter.Rows(0)

          End Using

        End Using ' DataAdapter

      End Using ' Command

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.GetDataRow: Error retrieving data from table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Returns a DataRow for a filtered clseaMobileAudit record WHERE string columns are "LIKE'ed".
  ''' </summary>
  ''' <param name="scConnection">SqlConnection object, pre-configured.</param>
  ''' <param name="aspParams">Array of parameters.</param>
  ''' <remarks>This method allows you to build an array with ONLY the filters you want.
  ''' For String Data Types, USE "%" for wildcards, e.g. to find all names like "L":
  ''' <code>cCustomer.GetDataRowLike(New SqlParameter("@Surname", "L%")) 'or
  ''' cCustomer.GetDataRowLike(New SqlParameter("@Surname", "%L%"))
  ''' </code></remarks>
  Friend Shared Function GetDataRowLike( _
      ByVal scConnection As SqlConnection, _
      ByVal ParamArray aspParams() As SqlParameter _
  ) As DataRow

    ' LIKE variant on the caller's connection. Returns Nothing when no row matches.
    GetDataRowLike = Nothing

    Try

      Dim strSQL As String
      Dim lsParams As New List(Of String)

      strSQL = "SELECT [MobileAuditID], [MobileAuditAssetNo], [MobileAuditTypeID], [MobileAuditSiteCode], [MobileAuditLocationCode], [MobileAuditQty] FROM [eaMobileAudit]"

      For Each sqParam As SqlParameter In aspParams
        If Not sqParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sqParam.ParameterName)
        End If
        If TypeOf sqParam.Value Is String Then
          lsParams.Add("[" & sqParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & sqParam.ParameterName)
        Else
          lsParams.Add("[" & sqParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & sqParam.ParameterName)
        End If
      Next

      If lsParams.Count > 0 Then
        strSQL &= " WHERE " & Join(lsParams.ToArray(), " AND ")
      End If

      ' Create the COMMAND and DATA ADAPTER objects.

      Using scCommand As New SqlCommand(strSQL, scConnection)

        scCommand.Parameters.AddRange(aspParams)

        Using daAdapter As New SqlDataAdapter(scCommand)

          ' Due to OleDB limitations with Parameter usage, we must treat a
          ' DataRow as a table and pull out the first row into our record.
          ' There are limitations with using SqlTypes and Schema structures.
          Using adtAdapter As New DataTable("eaMobileAudit")

            daAdapter.Fill(adtAdapter)

            If adtAdapter.Rows.Count > 0 Then GetDataRowLike = adtAdapter.Rows(0)

          End Using

        End Using ' DataAdapter

      End Using ' Command

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.GetDataRow: Error retrieving data from table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Returns a DataRow for a given clseaMobileAudit ID.
  ''' </summary>
  ''' <param name="scConnection">SqlConnection object, pre-configured.</param>
  ''' <param name="lngMobileAuditID">Mandatory. </param>
  ''' <remarks>
  ''' </remarks>
  Friend Shared Function GetDataRow( _
      ByVal scConnection As SqlConnection, _
      ByVal lngMobileAuditID As Long _
  ) As DataRow

    ' Returns Nothing for an unknown ID. The caller's connection needs no pending transaction.
    GetDataRow = Nothing

    Try

      Const cSQL As String = "SELECT [MobileAuditID], [MobileAuditAssetNo], [MobileAuditTypeID], [MobileAuditSiteCode], [MobileAuditLocationCode], [MobileAuditQty] FROM [eaMobileAudit] WHERE [MobileAuditID] = @MobileAuditID"

      ' Create the COMMAND and DATA ADAPTER objects.

      Using scCommand As New SqlCommand(cSQL, scConnection)

        scCommand.Parameters.AddWithValue("@MobileAuditID", lngMobileAuditID)

        Using daAdapter As New SqlDataAdapter(scCommand)

          ' Due to OleDB limitations with Parameter usage, we must treat a
          ' DataRow as a table and pull out the first row into our record.
          ' There are limitations with using SqlTypes and Schema structures.
          Using adtAdapter As New DataTable("eaMobileAudit")

            daAdapter.Fill(adtAdapter)

            If adtAdapter.Rows.Count > 0 Then GetDataRow = adtAdapter.Rows(0)

          End Using

        End Using ' DataAdapter

      End Using ' Command

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.GetDataRow: Error retrieving data from table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Returns a DataTable for a clseaMobileAudit record.
  ''' </summary>
  ''' <param name="scConnection">SqlConnection object, pre-configured.</param>
  ''' <remarks>
  ''' </remarks>
  Friend Shared Function GetDataTable( _
      ByVal scConnection As SqlConnection _
  ) As DataTable

    ' Whole table on the caller's connection. The connection state is left as found, because Fill
    ' restores it.
    Try

      Const cSQL As String = "SELECT [MobileAuditID], [MobileAuditAssetNo], [MobileAuditTypeID], [MobileAuditSiteCode], [MobileAuditLocationCode], [MobileAuditQty] FROM [eaMobileAudit]"

      ' Create the COMMAND and DATA ADAPTER objects.

      Using scCommand As New SqlCommand(cSQL, scConnection)

        Using daAdapter As New SqlDataAdapter(scCommand)

          GetDataTable = New DataTable("eaMobileAudit")

          daAdapter.Fill(GetDataTable)

        End Using ' DataAdapter

      End Using ' Command

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.GetDataTable: Error retrieving data from table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Returns a sorted DataTable for a clseaMobileAudit record.
  ''' </summary>
  ''' <param name="strOrderBy">ORDER By clause.</param>
  ''' <param name="scConnection">SqlConnection object, pre-configured.</param>
  ''' <remarks>
  ''' </remarks>
  Friend Shared Function GetDataTableSort( _
      ByVal strOrderBy As String, _
      ByVal scConnection As SqlConnection _
  ) As DataTable

    ' Sorted whole table on the caller's connection.
    Try

      Const cSQL As String = "SELECT [MobileAuditID], [MobileAuditAssetNo], [MobileAuditTypeID], [MobileAuditSiteCode], [MobileAuditLocationCode], [MobileAuditQty] FROM [eaMobileAudit] ORDER BY "

      ' Create the COMMAND and DATA ADAPTER objects.

      Using scCommand As New SqlCommand(cSQL & If(String.IsNullOrWhiteSpace(strOrderBy), "(SELECT NULL)", strOrderBy), scConnection)

        Using daAdapter As New SqlDataAdapter(scCommand)

          GetDataTableSort = New DataTable("eaMobileAudit")

          daAdapter.Fill(GetDataTableSort)

        End Using ' DataAdapter

      End Using ' Command

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.GetDataTable: Error retrieving data from table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Returns a DataTable for a filtered clseaMobileAudit record.
  ''' </summary>
  ''' <param name="scConnection">SqlConnection object, pre-configured.</param>
  ''' <param name="aspParams">Array of parameters.</param>
  ''' <remarks>This method allows you to build an array with ONLY the filters you want.</remarks>
  Friend Shared Function GetDataTable( _
      ByVal scConnection As SqlConnection, _
      ByVal ParamArray aspParams() As SqlParameter _
  ) As DataTable

    ' Exact-match filters on the caller's connection. With no parameters it returns the whole
    ' table.
    Try

      Dim strSQL As String
      Dim lsParams As New List(Of String)

      strSQL = "SELECT [MobileAuditID], [MobileAuditAssetNo], [MobileAuditTypeID], [MobileAuditSiteCode], [MobileAuditLocationCode], [MobileAuditQty] FROM [eaMobileAudit]"

      For Each sqParam As SqlParameter In aspParams
        If Not sqParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sqParam.ParameterName)
        End If
        lsParams.Add("[" & sqParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & sqParam.ParameterName)
      Next

      If lsParams.Count > 0 Then
        strSQL &= " WHERE " & Join(lsParams.ToArray(), " AND ")
      End If

      ' Create the COMMAND and DATA ADAPTER objects.

      Using scCommand As New SqlCommand(strSQL, scConnection)

        scCommand.Parameters.AddRange(aspParams)

        Using daAdapter As New SqlDataAdapter(scCommand)

          GetDataTable = New DataTable("eaMobileAudit")

          daAdapter.Fill(GetDataTable)

        End Using ' DataAdapter

      End Using ' Command

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.GetDataTable: Error retrieving data from table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Returns a sorted DataTable for a filtered clseaMobileAudit record.
  ''' </summary>
  ''' <param name="strOrderBy">ORDER By clause.</param>
  ''' <param name="scConnection">SqlConnection object, pre-configured.</param>
  ''' <param name="aspParams">Array of parameters.</param>
  ''' <remarks>This method allows you to build an array with ONLY the filters you want.</remarks>
  Friend Shared Function GetDataTableSort( _
      ByVal strOrderBy As String, _
      ByVal scConnection As SqlConnection, _
      ByVal ParamArray aspParams() As SqlParameter _
  ) As DataTable

    ' Filters, then a verbatim sort list, on the caller's connection.
    Try

      Dim strSQL As String
      Dim lsParams As New List(Of String)

      strSQL = "SELECT [MobileAuditID], [MobileAuditAssetNo], [MobileAuditTypeID], [MobileAuditSiteCode], [MobileAuditLocationCode], [MobileAuditQty] FROM [eaMobileAudit]"

      For Each sqParam As SqlParameter In aspParams
        If Not sqParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sqParam.ParameterName)
        End If
        lsParams.Add("[" & sqParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & sqParam.ParameterName)
      Next

      If lsParams.Count > 0 Then
        strSQL &= " WHERE " & Join(lsParams.ToArray(), " AND ")
      End If

      If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy

      ' Create the COMMAND and DATA ADAPTER objects.

      Using scCommand As New SqlCommand(strSQL, scConnection)

        scCommand.Parameters.AddRange(aspParams)

        Using daAdapter As New SqlDataAdapter(scCommand)

          GetDataTableSort = New DataTable("eaMobileAudit")

          daAdapter.Fill(GetDataTableSort)

        End Using ' DataAdapter

      End Using ' Command

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.GetDataTable: Error retrieving data from table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Returns a DataTable for a filtered clseaMobileAudit record WHERE string columns are "LIKE'ed".
  ''' </summary>
  ''' <param name="scConnection">SqlConnection object, pre-configured.</param>
  ''' <param name="aspParams">Array of parameters.</param>
  ''' <remarks>This method allows you to build an array with ONLY the filters you want.
  ''' For String Data Types, USE "%" for wildcards, e.g. to find all names like "L":
  ''' <code>cCustomer.GetDataTableLike(New SqlParameter("@Surname", "L%")) 'or
  ''' cCustomer.GetDataTableLike(New SqlParameter("@Surname", "%L%"))
  ''' </code></remarks>
  Friend Shared Function GetDataTableLike( _
      ByVal scConnection As SqlConnection, _
      ByVal ParamArray aspParams() As SqlParameter _
  ) As DataTable

    ' LIKE filters for string values, on the caller's connection.
    Try

      Dim strSQL As String
      Dim lsParams As New List(Of String)

      strSQL = "SELECT [MobileAuditID], [MobileAuditAssetNo], [MobileAuditTypeID], [MobileAuditSiteCode], [MobileAuditLocationCode], [MobileAuditQty] FROM [eaMobileAudit]"

      For Each sqParam As SqlParameter In aspParams
        If Not sqParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sqParam.ParameterName)
        End If
        If TypeOf sqParam.Value Is String Then
          lsParams.Add("[" & sqParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & sqParam.ParameterName)
        Else
          lsParams.Add("[" & sqParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & sqParam.ParameterName)
        End If
      Next

      If lsParams.Count > 0 Then
        strSQL &= " WHERE " & Join(lsParams.ToArray(), " AND ")
      End If

      ' Create the COMMAND and DATA ADAPTER objects.

      Using scCommand As New SqlCommand(strSQL, scConnection)

        scCommand.Parameters.AddRange(aspParams)

        Using daAdapter As New SqlDataAdapter(scCommand)

          GetDataTableLike = New DataTable("eaMobileAudit")

          daAdapter.Fill(GetDataTableLike)

        End Using ' DataAdapter

      End Using ' Command

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.GetDataTable: Error retrieving data from table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Returns a sorted DataTable for a filtered clseaMobileAudit record WHERE string columns are "LIKE'ed".
  ''' </summary>
  ''' <param name="strOrderBy">ORDER By clause.</param>
  ''' <param name="scConnection">SqlConnection object, pre-configured.</param>
  ''' <param name="aspParams">Array of parameters.</param>
  ''' <remarks>This method allows you to build an array with ONLY the filters you want.
  ''' For String Data Types, USE "%" for wildcards, e.g. to find all names like "L":
  ''' <code>cCustomer.GetDataTableLike(New SqlParameter("@Surname", "L%")) 'or
  ''' cCustomer.GetDataTableLike(New SqlParameter("@Surname", "%L%"))
  ''' </code></remarks>
  Friend Shared Function GetDataTableLikeSort( _
      ByVal strOrderBy As String, _
      ByVal scConnection As SqlConnection, _
      ByVal ParamArray aspParams() As SqlParameter _
  ) As DataTable

    ' LIKE filters plus a verbatim sort list, on the caller's connection.
    Try

      Dim strSQL As String
      Dim lsParams As New List(Of String)

      strSQL = "SELECT [MobileAuditID], [MobileAuditAssetNo], [MobileAuditTypeID], [MobileAuditSiteCode], [MobileAuditLocationCode], [MobileAuditQty] FROM [eaMobileAudit]"

      For Each sqParam As SqlParameter In aspParams
        If Not sqParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sqParam.ParameterName)
        End If
        If TypeOf sqParam.Value Is String Then
          lsParams.Add("[" & sqParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & sqParam.ParameterName)
        Else
          lsParams.Add("[" & sqParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & sqParam.ParameterName)
        End If
      Next

      If lsParams.Count > 0 Then
        strSQL &= " WHERE " & Join(lsParams.ToArray(), " AND ")
      End If

      If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy

      ' Create the COMMAND and DATA ADAPTER objects.

      Using scCommand As New SqlCommand(strSQL, scConnection)

        scCommand.Parameters.AddRange(aspParams)

        Using daAdapter As New SqlDataAdapter(scCommand)

          GetDataTableLikeSort = New DataTable("eaMobileAudit")

          daAdapter.Fill(GetDataTableLikeSort)

        End Using ' DataAdapter

      End Using ' Command

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.GetDataTable: Error retrieving data from table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Returns a DataTable for a given clseaMobileAudit ID.
  ''' </summary>
  ''' <param name="scConnection">SqlConnection object, pre-configured.</param>
  ''' <param name="lngMobileAuditID">Mandatory. </param>
  ''' <remarks>
  ''' </remarks>
  Friend Shared Function GetDataTable( _
      ByVal scConnection As SqlConnection, _
      ByVal lngMobileAuditID As Long _
  ) As DataTable

    ' An unknown ID yields an empty table.
    Try

      Const cSQL As String = "SELECT [MobileAuditID], [MobileAuditAssetNo], [MobileAuditTypeID], [MobileAuditSiteCode], [MobileAuditLocationCode], [MobileAuditQty] FROM [eaMobileAudit] WHERE [MobileAuditID] = @MobileAuditID"

      ' Create the COMMAND and DATA ADAPTER objects.

      Using scCommand As New SqlCommand(cSQL, scConnection)

        scCommand.Parameters.AddWithValue("@MobileAuditID", lngMobileAuditID)

        Using daAdapter As New SqlDataAdapter(scCommand)

          GetDataTable = New DataTable("eaMobileAudit")

          daAdapter.Fill(GetDataTable)

        End Using ' DataAdapter

      End Using ' Command

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.GetDataTable: Error retrieving data from table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Returns a sorted DataTable for a given clseaMobileAudit ID.
  ''' </summary>
  ''' <param name="strOrderBy">ORDER By clause.</param>
  ''' <param name="scConnection">SqlConnection object, pre-configured.</param>
  ''' <param name="lngMobileAuditID">Mandatory. </param>
  ''' <remarks>
  ''' </remarks>
  Friend Shared Function GetDataTableSort( _
      ByVal strOrderBy As String, _
      ByVal scConnection As SqlConnection, _
      ByVal lngMobileAuditID As Long _
  ) As DataTable

    ' ID filter plus a verbatim sort list, on the caller's connection.
    Try

      Const cSQL As String = "SELECT [MobileAuditID], [MobileAuditAssetNo], [MobileAuditTypeID], [MobileAuditSiteCode], [MobileAuditLocationCode], [MobileAuditQty] FROM [eaMobileAudit] WHERE [MobileAuditID] = @MobileAuditID ORDER BY "

      ' Create the COMMAND and DATA ADAPTER objects.

      Using scCommand As New SqlCommand(cSQL & If(String.IsNullOrWhiteSpace(strOrderBy), "(SELECT NULL)", strOrderBy), scConnection)

        scCommand.Parameters.AddWithValue("@MobileAuditID", lngMobileAuditID)

        Using daAdapter As New SqlDataAdapter(scCommand)

          GetDataTableSort = New DataTable("eaMobileAudit")

          daAdapter.Fill(GetDataTableSort)

        End Using ' DataAdapter

      End Using ' Command

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.GetDataTable: Error retrieving data from table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Returns a DataSet for a clseaMobileAudit record.
  ''' </summary>
  ''' <param name="scConnection">SqlConnection object, pre-configured.</param>
  ''' <remarks>
  ''' </remarks>
  Friend Shared Function GetDataSet( _
      ByVal scConnection As SqlConnection _
  ) As DataSet

    ' Whole table in a DataSet, on the caller's connection. The result table is named
    ' "eaMobileAudit".
    Try

      Const cSQL As String = "SELECT [MobileAuditID], [MobileAuditAssetNo], [MobileAuditTypeID], [MobileAuditSiteCode], [MobileAuditLocationCode], [MobileAuditQty] FROM [eaMobileAudit]"

      ' Create the COMMAND and DATA ADAPTER objects.

      Using scCommand As New SqlCommand(cSQL, scConnection)

        Using daAdapter As New SqlDataAdapter(scCommand)

          GetDataSet = New DataSet

          daAdapter.Fill(GetDataSet, "eaMobileAudit")

        End Using ' DataAdapter

      End Using ' Command

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.GetDataSet: Error retrieving data from table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Returns a sorted DataSet for a clseaMobileAudit record.
  ''' </summary>
  ''' <param name="strOrderBy">ORDER By clause.</param>
  ''' <param name="scConnection">SqlConnection object, pre-configured.</param>
  ''' <remarks>
  ''' </remarks>
  Friend Shared Function GetDataSetSort( _
      ByVal strOrderBy As String, _
      ByVal scConnection As SqlConnection _
  ) As DataSet

    ' Sorted whole table in a DataSet.
    Try

      Const cSQL As String = "SELECT [MobileAuditID], [MobileAuditAssetNo], [MobileAuditTypeID], [MobileAuditSiteCode], [MobileAuditLocationCode], [MobileAuditQty] FROM [eaMobileAudit] ORDER BY "

      ' Create the COMMAND and DATA ADAPTER objects.

      Using scCommand As New SqlCommand(cSQL & If(String.IsNullOrWhiteSpace(strOrderBy), "(SELECT NULL)", strOrderBy), scConnection)

        Using daAdapter As New SqlDataAdapter(scCommand)

          GetDataSetSort = New DataSet

          daAdapter.Fill(GetDataSetSort, "eaMobileAudit")

        End Using ' DataAdapter

      End Using ' Command

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.GetDataSet: Error retrieving data from table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Returns a DataSet for a filtered clseaMobileAudit record.
  ''' </summary>
  ''' <param name="scConnection">SqlConnection object, pre-configured.</param>
  ''' <param name="aspParams">Array of parameters.</param>
  ''' <remarks>This method allows you to build an array with ONLY the filters you want.</remarks>
  Friend Shared Function GetDataSet( _
      ByVal scConnection As SqlConnection, _
      ByVal ParamArray aspParams() As SqlParameter _
  ) As DataSet

    ' Exact-match filters in a DataSet, on the caller's connection.
    Try

      Dim strSQL As String
      Dim lsParams As New List(Of String)

      strSQL = "SELECT [MobileAuditID], [MobileAuditAssetNo], [MobileAuditTypeID], [MobileAuditSiteCode], [MobileAuditLocationCode], [MobileAuditQty] FROM [eaMobileAudit]"

      For Each sqParam As SqlParameter In aspParams
        If Not sqParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sqParam.ParameterName)
        End If
        lsParams.Add("[" & sqParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & sqParam.ParameterName)
      Next

      If lsParams.Count > 0 Then
        strSQL &= " WHERE " & Join(lsParams.ToArray(), " AND ")
      End If

      ' Create the COMMAND and DATA ADAPTER objects.

      Using scCommand As New SqlCommand(strSQL, scConnection)

        scCommand.Parameters.AddRange(aspParams)

        Using daAdapter As New SqlDataAdapter(scCommand)

          GetDataSet = New DataSet

          daAdapter.Fill(GetDataSet, "eaMobileAudit")

        End Using ' DataAdapter

      End Using ' Command

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.GetDataSet: Error retrieving data from table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Returns a sorted DataSet for a filtered clseaMobileAudit record.
  ''' </summary>
  ''' <param name="strOrderBy">ORDER By clause.</param>
  ''' <param name="scConnection">SqlConnection object, pre-configured.</param>
  ''' <param name="aspParams">Array of parameters.</param>
  ''' <remarks>This method allows you to build an array with ONLY the filters you want.</remarks>
  Friend Shared Function GetDataSetSort( _
      ByVal strOrderBy As String, _
      ByVal scConnection As SqlConnection, _
      ByVal ParamArray aspParams() As SqlParameter _
  ) As DataSet

    ' Exact-match filters plus a verbatim sort list, in a DataSet.
    Try

      Dim strSQL As String
      Dim lsParams As New List(Of String)

      strSQL = "SELECT [MobileAuditID], [MobileAuditAssetNo], [MobileAuditTypeID], [MobileAuditSiteCode], [MobileAuditLocationCode], [MobileAuditQty] FROM [eaMobileAudit]"

      For Each sqParam As SqlParameter In aspParams
        If Not sqParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sqParam.ParameterName)
        End If
        lsParams.Add("[" & sqParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & sqParam.ParameterName)
      Next

      If lsParams.Count > 0 Then
        strSQL &= " WHERE " & Join(lsParams.ToArray(), " AND ")
      End If

      If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy

      ' Create the COMMAND and DATA ADAPTER objects.

      Using scCommand As New SqlCommand(strSQL, scConnection)

        scCommand.Parameters.AddRange(aspParams)

        Using daAdapter As New SqlDataAdapter(scCommand)

          GetDataSetSort = New DataSet

          daAdapter.Fill(GetDataSetSort, "eaMobileAudit")

        End Using ' DataAdapter

      End Using ' Command

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.GetDataSet: Error retrieving data from table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Returns a DataSet for a filtered clseaMobileAudit record WHERE string columns are "LIKE'ed".
  ''' </summary>
  ''' <param name="scConnection">SqlConnection object, pre-configured.</param>
  ''' <param name="aspParams">Array of parameters.</param>
  ''' <remarks>This method allows you to build an array with ONLY the filters you want.
  ''' For String Data Types, USE "%" for wildcards, e.g. to find all names like "L":
  ''' <code>cCustomer.GetDataSetLike(New SqlParameter("@Surname", "L%")) 'or
  ''' cCustomer.GetDataSetLike(New SqlParameter("@Surname", "%L%"))
  ''' </code></remarks>
  Friend Shared Function GetDataSetLike( _
      ByVal scConnection As SqlConnection, _
      ByVal ParamArray aspParams() As SqlParameter _
  ) As DataSet

    ' LIKE filters for string values, in a DataSet.
    Try

      Dim strSQL As String
      Dim lsParams As New List(Of String)

      strSQL = "SELECT [MobileAuditID], [MobileAuditAssetNo], [MobileAuditTypeID], [MobileAuditSiteCode], [MobileAuditLocationCode], [MobileAuditQty] FROM [eaMobileAudit]"

      For Each sqParam As SqlParameter In aspParams
        If Not sqParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sqParam.ParameterName)
        End If
        If TypeOf sqParam.Value Is String Then
          lsParams.Add("[" & sqParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & sqParam.ParameterName)
        Else
          lsParams.Add("[" & sqParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & sqParam.ParameterName)
        End If
      Next

      If lsParams.Count > 0 Then
        strSQL &= " WHERE " & Join(lsParams.ToArray(), " AND ")
      End If

      ' Create the COMMAND and DATA ADAPTER objects.

      Using scCommand As New SqlCommand(strSQL, scConnection)

        scCommand.Parameters.AddRange(aspParams)

        Using daAdapter As New SqlDataAdapter(scCommand)

          GetDataSetLike = New DataSet

          daAdapter.Fill(GetDataSetLike, "eaMobileAudit")

        End Using ' DataAdapter

      End Using ' Command

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.GetDataSet: Error retrieving data from table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Returns a sorted DataSet for a filtered clseaMobileAudit record WHERE string columns are "LIKE'ed".
  ''' </summary>
  ''' <param name="strOrderBy">ORDER By clause.</param>
  ''' <param name="scConnection">SqlConnection object, pre-configured.</param>
  ''' <param name="aspParams">Array of parameters.</param>
  ''' <remarks>This method allows you to build an array with ONLY the filters you want.
  ''' For String Data Types, USE "%" for wildcards, e.g. to find all names like "L":
  ''' <code>cCustomer.GetDataSetLike(New SqlParameter("@Surname", "L%")) 'or
  ''' cCustomer.GetDataSetLike(New SqlParameter("@Surname", "%L%"))
  ''' </code></remarks>
  Friend Shared Function GetDataSetLikeSort( _
      ByVal strOrderBy As String, _
      ByVal scConnection As SqlConnection, _
      ByVal ParamArray aspParams() As SqlParameter _
  ) As DataSet

    ' LIKE filters plus a verbatim sort list, in a DataSet.
    Try

      Dim strSQL As String
      Dim lsParams As New List(Of String)

      strSQL = "SELECT [MobileAuditID], [MobileAuditAssetNo], [MobileAuditTypeID], [MobileAuditSiteCode], [MobileAuditLocationCode], [MobileAuditQty] FROM [eaMobileAudit]"

      For Each sqParam As SqlParameter In aspParams
        If Not sqParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sqParam.ParameterName)
        End If
        If TypeOf sqParam.Value Is String Then
          lsParams.Add("[" & sqParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & sqParam.ParameterName)
        Else
          lsParams.Add("[" & sqParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & sqParam.ParameterName)
        End If
      Next

      If lsParams.Count > 0 Then
        strSQL &= " WHERE " & Join(lsParams.ToArray(), " AND ")
      End If

      If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy

      ' Create the COMMAND and DATA ADAPTER objects.

      Using scCommand As New SqlCommand(strSQL, scConnection)

        scCommand.Parameters.AddRange(aspParams)

        Using daAdapter As New SqlDataAdapter(scCommand)

          GetDataSetLikeSort = New DataSet

          daAdapter.Fill(GetDataSetLikeSort, "eaMobileAudit")

        End Using ' DataAdapter

      End Using ' Command

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.GetDataSet: Error retrieving data from table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Returns a DataSet for a given clseaMobileAudit record.
  ''' </summary>
  ''' <param name="scConnection">SqlConnection object, pre-configured.</param>
  ''' <param name="lngMobileAuditID">Mandatory. </param>
  ''' <remarks>
  ''' </remarks>
  Friend Shared Function GetDataSet( _
      ByVal scConnection As SqlConnection, _
      ByVal lngMobileAuditID As Long _
  ) As DataSet

    ' An unknown ID gives a DataSet with an empty "eaMobileAudit" table.
    Try

      Const cSQL As String = "SELECT [MobileAuditID], [MobileAuditAssetNo], [MobileAuditTypeID], [MobileAuditSiteCode], [MobileAuditLocationCode], [MobileAuditQty] FROM [eaMobileAudit] WHERE [MobileAuditID] = @MobileAuditID"

      ' Create the COMMAND and DATA ADAPTER objects.

      Using scCommand As New SqlCommand(cSQL, scConnection)

        scCommand.Parameters.AddWithValue("@MobileAuditID", lngMobileAuditID)

        Using daAdapter As New SqlDataAdapter(scCommand)

          GetDataSet = New DataSet

          daAdapter.Fill(GetDataSet, "eaMobileAudit")

        End Using ' DataAdapter

      End Using ' Command

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.GetDataSet: Error retrieving data from table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Returns a sorted DataSet for a given clseaMobileAudit record.
  ''' </summary>
  ''' <param name="strOrderBy">ORDER By clause.</param>
  ''' <param name="scConnection">SqlConnection object, pre-configured.</param>
  ''' <param name="lngMobileAuditID">Mandatory. </param>
  ''' <remarks>
  ''' </remarks>
  Friend Shared Function GetDataSetSort( _
      ByVal strOrderBy As String, _
      ByVal scConnection As SqlConnection, _
      ByVal lngMobileAuditID As Long _
  ) As DataSet

    ' ID filter plus a verbatim sort list, in a DataSet.
    Try

      Const cSQL As String = "SELECT [MobileAuditID], [MobileAuditAssetNo], [MobileAuditTypeID], [MobileAuditSiteCode], [MobileAuditLocationCode], [MobileAuditQty] FROM [eaMobileAudit] WHERE [MobileAuditID] = @MobileAuditID ORDER BY "

      ' Create the COMMAND and DATA ADAPTER objects.

      Using scCommand As New SqlCommand(cSQL & If(String.IsNullOrWhiteSpace(strOrderBy), "(SELECT NULL)", strOrderBy), scConnection)

        scCommand.Parameters.AddWithValue("@MobileAuditID", lngMobileAuditID)

        Using daAdapter As New SqlDataAdapter(scCommand)

          GetDataSetSort = New DataSet

          daAdapter.Fill(GetDataSetSort, "eaMobileAudit")

        End Using ' DataAdapter

      End Using ' Command

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.GetDataSet: Error retrieving data from table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Returns a DataSet for a given clseaMobileAudit record.
  ''' </summary>
  ''' <param name="scConnection">SqlConnection object, pre-configured.</param>
  ''' <param name="lngMobileAuditID">Mandatory.</param>
  ''' <remarks>
  ''' </remarks>
  Friend Shared Function GetRecord( _
      ByVal scConnection As SqlConnection, _
      ByVal lngMobileAuditID As Long _
  ) As DataSet

    ' Same result as GetDataSet with a connection and an ID.
    Try

      Const cSQL As String = "SELECT [MobileAuditID], [MobileAuditAssetNo], [MobileAuditTypeID], [MobileAuditSiteCode], [MobileAuditLocationCode], [MobileAuditQty] FROM [eaMobileAudit] WHERE [MobileAuditID] = @MobileAuditID"

      ' Create the COMMAND and DATA ADAPTER objects.

      Using scCommand As New SqlCommand(cSQL, scConnection)

        scCommand.Parameters.AddWithValue("@MobileAuditID", lngMobileAuditID)

        Using daAdapter As New SqlDataAdapter(scCommand)

          GetRecord = New DataSet

          daAdapter.Fill(GetRecord, "eaMobileAudit")

        End Using ' DataAdapter

      End Using ' Command

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.GetRecord: Error retrieving data from table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Returns a DataSet for a filtered clseaMobileAudit record.
  ''' </summary>
  ''' <param name="scConnection">SqlConnection object, pre-configured.</param>
  ''' <param name="aspParams">Array of parameters.</param>
  ''' <remarks>This method allows you to build an array with ONLY the filters you want.</remarks>
  Friend Shared Function GetRecord( _
      ByVal scConnection As SqlConnection, _
      ByVal ParamArray aspParams() As SqlParameter _
  ) As DataSet

    ' Same result as the filtered GetDataSet on a connection.
    Try

      Dim strSQL As String
      Dim lsParams As New List(Of String)

      strSQL = "SELECT [MobileAuditID], [MobileAuditAssetNo], [MobileAuditTypeID], [MobileAuditSiteCode], [MobileAuditLocationCode], [MobileAuditQty] FROM [eaMobileAudit]"

      For Each sqParam As SqlParameter In aspParams
        If Not sqParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sqParam.ParameterName)
        End If
        lsParams.Add("[" & sqParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & sqParam.ParameterName)
      Next

      If lsParams.Count > 0 Then
        strSQL &= " WHERE " & Join(lsParams.ToArray(), " AND ")
      End If

      ' Create the COMMAND and DATA ADAPTER objects.

      Using scCommand As New SqlCommand(strSQL, scConnection)

        scCommand.Parameters.AddRange(aspParams)

        Using daAdapter As New SqlDataAdapter(scCommand)

          GetRecord = New DataSet

          daAdapter.Fill(GetRecord, "eaMobileAudit")

        End Using ' DataAdapter

      End Using ' Command

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.GetRecord: Error retrieving data from table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Returns a DataSet for a filtered clseaMobileAudit record WHERE string columns are "LIKE'ed".
  ''' </summary>
  ''' <param name="scConnection">SqlConnection object, pre-configured.</param>
  ''' <param name="aspParams">Array of parameters.</param>
  ''' <remarks>This method allows you to build an array with ONLY the filters you want.
  ''' For String Data Types, USE "%" for wildcards, e.g. to find all names like "L":
  ''' <code>cCustomer.GetRecordLike(New SqlParameter("@Surname", "L%")) 'or
  ''' cCustomer.GetRecordLike(New SqlParameter("@Surname", "%L%"))
  ''' </code></remarks>
  Friend Shared Function GetRecordLike( _
      ByVal scConnection As SqlConnection, _
      ByVal ParamArray aspParams() As SqlParameter _
  ) As DataSet

    ' Same result as GetDataSetLike on a connection.
    Try

      Dim strSQL As String
      Dim lsParams As New List(Of String)

      strSQL = "SELECT [MobileAuditID], [MobileAuditAssetNo], [MobileAuditTypeID], [MobileAuditSiteCode], [MobileAuditLocationCode], [MobileAuditQty] FROM [eaMobileAudit]"

      For Each sqParam As SqlParameter In aspParams
        If Not sqParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sqParam.ParameterName)
        End If
        If TypeOf sqParam.Value Is String Then
          lsParams.Add("[" & sqParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & sqParam.ParameterName)
        Else
          lsParams.Add("[" & sqParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & sqParam.ParameterName)
        End If
      Next

      If lsParams.Count > 0 Then
        strSQL &= " WHERE " & Join(lsParams.ToArray(), " AND ")
      End If

      ' Create the COMMAND and DATA ADAPTER objects.

      Using scCommand As New SqlCommand(strSQL, scConnection)

        scCommand.Parameters.AddRange(aspParams)

        Using daAdapter As New SqlDataAdapter(scCommand)

          GetRecordLike = New DataSet

          daAdapter.Fill(GetRecordLike, "eaMobileAudit")

        End Using ' DataAdapter

      End Using ' Command

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.GetRecord: Error retrieving data from table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Returns a DataRow for a clseaMobileAudit record.
  ''' </summary>
  ''' <param name="scConnection">SqlConnection object, pre-configured.</param>
  ''' <param name="stTransaction">SqlTransaction object, currently-pending.</param>
  ''' <remarks>
  ''' </remarks>
  Friend Shared Function GetDataRow( _
      ByVal scConnection As SqlConnection, _
      ByVal stTransaction As SqlTransaction _
  ) As DataRow

    ' Reads inside stTransaction, so rows inserted or changed earlier in the same transaction are
    ' visible. stTransaction must belong to the open scConnection.
    GetDataRow = Nothing

    Try

      Const cSQL As String = "SELECT [MobileAuditID], [MobileAuditAssetNo], [MobileAuditTypeID], [MobileAuditSiteCode], [MobileAuditLocationCode], [MobileAuditQty] FROM [eaMobileAudit]"

      ' Create the COMMAND and DATA ADAPTER objects.

      Using scCommand As New SqlCommand(cSQL, scConnection, stTransaction)

        Using daAdapter As New SqlDataAdapter(scCommand)

          ' Due to OleDB limitations with Parameter usage, we must treat a
          ' DataRow as a table and pull out the first row into our record.
          ' There are limitations with using SqlTypes and Schema structures.
          Using adtAdapter As New DataTable("eaMobileAudit")

            daAdapter.Fill(adtAdapter)

            If adtAdapter.Rows.Count > 0 Then GetDataRow = adtAdapter.Rows(0)

          End Using

        End Using ' DataAdapter

      End Using ' Command

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.GetDataRow: Error retrieving data from table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Returns a DataRow for a filtered clseaMobileAudit record.
  ''' </summary>
  ''' <param name="scConnection">SqlConnection object, pre-configured.</param>
  ''' <param name="stTransaction">SqlTransaction object, currently pending.</param>
  ''' <param name="aspParams">Array of parameters.</param>
  ''' <remarks>This method allows you to build an array with ONLY the filters you want.</remarks>
  Friend Shared Function GetDataRow( _
      ByVal scConnection As SqlConnection, _
      ByVal stTransaction As SqlTransaction, _
      ByVal ParamArray aspParams() As SqlParameter _
  ) As DataRow

    ' Filtered first-row read inside stTransaction. Returns Nothing when no row matches.
    GetDataRow = Nothing

    Try

      Dim strSQL As String
      Dim lsParams As New List(Of String)

      strSQL = "SELECT [MobileAuditID], [MobileAuditAssetNo], [MobileAuditTypeID], [MobileAuditSiteCode], [MobileAuditLocationCode], [MobileAuditQty] FROM [eaMobileAudit]"

      For Each sqParam As SqlParameter In aspParams
        If Not sqParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sqParam.ParameterName)
        End If
        lsParams.Add("[" & sqParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & sqParam.ParameterName)
      Next

      If lsParams.Count > 0 Then
        strSQL &= " WHERE " & Join(lsParams.ToArray(), " AND ")
      End If

      ' Create the COMMAND and DATA ADAPTER objects.

      Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

        ' These parameter objects stay in this command's collection and cannot be reused in
        ' another call.
        scCommand.Parameters.AddRange(aspParams)

        Using daAdapter As New SqlDataAdapter(scCommand)

          ' Due to OleDB limitations with Parameter usage, we must treat a
          ' DataRow as a table and pull out the first row into our record.
          ' There are limitations with using SqlTypes and Schema structures.
          Using adtAdapter As New DataTable("eaMobileAudit")

            daAdapter.Fill(adtAdapter)

            If adtAdapter.Rows.Count > 0 Then GetDataRow = adtAdapter.Rows(0)

          End Using

        End Using ' DataAdapter

      End Using ' Command

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.GetDataRow: Error retrieving data from table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Returns a DataRow for a filtered clseaMobileAudit record WHERE string columns are "LIKE'ed".
  ''' </summary>
  ''' <param name="scConnection">SqlConnection object, pre-configured.</param>
  ''' <param name="stTransaction">SqlTransaction object, currently pending.</param>
  ''' <param name="aspParams">Array of parameters.</param>
  ''' <remarks>This method allows you to build an array with ONLY the filters you want.
  ''' For String Data Types, USE "%" for wildcards, e.g. to find all names like "L":
  ''' <code>cCustomer.GetDataRowLike(New SqlParameter("@Surname", "L%")) 'or
  ''' cCustomer.GetDataRowLike(New SqlParameter("@Surname", "%L%"))
  ''' </code></remarks>
  Friend Shared Function GetDataRowLike( _
      ByVal scConnection As SqlConnection, _
      ByVal stTransaction As SqlTransaction, _
      ByVal ParamArray aspParams() As SqlParameter _
  ) As DataRow

    ' LIKE variant inside stTransaction. Returns Nothing when no row matches.
    GetDataRowLike = Nothing

    Try

      Dim strSQL As String
      Dim lsParams As New List(Of String)

      strSQL = "SELECT [MobileAuditID], [MobileAuditAssetNo], [MobileAuditTypeID], [MobileAuditSiteCode], [MobileAuditLocationCode], [MobileAuditQty] FROM [eaMobileAudit]"

      For Each sqParam As SqlParameter In aspParams
        If Not sqParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sqParam.ParameterName)
        End If
        If TypeOf sqParam.Value Is String Then
          lsParams.Add("[" & sqParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & sqParam.ParameterName)
        Else
          lsParams.Add("[" & sqParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & sqParam.ParameterName)
        End If
      Next

      If lsParams.Count > 0 Then
        strSQL &= " WHERE " & Join(lsParams.ToArray(), " AND ")
      End If

      ' Create the COMMAND and DATA ADAPTER objects.

      Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

        scCommand.Parameters.AddRange(aspParams)

        Using daAdapter As New SqlDataAdapter(scCommand)

          ' Due to OleDB limitations with Parameter usage, we must treat a
          ' DataRow as a table and pull out the first row into our record.
          ' There are limitations with using SqlTypes and Schema structures.
          Using adtAdapter As New DataTable("eaMobileAudit")

            daAdapter.Fill(adtAdapter)

            If adtAdapter.Rows.Count > 0 Then GetDataRowLike = adtAdapter.Rows(0)

          End Using

        End Using ' DataAdapter

      End Using ' Command

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.GetDataRow: Error retrieving data from table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Returns a DataRow for a given clseaMobileAudit ID.
  ''' </summary>
  ''' <param name="scConnection">SqlConnection object, pre-configured.</param>
  ''' <param name="stTransaction">SqlTransaction object, currently-pending.</param>
  ''' <param name="lngMobileAuditID">Mandatory. </param>
  ''' <remarks>
  ''' </remarks>
  Friend Shared Function GetDataRow( _
      ByVal scConnection As SqlConnection, _
      ByVal stTransaction As SqlTransaction, _
      ByVal lngMobileAuditID As Long _
  ) As DataRow

    ' Reads by ID inside stTransaction, so it sees a row inserted earlier in that transaction.
    GetDataRow = Nothing

    Try

      Const cSQL As String = "SELECT [MobileAuditID], [MobileAuditAssetNo], [MobileAuditTypeID], [MobileAuditSiteCode], [MobileAuditLocationCode], [MobileAuditQty] FROM [eaMobileAudit] WHERE [MobileAuditID] = @MobileAuditID"

      ' Create the COMMAND and DATA ADAPTER objects.

      Using scCommand As New SqlCommand(cSQL, scConnection, stTransaction)

        scCommand.Parameters.AddWithValue("@MobileAuditID", lngMobileAuditID)

        Using daAdapter As New SqlDataAdapter(scCommand)

          ' Due to OleDB limitations with Parameter usage, we must treat a
          ' DataRow as a table and pull out the first row into our record.
          ' There are limitations with using SqlTypes and Schema structures.
          Using adtAdapter As New DataTable("eaMobileAudit")

            daAdapter.Fill(adtAdapter)

            If adtAdapter.Rows.Count > 0 Then GetDataRow = adtAdapter.Rows(0)

          End Using

        End Using ' DataAdapter

      End Using ' Command

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.GetDataRow: Error retrieving data from table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Returns a DataTable for a clseaMobileAudit record.
  ''' </summary>
  ''' <param name="scConnection">SqlConnection object, pre-configured.</param>
  ''' <param name="stTransaction">SqlTransaction object, currently-pending.</param>
  ''' <remarks>
  ''' </remarks>
  Friend Shared Function GetDataTable( _
      ByVal scConnection As SqlConnection, _
      ByVal stTransaction As SqlTransaction _
  ) As DataTable

    ' Whole table read inside stTransaction.
    Try

      Const cSQL As String = "SELECT [MobileAuditID], [MobileAuditAssetNo], [MobileAuditTypeID], [MobileAuditSiteCode], [MobileAuditLocationCode], [MobileAuditQty] FROM [eaMobileAudit]"

      ' Create the COMMAND and DATA ADAPTER objects.

      Using scCommand As New SqlCommand(cSQL, scConnection, stTransaction)

        Using daAdapter As New SqlDataAdapter(scCommand)

          GetDataTable = New DataTable("eaMobileAudit")

          daAdapter.Fill(GetDataTable)

        End Using ' DataAdapter

      End Using ' Command

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.GetDataTable: Error retrieving data from table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Returns a sorted DataTable for a clseaMobileAudit record.
  ''' </summary>
  ''' <param name="strOrderBy">ORDER By clause.</param>
  ''' <param name="scConnection">SqlConnection object, pre-configured.</param>
  ''' <param name="stTransaction">SqlTransaction object, currently-pending.</param>
  ''' <remarks>
  ''' </remarks>
  Friend Shared Function GetDataTableSort( _
      ByVal strOrderBy As String, _
      ByVal scConnection As SqlConnection, _
      ByVal stTransaction As SqlTransaction _
  ) As DataTable

    ' Sorted whole table inside stTransaction.
    Try

      Const cSQL As String = "SELECT [MobileAuditID], [MobileAuditAssetNo], [MobileAuditTypeID], [MobileAuditSiteCode], [MobileAuditLocationCode], [MobileAuditQty] FROM [eaMobileAudit] ORDER BY "

      ' Create the COMMAND and DATA ADAPTER objects.

      Using scCommand As New SqlCommand(cSQL & If(String.IsNullOrWhiteSpace(strOrderBy), "(SELECT NULL)", strOrderBy), scConnection, stTransaction)

        Using daAdapter As New SqlDataAdapter(scCommand)

          GetDataTableSort = New DataTable("eaMobileAudit")

          daAdapter.Fill(GetDataTableSort)

        End Using ' DataAdapter

      End Using ' Command

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.GetDataTable: Error retrieving data from table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Returns a DataTable for a filtered clseaMobileAudit record.
  ''' </summary>
  ''' <param name="scConnection">SqlConnection object, pre-configured.</param>
  ''' <param name="stTransaction">SqlTransaction object, currently-pending.</param>
  ''' <param name="aspParams">Array of parameters.</param>
  ''' <remarks>This method allows you to build an array with ONLY the filters you want.</remarks>
  Friend Shared Function GetDataTable( _
      ByVal scConnection As SqlConnection, _
      ByVal stTransaction As SqlTransaction, _
      ByVal ParamArray aspParams() As SqlParameter _
  ) As DataTable

    ' Exact-match filters inside stTransaction.
    Try

      Dim strSQL As String
      Dim lsParams As New List(Of String)

      strSQL = "SELECT [MobileAuditID], [MobileAuditAssetNo], [MobileAuditTypeID], [MobileAuditSiteCode], [MobileAuditLocationCode], [MobileAuditQty] FROM [eaMobileAudit]"

      For Each sqParam As SqlParameter In aspParams
        If Not sqParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sqParam.ParameterName)
        End If
        lsParams.Add("[" & sqParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & sqParam.ParameterName)
      Next

      If lsParams.Count > 0 Then
        strSQL &= " WHERE " & Join(lsParams.ToArray(), " AND ")
      End If

      ' Create the COMMAND and DATA ADAPTER objects.

      Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

        scCommand.Parameters.AddRange(aspParams)

        Using daAdapter As New SqlDataAdapter(scCommand)

          GetDataTable = New DataTable("eaMobileAudit")

          daAdapter.Fill(GetDataTable)

        End Using ' DataAdapter

      End Using ' Command

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.GetDataTable: Error retrieving data from table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Returns a sorted DataTable for a filtered clseaMobileAudit record.
  ''' </summary>
  ''' <param name="strOrderBy">ORDER By clause.</param>
  ''' <param name="scConnection">SqlConnection object, pre-configured.</param>
  ''' <param name="stTransaction">SqlTransaction object, currently-pending.</param>
  ''' <param name="aspParams">Array of parameters.</param>
  ''' <remarks>This method allows you to build an array with ONLY the filters you want.</remarks>
  Friend Shared Function GetDataTableSort( _
      ByVal strOrderBy As String, _
      ByVal scConnection As SqlConnection, _
      ByVal stTransaction As SqlTransaction, _
      ByVal ParamArray aspParams() As SqlParameter _
  ) As DataTable

    ' Filters plus a verbatim sort list, inside stTransaction.
    Try

      Dim strSQL As String
      Dim lsParams As New List(Of String)

      strSQL = "SELECT [MobileAuditID], [MobileAuditAssetNo], [MobileAuditTypeID], [MobileAuditSiteCode], [MobileAuditLocationCode], [MobileAuditQty] FROM [eaMobileAudit]"

      For Each sqParam As SqlParameter In aspParams
        If Not sqParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sqParam.ParameterName)
        End If
        lsParams.Add("[" & sqParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & sqParam.ParameterName)
      Next

      If lsParams.Count > 0 Then
        strSQL &= " WHERE " & Join(lsParams.ToArray(), " AND ")
      End If

      If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy

      ' Create the COMMAND and DATA ADAPTER objects.

      Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

        scCommand.Parameters.AddRange(aspParams)

        Using daAdapter As New SqlDataAdapter(scCommand)

          GetDataTableSort = New DataTable("eaMobileAudit")

          daAdapter.Fill(GetDataTableSort)

        End Using ' DataAdapter

      End Using ' Command

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.GetDataTable: Error retrieving data from table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Returns a DataTable for a filtered clseaMobileAudit record WHERE string columns are "LIKE'ed".
  ''' </summary>
  ''' <param name="scConnection">SqlConnection object, pre-configured.</param>
  ''' <param name="stTransaction">SqlTransaction object, currently-pending.</param>
  ''' <param name="aspParams">Array of parameters.</param>
  ''' <remarks>This method allows you to build an array with ONLY the filters you want.
  ''' For String Data Types, USE "%" for wildcards, e.g. to find all names like "L":
  ''' <code>cCustomer.GetDataTableLike(New SqlParameter("@Surname", "L%")) 'or
  ''' cCustomer.GetDataTableLike(New SqlParameter("@Surname", "%L%"))
  ''' </code></remarks>
  Friend Shared Function GetDataTableLike( _
      ByVal scConnection As SqlConnection, _
      ByVal stTransaction As SqlTransaction, _
      ByVal ParamArray aspParams() As SqlParameter _
  ) As DataTable

    ' LIKE filters for string values, inside stTransaction.
    Try

      Dim strSQL As String
      Dim lsParams As New List(Of String)

      strSQL = "SELECT [MobileAuditID], [MobileAuditAssetNo], [MobileAuditTypeID], [MobileAuditSiteCode], [MobileAuditLocationCode], [MobileAuditQty] FROM [eaMobileAudit]"

      For Each sqParam As SqlParameter In aspParams
        If Not sqParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sqParam.ParameterName)
        End If
        If TypeOf sqParam.Value Is String Then
          lsParams.Add("[" & sqParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & sqParam.ParameterName)
        Else
          lsParams.Add("[" & sqParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & sqParam.ParameterName)
        End If
      Next

      If lsParams.Count > 0 Then
        strSQL &= " WHERE " & Join(lsParams.ToArray(), " AND ")
      End If

      ' Create the COMMAND and DATA ADAPTER objects.

      Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

        scCommand.Parameters.AddRange(aspParams)

        Using daAdapter As New SqlDataAdapter(scCommand)

          GetDataTableLike = New DataTable("eaMobileAudit")

          daAdapter.Fill(GetDataTableLike)

        End Using ' DataAdapter

      End Using ' Command

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.GetDataTable: Error retrieving data from table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Returns a sorted DataTable for a filtered clseaMobileAudit record WHERE string columns are "LIKE'ed".
  ''' </summary>
  ''' <param name="strOrderBy">ORDER By clause.</param>
  ''' <param name="scConnection">SqlConnection object, pre-configured.</param>
  ''' <param name="stTransaction">SqlTransaction object, currently-pending.</param>
  ''' <param name="aspParams">Array of parameters.</param>
  ''' <remarks>This method allows you to build an array with ONLY the filters you want.
  ''' For String Data Types, USE "%" for wildcards, e.g. to find all names like "L":
  ''' <code>cCustomer.GetDataTableLike(New SqlParameter("@Surname", "L%")) 'or
  ''' cCustomer.GetDataTableLike(New SqlParameter("@Surname", "%L%"))
  ''' </code></remarks>
  Friend Shared Function GetDataTableLikeSort( _
      ByVal strOrderBy As String, _
      ByVal scConnection As SqlConnection, _
      ByVal stTransaction As SqlTransaction, _
      ByVal ParamArray aspParams() As SqlParameter _
  ) As DataTable

    ' LIKE filters plus a verbatim sort list, inside stTransaction.
    Try

      Dim strSQL As String
      Dim lsParams As New List(Of String)

      strSQL = "SELECT [MobileAuditID], [MobileAuditAssetNo], [MobileAuditTypeID], [MobileAuditSiteCode], [MobileAuditLocationCode], [MobileAuditQty] FROM [eaMobileAudit]"

      For Each sqParam As SqlParameter In aspParams
        If Not sqParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sqParam.ParameterName)
        End If
        If TypeOf sqParam.Value Is String Then
          lsParams.Add("[" & sqParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & sqParam.ParameterName)
        Else
          lsParams.Add("[" & sqParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & sqParam.ParameterName)
        End If
      Next

      If lsParams.Count > 0 Then
        strSQL &= " WHERE " & Join(lsParams.ToArray(), " AND ")
      End If

      If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy

      ' Create the COMMAND and DATA ADAPTER objects.

      Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

        scCommand.Parameters.AddRange(aspParams)

        Using daAdapter As New SqlDataAdapter(scCommand)

          GetDataTableLikeSort = New DataTable("eaMobileAudit")

          daAdapter.Fill(GetDataTableLikeSort)

        End Using ' DataAdapter

      End Using ' Command

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.GetDataTable: Error retrieving data from table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Returns a DataTable for a given clseaMobileAudit ID.
  ''' </summary>
  ''' <param name="scConnection">SqlConnection object, pre-configured.</param>
  ''' <param name="stTransaction">SqlTransaction object, currently-pending.</param>
  ''' <param name="lngMobileAuditID">Mandatory. </param>
  ''' <remarks>
  ''' </remarks>
  Friend Shared Function GetDataTable( _
      ByVal scConnection As SqlConnection, _
      ByVal stTransaction As SqlTransaction, _
      ByVal lngMobileAuditID As Long _
  ) As DataTable

    ' An unknown ID yields an empty table, and rows from the pending transaction count.
    Try

      Const cSQL As String = "SELECT [MobileAuditID], [MobileAuditAssetNo], [MobileAuditTypeID], [MobileAuditSiteCode], [MobileAuditLocationCode], [MobileAuditQty] FROM [eaMobileAudit] WHERE [MobileAuditID] = @MobileAuditID"

      ' Create the COMMAND and DATA ADAPTER objects.

      Using scCommand As New SqlCommand(cSQL, scConnection, stTransaction)

        scCommand.Parameters.AddWithValue("@MobileAuditID", lngMobileAuditID)

        Using daAdapter As New SqlDataAdapter(scCommand)

          GetDataTable = New DataTable("eaMobileAudit")

          daAdapter.Fill(GetDataTable)

        End Using ' DataAdapter

      End Using ' Command

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.GetDataTable: Error retrieving data from table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Returns a sorted DataTable for a given clseaMobileAudit ID.
  ''' </summary>
  ''' <param name="strOrderBy">ORDER By clause.</param>
  ''' <param name="scConnection">SqlConnection object, pre-configured.</param>
  ''' <param name="stTransaction">SqlTransaction object, currently-pending.</param>
  ''' <param name="lngMobileAuditID">Mandatory. </param>
  ''' <remarks>
  ''' </remarks>
  Friend Shared Function GetDataTableSort( _
      ByVal strOrderBy As String, _
      ByVal scConnection As SqlConnection, _
      ByVal stTransaction As SqlTransaction, _
      ByVal lngMobileAuditID As Long _
  ) As DataTable

    ' ID filter plus a verbatim sort list, inside stTransaction.
    Try

      Const cSQL As String = "SELECT [MobileAuditID], [MobileAuditAssetNo], [MobileAuditTypeID], [MobileAuditSiteCode], [MobileAuditLocationCode], [MobileAuditQty] FROM [eaMobileAudit] WHERE [MobileAuditID] = @MobileAuditID ORDER BY "

      ' Create the COMMAND and DATA ADAPTER objects.

      Using scCommand As New SqlCommand(cSQL & If(String.IsNullOrWhiteSpace(strOrderBy), "(SELECT NULL)", strOrderBy), scConnection, stTransaction)

        scCommand.Parameters.AddWithValue("@MobileAuditID", lngMobileAuditID)

        Using daAdapter As New SqlDataAdapter(scCommand)

          GetDataTableSort = New DataTable("eaMobileAudit")

          daAdapter.Fill(GetDataTableSort)

        End Using ' DataAdapter

      End Using ' Command

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.GetDataTable: Error retrieving data from table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Returns a DataSet for a clseaMobileAudit record.
  ''' </summary>
  ''' <param name="scConnection">SqlConnection object, pre-configured.</param>
  ''' <param name="stTransaction">SqlTransaction object, currently-pending.</param>
  ''' <remarks>
  ''' </remarks>
  Friend Shared Function GetDataSet( _
      ByVal scConnection As SqlConnection, _
      ByVal stTransaction As SqlTransaction _
  ) As DataSet

    ' Whole table in a DataSet, read inside stTransaction.
    Try

      Const cSQL As String = "SELECT [MobileAuditID], [MobileAuditAssetNo], [MobileAuditTypeID], [MobileAuditSiteCode], [MobileAuditLocationCode], [MobileAuditQty] FROM [eaMobileAudit]"

      ' Create the COMMAND and DATA ADAPTER objects.

      Using scCommand As New SqlCommand(cSQL, scConnection, stTransaction)

        Using daAdapter As New SqlDataAdapter(scCommand)

          GetDataSet = New DataSet

          daAdapter.Fill(GetDataSet, "eaMobileAudit")

        End Using ' DataAdapter

      End Using ' Command

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.GetDataSet: Error retrieving data from table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Returns a sorted DataSet for a clseaMobileAudit record.
  ''' </summary>
  ''' <param name="strOrderBy">ORDER By clause.</param>
  ''' <param name="scConnection">SqlConnection object, pre-configured.</param>
  ''' <param name="stTransaction">SqlTransaction object, currently-pending.</param>
  ''' <remarks>
  ''' </remarks>
  Friend Shared Function GetDataSetSort( _
      ByVal strOrderBy As String, _
      ByVal scConnection As SqlConnection, _
      ByVal stTransaction As SqlTransaction _
  ) As DataSet

    ' Sorted whole table in a DataSet, inside stTransaction.
    Try

      Const cSQL As String = "SELECT [MobileAuditID], [MobileAuditAssetNo], [MobileAuditTypeID], [MobileAuditSiteCode], [MobileAuditLocationCode], [MobileAuditQty] FROM [eaMobileAudit] ORDER BY "

      ' Create the COMMAND and DATA ADAPTER objects.

      Using scCommand As New SqlCommand(cSQL & If(String.IsNullOrWhiteSpace(strOrderBy), "(SELECT NULL)", strOrderBy), scConnection, stTransaction)

        Using daAdapter As New SqlDataAdapter(scCommand)

          GetDataSetSort = New DataSet

          daAdapter.Fill(GetDataSetSort, "eaMobileAudit")

        End Using ' DataAdapter

      End Using ' Command

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.GetDataSet: Error retrieving data from table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Returns a DataSet for a filtered clseaMobileAudit record.
  ''' </summary>
  ''' <param name="scConnection">SqlConnection object, pre-configured.</param>
  ''' <param name="stTransaction">SqlTransaction object, currently-pending.</param>
  ''' <param name="aspParams">Array of parameters.</param>
  ''' <remarks>This method allows you to build an array with ONLY the filters you want.</remarks>
  Friend Shared Function GetDataSet( _
      ByVal scConnection As SqlConnection, _
      ByVal stTransaction As SqlTransaction, _
      ByVal ParamArray aspParams() As SqlParameter _
  ) As DataSet

    ' Exact-match filters in a DataSet, inside stTransaction.
    Try

      Dim strSQL As String
      Dim lsParams As New List(Of String)

      strSQL = "SELECT [MobileAuditID], [MobileAuditAssetNo], [MobileAuditTypeID], [MobileAuditSiteCode], [MobileAuditLocationCode], [MobileAuditQty] FROM [eaMobileAudit]"

      For Each sqParam As SqlParameter In aspParams
        If Not sqParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sqParam.ParameterName)
        End If
        lsParams.Add("[" & sqParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & sqParam.ParameterName)
      Next

      If lsParams.Count > 0 Then
        strSQL &= " WHERE " & Join(lsParams.ToArray(), " AND ")
      End If

      ' Create the COMMAND and DATA ADAPTER objects.

      Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

        scCommand.Parameters.AddRange(aspParams)

        Using daAdapter As New SqlDataAdapter(scCommand)

          GetDataSet = New DataSet

          daAdapter.Fill(GetDataSet, "eaMobileAudit")

        End Using ' DataAdapter

      End Using ' Command

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.GetDataSet: Error retrieving data from table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Returns a sorted DataSet for a filtered clseaMobileAudit record.
  ''' </summary>
  ''' <param name="strOrderBy">ORDER By clause.</param>
  ''' <param name="scConnection">SqlConnection object, pre-configured.</param>
  ''' <param name="stTransaction">SqlTransaction object, currently-pending.</param>
  ''' <param name="aspParams">Array of parameters.</param>
  ''' <remarks>This method allows you to build an array with ONLY the filters you want.</remarks>
  Friend Shared Function GetDataSetSort( _
      ByVal strOrderBy As String, _
      ByVal scConnection As SqlConnection, _
      ByVal stTransaction As SqlTransaction, _
      ByVal ParamArray aspParams() As SqlParameter _
  ) As DataSet

    ' Filters plus a verbatim sort list in a DataSet, inside stTransaction.
    Try

      Dim strSQL As String
      Dim lsParams As New List(Of String)

      strSQL = "SELECT [MobileAuditID], [MobileAuditAssetNo], [MobileAuditTypeID], [MobileAuditSiteCode], [MobileAuditLocationCode], [MobileAuditQty] FROM [eaMobileAudit]"

      For Each sqParam As SqlParameter In aspParams
        If Not sqParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sqParam.ParameterName)
        End If
        lsParams.Add("[" & sqParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & sqParam.ParameterName)
      Next

      If lsParams.Count > 0 Then
        strSQL &= " WHERE " & Join(lsParams.ToArray(), " AND ")
      End If

      If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy

      ' Create the COMMAND and DATA ADAPTER objects.

      Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

        scCommand.Parameters.AddRange(aspParams)

        Using daAdapter As New SqlDataAdapter(scCommand)

          GetDataSetSort = New DataSet

          daAdapter.Fill(GetDataSetSort, "eaMobileAudit")

        End Using ' DataAdapter

      End Using ' Command

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.GetDataSet: Error retrieving data from table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Returns a DataSet for a filtered clseaMobileAudit record WHERE string columns are "LIKE'ed".
  ''' </summary>
  ''' <param name="scConnection">SqlConnection object, pre-configured.</param>
  ''' <param name="stTransaction">SqlTransaction object, currently-pending.</param>
  ''' <param name="aspParams">Array of parameters.</param>
  ''' <remarks>This method allows you to build an array with ONLY the filters you want.
  ''' For String Data Types, USE "%" for wildcards, e.g. to find all names like "L":
  ''' <code>cCustomer.GetDataSetLike(New SqlParameter("@Surname", "L%")) 'or
  ''' cCustomer.GetDataSetLike(New SqlParameter("@Surname", "%L%"))
  ''' </code></remarks>
  Friend Shared Function GetDataSetLike( _
      ByVal scConnection As SqlConnection, _
      ByVal stTransaction As SqlTransaction, _
      ByVal ParamArray aspParams() As SqlParameter _
  ) As DataSet

    ' LIKE filters in a DataSet, inside stTransaction.
    Try

      Dim strSQL As String
      Dim lsParams As New List(Of String)

      strSQL = "SELECT [MobileAuditID], [MobileAuditAssetNo], [MobileAuditTypeID], [MobileAuditSiteCode], [MobileAuditLocationCode], [MobileAuditQty] FROM [eaMobileAudit]"

      For Each sqParam As SqlParameter In aspParams
        If Not sqParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sqParam.ParameterName)
        End If
        If TypeOf sqParam.Value Is String Then
          lsParams.Add("[" & sqParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & sqParam.ParameterName)
        Else
          lsParams.Add("[" & sqParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & sqParam.ParameterName)
        End If
      Next

      If lsParams.Count > 0 Then
        strSQL &= " WHERE " & Join(lsParams.ToArray(), " AND ")
      End If

      ' Create the COMMAND and DATA ADAPTER objects.

      Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

        scCommand.Parameters.AddRange(aspParams)

        Using daAdapter As New SqlDataAdapter(scCommand)

          GetDataSetLike = New DataSet

          daAdapter.Fill(GetDataSetLike, "eaMobileAudit")

        End Using ' DataAdapter

      End Using ' Command

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.GetDataSet: Error retrieving data from table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Returns a sorted DataSet for a filtered clseaMobileAudit record WHERE string columns are "LIKE'ed".
  ''' </summary>
  ''' <param name="strOrderBy">ORDER By clause.</param>
  ''' <param name="scConnection">SqlConnection object, pre-configured.</param>
  ''' <param name="stTransaction">SqlTransaction object, currently-pending.</param>
  ''' <param name="aspParams">Array of parameters.</param>
  ''' <remarks>This method allows you to build an array with ONLY the filters you want.
  ''' For String Data Types, USE "%" for wildcards, e.g. to find all names like "L":
  ''' <code>cCustomer.GetDataSetLike(New SqlParameter("@Surname", "L%")) 'or
  ''' cCustomer.GetDataSetLike(New SqlParameter("@Surname", "%L%"))
  ''' </code></remarks>
  Friend Shared Function GetDataSetLikeSort( _
      ByVal strOrderBy As String, _
      ByVal scConnection As SqlConnection, _
      ByVal stTransaction As SqlTransaction, _
      ByVal ParamArray aspParams() As SqlParameter _
  ) As DataSet

    ' LIKE filters plus a verbatim sort list in a DataSet, inside stTransaction.
    Try

      Dim strSQL As String
      Dim lsParams As New List(Of String)

      strSQL = "SELECT [MobileAuditID], [MobileAuditAssetNo], [MobileAuditTypeID], [MobileAuditSiteCode], [MobileAuditLocationCode], [MobileAuditQty] FROM [eaMobileAudit]"

      For Each sqParam As SqlParameter In aspParams
        If Not sqParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sqParam.ParameterName)
        End If
        If TypeOf sqParam.Value Is String Then
          lsParams.Add("[" & sqParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & sqParam.ParameterName)
        Else
          lsParams.Add("[" & sqParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & sqParam.ParameterName)
        End If
      Next

      If lsParams.Count > 0 Then
        strSQL &= " WHERE " & Join(lsParams.ToArray(), " AND ")
      End If

      If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy

      ' Create the COMMAND and DATA ADAPTER objects.

      Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

        scCommand.Parameters.AddRange(aspParams)

        Using daAdapter As New SqlDataAdapter(scCommand)

          GetDataSetLikeSort = New DataSet

          daAdapter.Fill(GetDataSetLikeSort, "eaMobileAudit")

        End Using ' DataAdapter

      End Using ' Command

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.GetDataSet: Error retrieving data from table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Returns a DataSet for a given clseaMobileAudit record.
  ''' </summary>
  ''' <param name="scConnection">SqlConnection object, pre-configured.</param>
  ''' <param name="stTransaction">SqlTransaction object, currently-pending.</param>
  ''' <param name="lngMobileAuditID">Mandatory. </param>
  ''' <remarks>
  ''' </remarks>
  Friend Shared Function GetDataSet( _
      ByVal scConnection As SqlConnection, _
      ByVal stTransaction As SqlTransaction, _
      ByVal lngMobileAuditID As Long _
  ) As DataSet

    ' ID read into a DataSet inside stTransaction.
    Try

      Const cSQL As String = "SELECT [MobileAuditID], [MobileAuditAssetNo], [MobileAuditTypeID], [MobileAuditSiteCode], [MobileAuditLocationCode], [MobileAuditQty] FROM [eaMobileAudit] WHERE [MobileAuditID] = @MobileAuditID"

      ' Create the COMMAND and DATA ADAPTER objects.

      Using scCommand As New SqlCommand(cSQL, scConnection, stTransaction)

        scCommand.Parameters.AddWithValue("@MobileAuditID", lngMobileAuditID)

        Using daAdapter As New SqlDataAdapter(scCommand)

          GetDataSet = New DataSet

          daAdapter.Fill(GetDataSet, "eaMobileAudit")

        End Using ' DataAdapter

      End Using ' Command

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.GetDataSet: Error retrieving data from table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Returns a DataSet for a given clseaMobileAudit record.
  ''' </summary>
  ''' <param name="scConnection">SqlConnection object, pre-configured.</param>
  ''' <param name="stTransaction">SqlTransaction object, currently-pending.</param>
  ''' <param name="lngMobileAuditID">Mandatory.</param>
  ''' <remarks>
  ''' </remarks>
  Friend Shared Function GetRecord( _
      ByVal scConnection As SqlConnection, _
      ByVal stTransaction As SqlTransaction, _
      ByVal lngMobileAuditID As Long _
  ) As DataSet

    ' Same result as GetDataSet with a connection, a transaction and an ID.
    Try

      Const cSQL As String = "SELECT [MobileAuditID], [MobileAuditAssetNo], [MobileAuditTypeID], [MobileAuditSiteCode], [MobileAuditLocationCode], [MobileAuditQty] FROM [eaMobileAudit] WHERE [MobileAuditID] = @MobileAuditID"

      ' Create the COMMAND and DATA ADAPTER objects.

      Using scCommand As New SqlCommand(cSQL, scConnection, stTransaction)

        scCommand.Parameters.AddWithValue("@MobileAuditID", lngMobileAuditID)

        Using daAdapter As New SqlDataAdapter(scCommand)

          GetRecord = New DataSet

          daAdapter.Fill(GetRecord, "eaMobileAudit")

        End Using ' DataAdapter

      End Using ' Command

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.GetRecord: Error retrieving data from table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Returns a DataSet for a filtered clseaMobileAudit record.
  ''' </summary>
  ''' <param name="scConnection">SqlConnection object, pre-configured.</param>
  ''' <param name="stTransaction">SqlTransaction object, currently-pending.</param>
  ''' <param name="aspParams">Array of parameters.</param>
  ''' <remarks>This method allows you to build an array with ONLY the filters you want.</remarks>
  Friend Shared Function GetRecord( _
      ByVal scConnection As SqlConnection, _
      ByVal stTransaction As SqlTransaction, _
      ByVal ParamArray aspParams() As SqlParameter _
  ) As DataSet

    ' Same result as the filtered GetDataSet inside stTransaction.
    Try

      Dim strSQL As String
      Dim lsParams As New List(Of String)

      strSQL = "SELECT [MobileAuditID], [MobileAuditAssetNo], [MobileAuditTypeID], [MobileAuditSiteCode], [MobileAuditLocationCode], [MobileAuditQty] FROM [eaMobileAudit]"

      For Each sqParam As SqlParameter In aspParams
        If Not sqParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sqParam.ParameterName)
        End If
        lsParams.Add("[" & sqParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & sqParam.ParameterName)
      Next

      If lsParams.Count > 0 Then
        strSQL &= " WHERE " & Join(lsParams.ToArray(), " AND ")
      End If

      ' Create the COMMAND and DATA ADAPTER objects.

      Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

        scCommand.Parameters.AddRange(aspParams)

        Using daAdapter As New SqlDataAdapter(scCommand)

          GetRecord = New DataSet

          daAdapter.Fill(GetRecord, "eaMobileAudit")

        End Using ' DataAdapter

      End Using ' Command

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.GetRecord: Error retrieving data from table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Returns a DataSet for a filtered clseaMobileAudit record WHERE string columns are "LIKE'ed".
  ''' </summary>
  ''' <param name="scConnection">SqlConnection object, pre-configured.</param>
  ''' <param name="stTransaction">SqlTransaction object, currently-pending.</param>
  ''' <param name="aspParams">Array of parameters.</param>
  ''' <remarks>This method allows you to build an array with ONLY the filters you want.
  ''' For String Data Types, USE "%" for wildcards, e.g. to find all names like "L":
  ''' <code>cCustomer.GetRecordLike(New SqlParameter("@Surname", "L%")) 'or
  ''' cCustomer.GetRecordLike(New SqlParameter("@Surname", "%L%"))
  ''' </code></remarks>
  Friend Shared Function GetRecordLike( _
      ByVal scConnection As SqlConnection, _
      ByVal stTransaction As SqlTransaction, _
      ByVal ParamArray aspParams() As SqlParameter _
  ) As DataSet

    ' Same result as GetDataSetLike inside stTransaction.
    Try

      Dim strSQL As String
      Dim lsParams As New List(Of String)

      strSQL = "SELECT [MobileAuditID], [MobileAuditAssetNo], [MobileAuditTypeID], [MobileAuditSiteCode], [MobileAuditLocationCode], [MobileAuditQty] FROM [eaMobileAudit]"

      For Each sqParam As SqlParameter In aspParams
        If Not sqParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sqParam.ParameterName)
        End If
        If TypeOf sqParam.Value Is String Then
          lsParams.Add("[" & sqParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & sqParam.ParameterName)
        Else
          lsParams.Add("[" & sqParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & sqParam.ParameterName)
        End If
      Next

      If lsParams.Count > 0 Then
        strSQL &= " WHERE " & Join(lsParams.ToArray(), " AND ")
      End If

      ' Create the COMMAND and DATA ADAPTER objects.

      Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

        scCommand.Parameters.AddRange(aspParams)

        Using daAdapter As New SqlDataAdapter(scCommand)

          GetRecordLike = New DataSet

          daAdapter.Fill(GetRecordLike, "eaMobileAudit")

        End Using ' DataAdapter

      End Using ' Command

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.GetRecord: Error retrieving data from table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Deletes a <b>clseaMobileAudit</b> record.
  ''' </summary>
  Friend Shared Sub Delete( _
      ByVal lngMobileAuditID As Long _
  )

    ' Removes the row with this key on its own connection. A missing ID is not an error, since the
    ' affected-row count is ignored.
    Try

      Const cSQL As String = "DELETE FROM [eaMobileAudit] WHERE [MobileAuditID] = @MobileAuditID"

      Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)

        scConnection.Open()

        ' Create the COMMAND object, and add the parameter.

        Using scCommand As New SqlCommand(cSQL, scConnection)

          scCommand.Parameters.AddWithValue("@MobileAuditID", lngMobileAuditID)

          ' Go delete the record!

          scCommand.ExecuteNonQuery()

        End Using

        scConnection.Close()

      End Using

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.Delete: Error deleting data from table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Sub

  ''' <summary>
  ''' Deletes a <b>clseaMobileAudit</b> record, given an open connection.
  ''' </summary>
  ''' <param name="scConnection">SqlConnection object, pre-configured.</param>
  Friend Shared Sub Delete( _
      ByVal scConnection As SqlConnection, _
      ByVal lngMobileAuditID As Long _
  )

    ' The connection must be open and must have no pending transaction. A missing ID deletes
    ' nothing without error.
    Try

      Const cSQL As String = "DELETE FROM [eaMobileAudit] WHERE [MobileAuditID] = @MobileAuditID"

      ' Create the COMMAND object, and add the parameter.

      Using scCommand As New SqlCommand(cSQL, scConnection)

        scCommand.Parameters.AddWithValue("@MobileAuditID", lngMobileAuditID)

        ' Go delete the record!

        scCommand.ExecuteNonQuery()

      End Using

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.Delete: Error deleting data from table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Sub

  ''' <summary>
  ''' Deletes a <b>clseaMobileAudit</b> record, given an open connection AND pending transaction.
  ''' </summary>
  ''' <param name="scConnection">SqlConnection object, pre-configured.</param>
  ''' <param name="stTransaction">SqlTransaction object, currently pending.</param>
  Friend Shared Sub Delete( _
      ByVal scConnection As SqlConnection, _
      ByVal stTransaction As SqlTransaction, _
      ByVal lngMobileAuditID As Long _
  )

    ' Runs inside stTransaction, which must belong to scConnection. A rollback by the caller
    ' restores the row.
    Try

      Const cSQL As String = "DELETE FROM [eaMobileAudit] WHERE [MobileAuditID] = @MobileAuditID"

      ' Create the COMMAND object, and add the parameter.

      Using scCommand As New SqlCommand(cSQL, scConnection, stTransaction)

        scCommand.Parameters.AddWithValue("@MobileAuditID", lngMobileAuditID)

        ' Go delete the record!

        scCommand.ExecuteNonQuery()

      End Using

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.Delete: Error deleting data from table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Sub

#End Region ' Automatically generated code from Class Builder

#Region "Lookup Routines"

  ''' <summary>
  ''' Returns the first DataRow from an existing DataTable that matches the parameters.
  ''' </summary>
  ''' <param name="dtTable">DataTable object</param>
  ''' <param name="aspParams">One or more parameters</param>
  ''' <returns>DataRow or (Nothing) if not found</returns>
  ''' <remarks>
  ''' PARAMETER: Use the @PARAMETERNAME convention to specify parameters; the leading "@" is REQUIRED.
  ''' <para><code>
  ''' clseaMobileAudit.LookupDataRowFromTable(clseaMobileAudit.GetDataTable(), New SqlParameter("@SomeColumn", "SomeValue"), New SqlParameter("@AnotherColumn", True))
  ''' </code></para>
  ''' </remarks>
  Friend Shared Function LookupDataRowFromTable(ByVal dtTable As DataTable, ByVal ParamArray aspParams() As SqlParameter) As DataRow

    ' --
    ' -- Initialise variables.
    ' --
    Dim lstrSQL As New List(Of String)

    ' Filters an in-memory DataTable with a DataTable.Select expression and makes no database
    ' call. With no parameters the expression is empty, Select returns every row, and the table's
    ' first row comes back.
    Try

      ' --
      ' -- Process each SQL parameter.  Convert to valid SELECT syntax.
      ' --
      For Each sqlparamParam As SqlParameter In aspParams
        ' The name minus its first character must match a DataColumn name. Names go into the
        ' expression unbracketed, so they must be plain identifiers.
        If Not sqlparamParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sqlparamParam.ParameterName)
        If TypeOf sqlparamParam.Value Is String Then
          ' Single quotes are doubled, so a value of AB'1 becomes 'AB''1' inside the expression.
          lstrSQL.Add(sqlparamParam.ParameterName.Substring(1) & " = '" & CStr(sqlparamParam.Value).Replace("'", "''") & "'")
        ElseIf TypeOf sqlparamParam.Value Is Boolean Then
          ' CStr(True) gives "True", written as 'True', which the expression engine converts for a
          ' Boolean column.
          lstrSQL.Add(sqlparamParam.ParameterName.Substring(1) & " = '" & CStr(CBool(sqlparamParam.Value)) & "'")
        ElseIf TypeOf sqlparamParam.Value Is Date Then
          lstrSQL.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat, sqlparamParam.ParameterName.Substring(1) & " = #{0}#", sqlparamParam.Value))
        ElseIf IsNumeric(sqlparamParam.Value) Then
          ' The invariant number format keeps '.' as the decimal separator, so 2.5 is written
          ' "2.5" whatever the current culture. Strings never reach this branch.
          lstrSQL.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.NumberFormat, sqlparamParam.ParameterName.Substring(1) & " = {0}", sqlparamParam.Value))
        Else
          ' A DBNull value ends up here with this message. A Nothing value fails on GetType
          ' instead. The catch below wraps both.
          Throw New ApplicationException("Cannot select by data type '" & sqlparamParam.Value.GetType.ToString & "' on field [" & sqlparamParam.ParameterName.Substring(1) & "]")
        End If
      Next

      ' --
      ' -- Query the table and return the first entry.
      ' --
      Dim rowData As DataRow() = dtTable.Select(String.Join(" AND ", lstrSQL.ToArray()))
      ' No match returns Nothing rather than throwing.
      If rowData Is Nothing OrElse rowData.Length = 0 Then
        Return Nothing
      Else
        Return rowData(0)
      End If

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.LookupDataRowFromTable: Error filtering data in table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Returns a DataTable containing matching rows from an existing DataTable.
  ''' </summary>
  ''' <param name="dtTable">DataTable object</param>
  ''' <param name="aspParams">One or more parameters</param>
  ''' <returns>DataTable with the matching rows (empty if none found)</returns>
  ''' <remarks>
  ''' PARAMETER: Use the @PARAMETERNAME convention to specify parameters; the leading "@" is REQUIRED.
  ''' <para><code>
  ''' clseaMobileAudit.LookupDataTableFromTable(clseaMobileAudit.GetDataTable(), New SqlParameter("@SomeColumn", "SomeValue"), New SqlParameter("@AnotherColumn", True))
  ''' </code></para>
  ''' </remarks>
  Friend Shared Function LookupDataTableFromTable(ByVal dtTable As DataTable, ByVal ParamArray aspParams() As SqlParameter) As DataTable

    ' --
    ' -- Initialise variables.
    ' --
    Dim lstrSQL As New List(Of String)

    Try

      ' --
      ' -- Process each SQL parameter.  Convert to valid SELECT syntax.
      ' --
      For Each sqlparamParam As SqlParameter In aspParams
        ' Same naming rule as the single-row lookup: "@" plus an unbracketed DataColumn name.
        If Not sqlparamParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sqlparamParam.ParameterName)
        If TypeOf sqlparamParam.Value Is String Then
          ' Single quotes are doubled so the value stays one string literal in the expression.
          lstrSQL.Add(sqlparamParam.ParameterName.Substring(1) & " = '" & CStr(sqlparamParam.Value).Replace("'", "''") & "'")
        ElseIf TypeOf sqlparamParam.Value Is Boolean Then
          lstrSQL.Add(sqlparamParam.ParameterName.Substring(1) & " = '" & CStr(CBool(sqlparamParam.Value)) & "'")
        ElseIf TypeOf sqlparamParam.Value Is Date Then
          lstrSQL.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat, sqlparamParam.ParameterName.Substring(1) & " = #{0}#", sqlparamParam.Value))
        ElseIf IsNumeric(sqlparamParam.Value) Then
          ' Invariant formatting keeps '.' as the decimal separator regardless of culture.
          lstrSQL.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.NumberFormat, sqlparamParam.ParameterName.Substring(1) & " = {0}", sqlparamParam.Value))
        Else
          ' DBNull reaches this message. A Nothing value fails on GetType. Both are wrapped by the
          ' catch below.
          Throw New ApplicationException("Cannot select by data type '" & sqlparamParam.Value.GetType.ToString & "' on field [" & sqlparamParam.ParameterName.Substring(1) & "]")
        End If
      Next

      ' --
      ' -- Query the table.
      ' --
      Dim rowData As DataRow() = dtTable.Select(String.Join(" AND ", lstrSQL.ToArray()))

      ' --
      ' -- Clone the original table and add new data.
      ' --
      Dim adtAdapter As DataTable = dtTable.Clone()
      ' Clone copied columns and constraints but no rows, so no match returns an empty table with
      ' the full schema.
      If rowData IsNot Nothing Then
        For Each rowEntry As DataRow In rowData
          ' ImportRow copies values and RowState. Edits to the returned rows do not touch dtTable.
          adtAdapter.ImportRow(rowEntry)
        Next
      End If

      ' --
      ' -- Return the results as a new DataTable.
      ' --
      Return adtAdapter

    Catch exThreadAbort As Threading.ThreadAbortException

      Throw

    Catch ex As Exception

      Throw New ApplicationException("clseaMobileAudit.LookupDataTableFromTable: Error filtering data in table ""eaMobileAudit"": " & ex.Message, ex)

    End Try

  End Function

#End Region ' Lookup Routines

End Class

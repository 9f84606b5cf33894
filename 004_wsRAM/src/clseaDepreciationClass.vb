Option Explicit On

Imports System.Data.SqlClient

''' <summary>
''' Data access for table eaDepreciationClass, made only of Shared members, in three families:
''' overloads that open their own connection from gConnectionString, overloads on a caller's
''' connection, and overloads inside a caller's SqlTransaction. Every failure comes back as
''' ApplicationException with the original error as InnerException. A ThreadAbortException passes
''' through unchanged.
''' </summary>
Friend NotInheritable Class clseaDepreciationClass
	
	' ***********************************************************************************************
	' Class:           clseaDepreciationClass
	' Generated:       06/09/2025
	' 
	' Table:           eaDepreciationClass
	'
	' Primary Key(s):  DepreciationClassID
	' Unique Key(s):   DepreciationClassID
	' ***********************************************************************************************
	
#Region " Insert Methods "
	
    ''' <summary>
    ''' Insert a record into table "eaDepreciationClass".
    ''' </summary>
	Friend Shared Function Insert( _
			ByVal strDepreciationClassName As String, _
			ByVal lngDepreciationClassMethodID As Long, _
			ByVal intDepreciationClassPercentage As Integer, _
			ByVal intDepreciationClassYears As Integer, _
			ByVal intDepreciationClassMonths As Integer) As Long
		
		' Opens and closes its own connection, so it cannot take part in a caller's transaction.
		' Returns the DepreciationClassID that the server assigned. Any failure comes back as
		' ApplicationException, including a bad gConnectionString.
		Try
			' DepreciationClassID is left out of the column list, so the server supplies it and
			' the step below reads it back.
			Dim sSQL As String = "INSERT INTO [eaDepreciationClass] ([DepreciationClassName], [DepreciationClassMethodID], [DepreciationClassPercentage], [DepreciationClassYears], [DepreciationClassMonths]) VALUES (@DepreciationClassName, @DepreciationClassMethodID, @DepreciationClassPercentage, @DepreciationClassYears, @DepreciationClassMonths)"
			
			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()
				
				' Insert DepreciationClass.
				Using scCommand As New SqlCommand(sSQL, scConnection)
					' A Nothing name is sent as a parameter with no value, which SqlClient treats
					' as not supplied, so the insert fails. The NVarChar size is taken from the
					' length of the value.
					scCommand.Parameters.Add("@DepreciationClassName", SqlDbType.NVarChar).Value = strDepreciationClassName
					scCommand.Parameters.Add("@DepreciationClassMethodID", SqlDbType.BigInt).Value = lngDepreciationClassMethodID
					scCommand.Parameters.Add("@DepreciationClassPercentage", SqlDbType.Int).Value = intDepreciationClassPercentage
					scCommand.Parameters.Add("@DepreciationClassYears", SqlDbType.Int).Value = intDepreciationClassYears
					scCommand.Parameters.Add("@DepreciationClassMonths", SqlDbType.Int).Value = intDepreciationClassMonths
					scCommand.ExecuteNonQuery()
				End Using
				
				' Get newly created DepreciationClassID.
				Using scCommand As New SqlCommand("SELECT @@Identity", scConnection)
					' @@Identity is read per session, so this must run on the same open connection
					' right after the insert. A fresh connection would not see this insert's key.
					' The value arrives as a decimal, and CType narrows it to Long.
					Insert = CType(scCommand.ExecuteScalar, Long)
				End Using
				
				scConnection.Close()
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			' The abort is rethrown untouched, so it keeps its own type instead of being wrapped
			' as ApplicationException below.
			Throw
		Catch ex As System.Exception
			' The wrapper message starts with the class and method name, and ex stays as
			' InnerException, so the SQL Server error details remain available to the caller.
			Throw New System.ApplicationException("clseaDepreciationClass.Insert: Error inserting record to table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Function
	
    ''' <summary>
    ''' Insert a record into ''eaDepreciationClass" using a manually-assigned primary key.
    ''' </summary>
	Friend Shared Sub Insert( _
			ByVal lngDepreciationClassID As Long, _
			ByVal strDepreciationClassName As String, _
			ByVal lngDepreciationClassMethodID As Long, _
			ByVal intDepreciationClassPercentage As Integer, _
			ByVal intDepreciationClassYears As Integer, _
			ByVal intDepreciationClassMonths As Integer)
		
		' The caller supplies DepreciationClassID and so already knows it. Unlike the overload
		' above, nothing is read back.
		Try
			Dim sSQL As String = "SET IDENTITY_INSERT [eaDepreciationClass] ON; INSERT INTO [eaDepreciationClass] ([DepreciationClassID], [DepreciationClassName], [DepreciationClassMethodID], [DepreciationClassPercentage], [DepreciationClassYears], [DepreciationClassMonths]) VALUES (@DepreciationClassID, @DepreciationClassName, @DepreciationClassMethodID, @DepreciationClassPercentage, @DepreciationClassYears, @DepreciationClassMonths); SET IDENTITY_INSERT [eaDepreciationClass] OFF"
			
			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()
				
				' Insert DepreciationClass.
				Using scCommand As New SqlCommand(sSQL, scConnection)
					' SqlClient binds parameters by name, so the order of these Add calls need not
					' follow the column list.
					scCommand.Parameters.Add("@DepreciationClassID", SqlDbType.BigInt).Value = lngDepreciationClassID
					scCommand.Parameters.Add("@DepreciationClassName", SqlDbType.NVarChar).Value = strDepreciationClassName
					scCommand.Parameters.Add("@DepreciationClassMethodID", SqlDbType.BigInt).Value = lngDepreciationClassMethodID
					scCommand.Parameters.Add("@DepreciationClassPercentage", SqlDbType.Int).Value = intDepreciationClassPercentage
					scCommand.Parameters.Add("@DepreciationClassYears", SqlDbType.Int).Value = intDepreciationClassYears
					scCommand.Parameters.Add("@DepreciationClassMonths", SqlDbType.Int).Value = intDepreciationClassMonths
					scCommand.ExecuteNonQuery()
				End Using

				scConnection.Close()
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.Insert: Error inserting record to table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Sub
	
    ''' <summary>
    ''' Insert a record into table "eaDepreciationClass".
    ''' </summary>
	Friend Shared Function Insert( _
			ByVal scConnection As SqlConnection, _
			ByVal strDepreciationClassName As String, _
			ByVal lngDepreciationClassMethodID As Long, _
			ByVal intDepreciationClassPercentage As Integer, _
			ByVal intDepreciationClassYears As Integer, _
			ByVal intDepreciationClassMonths As Integer) As Long
		
		' Uses the caller's connection, which must already be open; this method neither opens nor
		' closes it. If a transaction is open on that connection, use the transaction overload,
		' because a command without it is refused.
		Try
			Dim sSQL As String = "INSERT INTO [eaDepreciationClass] ([DepreciationClassName], [DepreciationClassMethodID], [DepreciationClassPercentage], [DepreciationClassYears], [DepreciationClassMonths]) VALUES (@DepreciationClassName, @DepreciationClassMethodID, @DepreciationClassPercentage, @DepreciationClassYears, @DepreciationClassMonths)"
			
			' Insert DepreciationClass.
			Using scCommand As New SqlCommand(sSQL, scConnection)
				scCommand.Parameters.Add("@DepreciationClassName", SqlDbType.NVarChar).Value = strDepreciationClassName
				scCommand.Parameters.Add("@DepreciationClassMethodID", SqlDbType.BigInt).Value = lngDepreciationClassMethodID
				scCommand.Parameters.Add("@DepreciationClassPercentage", SqlDbType.Int).Value = intDepreciationClassPercentage
				scCommand.Parameters.Add("@DepreciationClassYears", SqlDbType.Int).Value = intDepreciationClassYears
				scCommand.Parameters.Add("@DepreciationClassMonths", SqlDbType.Int).Value = intDepreciationClassMonths
				scCommand.ExecuteNonQuery()
			End Using

			' Get newly created DepreciationClassID.
			Using cmdGetIdentity As New SqlCommand("SELECT @@Identity", scConnection)
				' This runs on the caller's connection straight after the insert. Nothing else may
				' run on that connection between the two commands, or @@Identity may report a
				' different row's key.
				Return CType(cmdGetIdentity.ExecuteScalar, Long)
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.Insert: Error inserting record to table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Function
	
    ''' <summary>
    ''' Insert a record into ''eaDepreciationClass" using a manually-assigned primary key.
    ''' </summary>
	Friend Shared Sub Insert( _
			ByVal scConnection As SqlConnection, _
			ByVal lngDepreciationClassID As Long, _
			ByVal strDepreciationClassName As String, _
			ByVal lngDepreciationClassMethodID As Long, _
			ByVal intDepreciationClassPercentage As Integer, _
			ByVal intDepreciationClassYears As Integer, _
			ByVal intDepreciationClassMonths As Integer)
		
		' Same connection rules as the overload above, with the caller supplying the key. Nothing
		' is returned.
		Try
			Dim sSQL As String = "INSERT INTO [eaDepreciationClass] ([DepreciationClassID], [DepreciationClassName], [DepreciationClassMethodID], [DepreciationClassPercentage], [DepreciationClassYears], [DepreciationClassMonths]) VALUES (@DepreciationClassID, @DepreciationClassName, @DepreciationClassMethodID, @DepreciationClassPercentage, @DepreciationClassYears, @DepreciationClassMonths)"
			
			' Insert DepreciationClass.
			Using scCommand As New SqlCommand(sSQL, scConnection)
				scCommand.Parameters.Add("@DepreciationClassID", SqlDbType.BigInt).Value = lngDepreciationClassID
				scCommand.Parameters.Add("@DepreciationClassName", SqlDbType.NVarChar).Value = strDepreciationClassName
				scCommand.Parameters.Add("@DepreciationClassMethodID", SqlDbType.BigInt).Value = lngDepreciationClassMethodID
				scCommand.Parameters.Add("@DepreciationClassPercentage", SqlDbType.Int).Value = intDepreciationClassPercentage
				scCommand.Parameters.Add("@DepreciationClassYears", SqlDbType.Int).Value = intDepreciationClassYears
				scCommand.Parameters.Add("@DepreciationClassMonths", SqlDbType.Int).Value = intDepreciationClassMonths
				scCommand.ExecuteNonQuery()
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.Insert: Error inserting record to table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Sub
	
    ''' <summary>
    ''' Insert a record into table "eaDepreciationClass".
    ''' </summary>
	Friend Shared Function Insert( _
			ByVal scConnection As SqlConnection, _
			ByVal stTransaction As SqlTransaction, _
			ByVal strDepreciationClassName As String, _
			ByVal lngDepreciationClassMethodID As Long, _
			ByVal intDepreciationClassPercentage As Integer, _
			ByVal intDepreciationClassYears As Integer, _
			ByVal intDepreciationClassMonths As Integer) As Long
		
		' The insert joins the caller's transaction, so it becomes permanent only when the caller
		' commits. Committing or rolling back is left to the caller.
		Try
			' Both commands below carry stTransaction. While a local transaction is open on a
			' connection, ADO.NET refuses any command on it that does not name that transaction,
			' and that includes the SELECT @@Identity.
			Dim sSQL As String = "INSERT INTO [eaDepreciationClass] ([DepreciationClassName], [DepreciationClassMethodID], [DepreciationClassPercentage], [DepreciationClassYears], [DepreciationClassMonths]) VALUES (@DepreciationClassName, @DepreciationClassMethodID, @DepreciationClassPercentage, @DepreciationClassYears, @DepreciationClassMonths)"
			
			' Insert DepreciationClass.
			Using scCommand As New SqlCommand(sSQL, scConnection, stTransaction)
				scCommand.Parameters.Add("@DepreciationClassName", SqlDbType.NVarChar).Value = strDepreciationClassName
				scCommand.Parameters.Add("@DepreciationClassMethodID", SqlDbType.BigInt).Value = lngDepreciationClassMethodID
				scCommand.Parameters.Add("@DepreciationClassPercentage", SqlDbType.Int).Value = intDepreciationClassPercentage
				scCommand.Parameters.Add("@DepreciationClassYears", SqlDbType.Int).Value = intDepreciationClassYears
				scCommand.Parameters.Add("@DepreciationClassMonths", SqlDbType.Int).Value = intDepreciationClassMonths
				scCommand.ExecuteNonQuery()
			End Using
			
			' Get newly created DepreciationClassID.
			Using cmdGetIdentity As New SqlCommand("SELECT @@Identity", scConnection, stTransaction)
				' The identity is read inside the same transaction. If the caller later rolls
				' back, the row is gone and the returned ID names nothing.
				Return CType(cmdGetIdentity.ExecuteScalar, Long)
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.Insert: Error inserting record to table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Function
	
    ''' <summary>
    ''' Insert a record into ''eaDepreciationClass" using a manually-assigned primary key.
    ''' </summary>
	Friend Shared Sub Insert( _
			ByVal scConnection As SqlConnection, _
			ByVal stTransaction As SqlTransaction, _
			ByVal lngDepreciationClassID As Long, _
			ByVal strDepreciationClassName As String, _
			ByVal lngDepreciationClassMethodID As Long, _
			ByVal intDepreciationClassPercentage As Integer, _
			ByVal intDepreciationClassYears As Integer, _
			ByVal intDepreciationClassMonths As Integer)
		
		' Inserts with a caller-chosen key inside the caller's transaction. The row becomes
		' permanent only when the caller commits.
		Try
			Dim sSQL As String = "INSERT INTO [eaDepreciationClass] ([DepreciationClassID], [DepreciationClassName], [DepreciationClassMethodID], [DepreciationClassPercentage], [DepreciationClassYears], [DepreciationClassMonths]) VALUES (@DepreciationClassID, @DepreciationClassName, @DepreciationClassMethodID, @DepreciationClassPercentage, @DepreciationClassYears, @DepreciationClassMonths)"
			
			' Insert DepreciationClass.
			Using scCommand As New SqlCommand(sSQL, scConnection, stTransaction)
				scCommand.Parameters.Add("@DepreciationClassID", SqlDbType.BigInt).Value = lngDepreciationClassID
				scCommand.Parameters.Add("@DepreciationClassName", SqlDbType.NVarChar).Value = strDepreciationClassName
				scCommand.Parameters.Add("@DepreciationClassMethodID", SqlDbType.BigInt).Value = lngDepreciationClassMethodID
				scCommand.Parameters.Add("@DepreciationClassPercentage", SqlDbType.Int).Value = intDepreciationClassPercentage
				scCommand.Parameters.Add("@DepreciationClassYears", SqlDbType.Int).Value = intDepreciationClassYears
				scCommand.Parameters.Add("@DepreciationClassMonths", SqlDbType.Int).Value = intDepreciationClassMonths
				scCommand.ExecuteNonQuery()
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.Insert: Error inserting record to table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Sub
	
#End Region

#Region " Update Methods "
	
    ''' <summary>
    ''' Save a record to table "eaDepreciationClass".
    ''' </summary>
	Friend Shared Sub Update( _
			ByVal lngDepreciationClassID As Long, _
			ByVal strDepreciationClassName As String, _
			ByVal lngDepreciationClassMethodID As Long, _
			ByVal intDepreciationClassPercentage As Integer, _
			ByVal intDepreciationClassYears As Integer, _
			ByVal intDepreciationClassMonths As Integer)
		
		' Overwrites all five data columns of the row with this ID. An ID with no row is not an
		' error: zero rows change, the affected count is discarded, and the call returns normally.
		Try
			Dim sSQL As String = "UPDATE [eaDepreciationClass] SET [DepreciationClassName] = @DepreciationClassName, [DepreciationClassMethodID] = @DepreciationClassMethodID, [DepreciationClassPercentage] = @DepreciationClassPercentage, [DepreciationClassYears] = @DepreciationClassYears, [DepreciationClassMonths] = @DepreciationClassMonths WHERE [DepreciationClassID] = @DepreciationClassID"
			
			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()
				
				' Update DepreciationClass.
				Using scCommand As New SqlCommand(sSQL, scConnection)
					scCommand.Parameters.Add("@DepreciationClassID", SqlDbType.BigInt).Value = lngDepreciationClassID
					scCommand.Parameters.Add("@DepreciationClassName", SqlDbType.NVarChar).Value = strDepreciationClassName
					scCommand.Parameters.Add("@DepreciationClassMethodID", SqlDbType.BigInt).Value = lngDepreciationClassMethodID
					scCommand.Parameters.Add("@DepreciationClassPercentage", SqlDbType.Int).Value = intDepreciationClassPercentage
					scCommand.Parameters.Add("@DepreciationClassYears", SqlDbType.Int).Value = intDepreciationClassYears
					scCommand.Parameters.Add("@DepreciationClassMonths", SqlDbType.Int).Value = intDepreciationClassMonths
					scCommand.ExecuteNonQuery()
				End Using

				scConnection.Close()
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.Update: Error updating record in table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Sub
	
    ''' <summary>
    ''' Save a record to table "eaDepreciationClass".
    ''' </summary>
	Friend Shared Sub Update( _
			ByVal lngDepreciationClassID As Long, _
			ByVal ParamArray aspParams As SqlParameter())
		
		' Writes only the columns named in aspParams. Each parameter name minus '@' must equal a
		' column name. For example, @DepreciationClassYears with value 5 gives
		' "[DepreciationClassYears] = @DepreciationClassYears". At least one parameter is needed:
		' with none, the SET list is empty and the statement fails at the server.
		Dim sSQL As String
		Dim alParams As New List(Of String)
		Try
			' Build a list of field updates.
			For Each param As SqlParameter In aspParams
				' A name without '@' would put a column in the SET list with no matching
				' placeholder. It is refused here, before any connection opens.
				If Not param.ParameterName.StartsWith("@") Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				End If
				alParams.Add("[" & param.ParameterName.TrimStart("@"c) & "] = " & param.ParameterName)
			Next
			' For example, passing @DepreciationClassName and @DepreciationClassMonths gives
			' "UPDATE [eaDepreciationClass] SET [DepreciationClassName] = @DepreciationClassName,
			' [DepreciationClassMonths] = @DepreciationClassMonths WHERE [DepreciationClassID] =
			' @DepreciationClassID".
			sSQL = "UPDATE [eaDepreciationClass] SET " & String.Join(", ", alParams.ToArray()) & " WHERE [DepreciationClassID] = @DepreciationClassID"
			
			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()
				
				' Update DepreciationClass.
				Using scCommand As New SqlCommand(sSQL, scConnection)
					' The key parameter is added first, and AddRange then adds the caller's. If
					' aspParams also holds @DepreciationClassID, that name is declared twice and
					' the update fails, so the key cannot be changed through this overload.
					scCommand.Parameters.Add("@DepreciationClassID", SqlDbType.BigInt).Value = lngDepreciationClassID
					' The caller's SqlParameter objects now belong to this command's collection.
					' ADO.NET refuses a parameter that already belongs to another collection, so
					' each call needs newly built parameters.
					scCommand.Parameters.AddRange(aspParams)
					scCommand.ExecuteNonQuery()
				End Using

				scConnection.Close()
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.Update: Error updating record in table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Sub
	
    ''' <summary>
    ''' Save a record to table "eaDepreciationClass".
    ''' </summary>
	Friend Shared Sub Update( _
			ByVal scConnection As SqlConnection, _
			ByVal lngDepreciationClassID As Long, _
			ByVal strDepreciationClassName As String, _
			ByVal lngDepreciationClassMethodID As Long, _
			ByVal intDepreciationClassPercentage As Integer, _
			ByVal intDepreciationClassYears As Integer, _
			ByVal intDepreciationClassMonths As Integer)
		
		' Full update on the caller's open connection, which is left open afterwards. It must not
		' have a transaction open on it.
		Try
			Dim sSQL As String = "UPDATE [eaDepreciationClass] SET [DepreciationClassName] = @DepreciationClassName, [DepreciationClassMethodID] = @DepreciationClassMethodID, [DepreciationClassPercentage] = @DepreciationClassPercentage, [DepreciationClassYears] = @DepreciationClassYears, [DepreciationClassMonths] = @DepreciationClassMonths WHERE [DepreciationClassID] = @DepreciationClassID"
			
			' Update DepreciationClass.
			Using scCommand As New SqlCommand(sSQL, scConnection)
				scCommand.Parameters.Add("@DepreciationClassID", SqlDbType.BigInt).Value = lngDepreciationClassID
				scCommand.Parameters.Add("@DepreciationClassName", SqlDbType.NVarChar).Value = strDepreciationClassName
				scCommand.Parameters.Add("@DepreciationClassMethodID", SqlDbType.BigInt).Value = lngDepreciationClassMethodID
				scCommand.Parameters.Add("@DepreciationClassPercentage", SqlDbType.Int).Value = intDepreciationClassPercentage
				scCommand.Parameters.Add("@DepreciationClassYears", SqlDbType.Int).Value = intDepreciationClassYears
				scCommand.Parameters.Add("@DepreciationClassMonths", SqlDbType.Int).Value = intDepreciationClassMonths
				scCommand.ExecuteNonQuery()
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.Update: Error updating record in table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Sub
	
    ''' <summary>
    ''' Save a record to table "eaDepreciationClass".
    ''' </summary>
	Friend Shared Sub Update( _
			ByVal scConnection As SqlConnection, _
			ByVal lngDepreciationClassID As Long, _
			ByVal ParamArray aspParams As SqlParameter())
		
		' Partial update on the caller's connection. The same naming rules apply as in the
		' own-connection overload: at least one parameter, and not @DepreciationClassID.
		Dim sSQL As String
		Dim alParams As New List(Of String)
		Try
			' Build a list of field updates.
			For Each param As SqlParameter In aspParams
				If Not param.ParameterName.StartsWith("@") Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				End If
				alParams.Add("[" & param.ParameterName.TrimStart("@"c) & "] = " & param.ParameterName)
			Next
			' For example, a single parameter @DepreciationClassPercentage gives "UPDATE
			' [eaDepreciationClass] SET [DepreciationClassPercentage] =
			' @DepreciationClassPercentage WHERE [DepreciationClassID] = @DepreciationClassID".
			sSQL = "UPDATE [eaDepreciationClass] SET " & String.Join(", ", alParams.ToArray()) & " WHERE [DepreciationClassID] = @DepreciationClassID"
			
			' Update DepreciationClass.
			Using scCommand As New SqlCommand(sSQL, scConnection)
				scCommand.Parameters.Add("@DepreciationClassID", SqlDbType.BigInt).Value = lngDepreciationClassID
				scCommand.Parameters.AddRange(aspParams)
				scCommand.ExecuteNonQuery()
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.Update: Error updating record in table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Sub
	
    ''' <summary>
    ''' Save a record to table "eaDepreciationClass".
    ''' </summary>
	Friend Shared Sub Update( _
			ByVal scConnection As SqlConnection, _
			ByVal stTransaction As SqlTransaction, _
			ByVal lngDepreciationClassID As Long, _
			ByVal strDepreciationClassName As String, _
			ByVal lngDepreciationClassMethodID As Long, _
			ByVal intDepreciationClassPercentage As Integer, _
			ByVal intDepreciationClassYears As Integer, _
			ByVal intDepreciationClassMonths As Integer)
		
		' Full update inside the caller's transaction. Other sessions may not see the change until
		' the caller commits.
		Try
			Dim sSQL As String = "UPDATE [eaDepreciationClass] SET [DepreciationClassName] = @DepreciationClassName, [DepreciationClassMethodID] = @DepreciationClassMethodID, [DepreciationClassPercentage] = @DepreciationClassPercentage, [DepreciationClassYears] = @DepreciationClassYears, [DepreciationClassMonths] = @DepreciationClassMonths WHERE [DepreciationClassID] = @DepreciationClassID"
			
			' Update DepreciationClass.
			Using scCommand As New SqlCommand(sSQL, scConnection, stTransaction)
				scCommand.Parameters.Add("@DepreciationClassID", SqlDbType.BigInt).Value = lngDepreciationClassID
				scCommand.Parameters.Add("@DepreciationClassName", SqlDbType.NVarChar).Value = strDepreciationClassName
				scCommand.Parameters.Add("@DepreciationClassMethodID", SqlDbType.BigInt).Value = lngDepreciationClassMethodID
				scCommand.Parameters.Add("@DepreciationClassPercentage", SqlDbType.Int).Value = intDepreciationClassPercentage
				scCommand.Parameters.Add("@DepreciationClassYears", SqlDbType.Int).Value = intDepreciationClassYears
				scCommand.Parameters.Add("@DepreciationClassMonths", SqlDbType.Int).Value = intDepreciationClassMonths
				scCommand.ExecuteNonQuery()
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.Update: Error updating record in table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Sub
	
    ''' <summary>
    ''' Save a record to table "eaDepreciationClass".
    ''' </summary>
	Friend Shared Sub Update( _
			ByVal scConnection As SqlConnection, _
			ByVal stTransaction As SqlTransaction, _
			ByVal lngDepreciationClassID As Long, _
			ByVal ParamArray aspParams As SqlParameter())
		
		' Partial update inside the caller's transaction, with the same naming rules. The caller's
		' SqlParameter objects cannot be reused in another call.
		Dim sSQL As String
		Dim alParams As New List(Of String)
		Try
			' Build a list of field updates.
			For Each param As SqlParameter In aspParams
				If Not param.ParameterName.StartsWith("@") Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				End If
				alParams.Add("[" & param.ParameterName.TrimStart("@"c) & "] = " & param.ParameterName)
			Next
			sSQL = "UPDATE [eaDepreciationClass] SET " & String.Join(", ", alParams.ToArray()) & " WHERE [DepreciationClassID] = @DepreciationClassID"
			
			' Update DepreciationClass.
			Using scCommand As New SqlCommand(sSQL, scConnection, stTransaction)
				scCommand.Parameters.Add("@DepreciationClassID", SqlDbType.BigInt).Value = lngDepreciationClassID
				scCommand.Parameters.AddRange(aspParams)
				scCommand.ExecuteNonQuery()
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.Update: Error updating record in table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Sub
	
#End Region

#Region " GetDataRow "
	
    ''' <summary>
    ''' Retrieve the first record from table 'eaDepreciationClass' into a DataRow.
    ''' </summary>
	Friend Shared Function GetDataRow() As DataRow
		
		' There is no WHERE and no ORDER BY, so which row comes first is up to SQL Server and can
		' differ between calls. Returns Nothing when the table is empty.
		Dim drRow As DataRow = Nothing
		
		Try
			Dim sSQL As String = "SELECT [DepreciationClassID], [DepreciationClassName], [DepreciationClassMethodID], [DepreciationClassPercentage], [DepreciationClassYears], [DepreciationClassMonths] FROM [eaDepreciationClass]"
			
			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()
				
				Using scCommand As New SqlCommand(sSQL, scConnection)
					Using sdaAdapter As New SqlDataAdapter(scCommand)
						Using dt As New DataTable("eaDepreciationClass")
							sdaAdapter.Fill(dt)
							' Did we find a record?
							If dt.Rows.Count > 0 Then
								drRow = dt.Rows(0)
							End If
						End Using
					End Using
				End Using
				
				scConnection.Close()
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.GetDataRow: Error retrieving data from table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
		Return drRow
	End Function
	
    ''' <summary>
    ''' Retrieve the first record from table 'eaDepreciationClass' using a filter into a DataRow.
    ''' </summary>
	Friend Shared Function GetDataRow( _
			ByVal ParamArray aspParams As SqlParameter()) As DataRow
		
		' Each parameter becomes an equality test on the column of the same name. With no
		' parameters there is no WHERE clause, and this behaves like the unfiltered overload.
		' Returns Nothing when no row matches.
		Dim drRow As DataRow = Nothing
		
		Try
			Dim sSQL As String = "SELECT [DepreciationClassID], [DepreciationClassName], " &	"[DepreciationClassMethodID], " &	"[DepreciationClassPercentage], " &	"[DepreciationClassYears], " &	"[DepreciationClassMonths] " & 		"FROM [eaDepreciationClass]"
		
			Dim arlParams As New List(Of String)
			' Build a list of filters.
			For Each param As SqlParameter In aspParams
				If Not param.ParameterName.StartsWith("@") Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				End If
				' Trim strips '@' from both ends of the name, and the name keeps its '@' as the
				' placeholder. For example, "@DepreciationClassMethodID" gives
				' "[DepreciationClassMethodID] = @DepreciationClassMethodID". A DBNull value makes
				' the test "= NULL", which matches no row under SQL Server's default ANSI_NULLS
				' setting.
				arlParams.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
			Next
			' Add filters to SELECT statement.
			If arlParams.Count > 0 Then
				' Join is the Visual Basic string function, which takes the array first and the
				' separator second. For example, two parameters give "... WHERE
				' [DepreciationClassName] = @DepreciationClassName AND [DepreciationClassYears] =
				' @DepreciationClassYears".
				sSQL &= " WHERE " & Join(arlParams.ToArray, " AND ")
			End If
			
			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()
				
				Using scCommand As New SqlCommand(sSQL, scConnection)
					' These parameters become owned by this command, so the same SqlParameter
					' objects cannot be passed to another call.
					scCommand.Parameters.AddRange(aspParams)
					Using sdaAdapter As New SqlDataAdapter(scCommand)
						Using dt As New DataTable("eaDepreciationClass")
							sdaAdapter.Fill(dt)
							' Did we find a record?
							If dt.Rows.Count > 0 Then
								drRow = dt.Rows(0)
							End If
						End Using
					End Using
				End Using
				
				scConnection.Close()
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.GetDataRow: Error retrieving data from table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
		Return drRow
	End Function
	
    ''' <summary>
    ''' Retrieve the first record from table 'eaDepreciationClass' using a filter into a DataRow.
    ''' </summary>
	Friend Shared Function GetDataRowLike( _
			ByVal ParamArray aspParams As SqlParameter()) As DataRow
		
		' Returns the first row matching all conditions, where string values use LIKE and other
		' values use '='. Without ORDER BY, the row chosen among several matches is not fixed.
		Dim drRow As DataRow = Nothing
		
		Try
			Dim sSQL As String = "SELECT [DepreciationClassID], [DepreciationClassName], " &	"[DepreciationClassMethodID], " &	"[DepreciationClassPercentage], " &	"[DepreciationClassYears], " &	"[DepreciationClassMonths] " & 		"FROM [eaDepreciationClass]"
		
			Dim arlParams As New List(Of String)
			' Build a list of filters.
			For Each param As SqlParameter In aspParams
				If Not param.ParameterName.StartsWith("@") Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				End If
				' The choice between LIKE and '=' rests on the .NET type of Value, not on
				' SqlDbType. A parameter declared NVarChar but holding a number is compared with
				' '='.
				If TypeOf param.Value Is String Then
					' With LIKE the caller supplies any wildcards. For example, "Straight%" finds
					' names that begin with "Straight". The characters %, _, [ and ] inside the
					' value act as pattern characters.
					arlParams.Add("[" & param.ParameterName.Trim("@"c) & "] LIKE " & param.ParameterName)
				Else
					arlParams.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
				End If

			Next
			' Add filters to SELECT statement.
			If arlParams.Count > 0 Then
				sSQL &= " WHERE " & Join(arlParams.ToArray, " AND ")
			End If
			
			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()
				
				Using scCommand As New SqlCommand(sSQL, scConnection)
					scCommand.Parameters.AddRange(aspParams)
					Using sdaAdapter As New SqlDataAdapter(scCommand)
						Using dt As New DataTable("eaDepreciationClass")
							sdaAdapter.Fill(dt)
							' Did we find a record?
							If dt.Rows.Count > 0 Then
								drRow = dt.Rows(0)
							End If
						End Using
					End Using
				End Using
				
				scConnection.Close()
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.GetDataRow: Error retrieving data from table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
		Return drRow
	End Function
	
    ''' <summary>
    ''' Retrieve a record from table 'eaDepreciationClass' into a DataRow.
    ''' </summary>
	Friend Shared Function GetDataRow( _
			ByVal lngDepreciationClassID As Long) As DataRow
		
		' Looks up a single row by DepreciationClassID. Returns Nothing when no row has that ID.
		Dim drRow As DataRow = Nothing
		
		Try
			Dim sSQL As String = "SELECT [DepreciationClassID], [DepreciationClassName], [DepreciationClassMethodID], [DepreciationClassPercentage], [DepreciationClassYears], [DepreciationClassMonths] FROM [eaDepreciationClass] WHERE [DepreciationClassID] = @DepreciationClassID"
			
			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()
				
				Using scCommand As New SqlCommand(sSQL, scConnection)
					' AddWithValue infers the SQL type from the Long, which gives BigInt, the same
					' type the insert and update overloads declare.
					scCommand.Parameters.AddWithValue("@DepreciationClassID", lngDepreciationClassID)
					Using sdaAdapter As New SqlDataAdapter(scCommand)
						Using dt As New DataTable("eaDepreciationClass")
							sdaAdapter.Fill(dt)
							' Did we find a record?
							If dt.Rows.Count > 0 Then
								drRow = dt.Rows(0)
							End If
						End Using
					End Using
				End Using
				
				scConnection.Close()
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.GetDataRow: Error retrieving data from table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
		Return drRow
	End Function
	
#End Region

#Region " GetDataTable "
	
    ''' <summary>
    ''' Retrieve all (appropriate) records from table 'eaDepreciationClass' into a DataTable.
    ''' The DataTable returned has no key defined on it, and is not related to any existing DataTables.
    ''' </summary>
	Friend Shared Function GetDataTable() As DataTable
		
		' On success a table with the six columns is returned, possibly with no rows. On failure
		' the exception propagates, so callers never receive Nothing from here.
		GetDataTable = Nothing
		
		Try
			Dim sSQL As String = "SELECT [DepreciationClassID], [DepreciationClassName], [DepreciationClassMethodID], [DepreciationClassPercentage], [DepreciationClassYears], [DepreciationClassMonths] FROM [eaDepreciationClass]"
			
			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()
				
				Using scCommand As New SqlCommand(sSQL, scConnection)
					Using sdaAdapter As New SqlDataAdapter(scCommand)
						GetDataTable = New DataTable("eaDepreciationClass")
						sdaAdapter.Fill(GetDataTable)
					End Using
				End Using
				
				scConnection.Close()
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.GetDataTable: Error retrieving data from table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Function
	
    ''' <summary>
    ''' Retrieve all (appropriate) records from table 'eaDepreciationClass' into a DataTable.
    ''' The DataTable returned has no key defined on it, and is not related to any existing DataTables.
    ''' </summary>
	Friend Shared Function GetDataTableSort( _
			ByVal strOrderBy As String) As DataTable
		
		' strOrderBy is a comma list of column names, each optionally followed by ASC or DESC.
		GetDataTableSort = Nothing
		
		Try
			' The sort is validated before any connection opens, so a bad sort throws without
			' touching the server.
			strOrderBy = BuildOrderBy(strOrderBy)
			Dim sSQL As String = "SELECT [DepreciationClassID], [DepreciationClassName], [DepreciationClassMethodID], [DepreciationClassPercentage], [DepreciationClassYears], [DepreciationClassMonths] FROM [eaDepreciationClass] ORDER BY " & strOrderBy
			
			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()
				
				Using scCommand As New SqlCommand(sSQL, scConnection)
					Using sdaAdapter As New SqlDataAdapter(scCommand)
						GetDataTableSort = New DataTable("eaDepreciationClass")
						sdaAdapter.Fill(GetDataTableSort)
					End Using
				End Using
				
				scConnection.Close()
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.GetDataTable: Error retrieving data from table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Function
	
    ''' <summary>
    ''' Retrieve all (appropriate) records from table 'eaDepreciationClass' using a filter into a DataTable.
    ''' The DataTable returned has no key defined on it, and is not related to any existing DataTables.
    ''' </summary>
	Friend Shared Function GetDataTable( _
			ByVal ParamArray aspParams As SqlParameter()) As DataTable
		
		' Returns all rows whose named columns equal the parameter values. With no parameters it
		' returns the whole table.
		GetDataTable = Nothing
		
		Try
			Dim sSQL As String = "SELECT [DepreciationClassID], [DepreciationClassName], " &	"[DepreciationClassMethodID], " &	"[DepreciationClassPercentage], " &	"[DepreciationClassYears], " &	"[DepreciationClassMonths] " & 		"FROM [eaDepreciationClass]"
		
			Dim arlParams As New List(Of String)
			' Build a list of filters.
			For Each param As SqlParameter In aspParams
				If Not param.ParameterName.StartsWith("@") Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				End If
				arlParams.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
			Next
			' Add filters to SELECT statement.
			If arlParams.Count > 0 Then
				sSQL &= " WHERE " & Join(arlParams.ToArray, " AND ")
			End If
			
			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()
				
				Using scCommand As New SqlCommand(sSQL, scConnection)
					scCommand.Parameters.AddRange(aspParams)
					Using sdaAdapter As New SqlDataAdapter(scCommand)
						GetDataTable = New DataTable("eaDepreciationClass")
						sdaAdapter.Fill(GetDataTable)
					End Using
				End Using
				
				scConnection.Close()
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.GetDataTable: Error retrieving data from table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Function
	
    ''' <summary>
    ''' Retrieve all (appropriate) records from table 'eaDepreciationClass' using a filter into a DataTable.
    ''' The DataTable returned has no key defined on it, and is not related to any existing DataTables.
    ''' </summary>
	Friend Shared Function GetDataTableSort( _
			ByVal strOrderBy As String, _
			ByVal ParamArray aspParams As SqlParameter()) As DataTable
		
		' Combines equality filters with a validated sort.
		GetDataTableSort = Nothing
		
		Try
			strOrderBy = BuildOrderBy(strOrderBy)
			Dim sSQL As String = "SELECT [DepreciationClassID], [DepreciationClassName], " &	"[DepreciationClassMethodID], " &	"[DepreciationClassPercentage], " &	"[DepreciationClassYears], " &	"[DepreciationClassMonths] " & 		"FROM [eaDepreciationClass]"
		
			Dim arlParams As New List(Of String)
			' Build a list of filters.
			For Each param As SqlParameter In aspParams
				If Not param.ParameterName.StartsWith("@") Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				End If
				arlParams.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
			Next
			' Add filters to SELECT statement.
			If arlParams.Count > 0 Then
				sSQL &= " WHERE " & Join(arlParams.ToArray, " AND ")
			End If
			' ORDER BY must follow WHERE in the statement, which is why it is appended last.
			sSQL &= " ORDER BY " & strOrderBy
			
			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()
				
				Using scCommand As New SqlCommand(sSQL, scConnection)
					scCommand.Parameters.AddRange(aspParams)
					Using sdaAdapter As New SqlDataAdapter(scCommand)
						GetDataTableSort = New DataTable("eaDepreciationClass")
						sdaAdapter.Fill(GetDataTableSort)
					End Using
				End Using
				
				scConnection.Close()
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.GetDataTable: Error retrieving data from table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Function
	
    ''' <summary>
    ''' Retrieve all (appropriate) records from table 'eaDepreciationClass' using a filter into a DataTable.
    ''' The DataTable returned has no key defined on it, and is not related to any existing DataTables.
    ''' </summary>
	Friend Shared Function GetDataTableLike( _
			ByVal ParamArray aspParams As SqlParameter()) As DataTable
		
		' Returns all rows matching the filters, with LIKE for string values and '=' for the rest.
		' A string value without wildcards matches the whole column text only.
		GetDataTableLike = Nothing
		
		Try
			Dim sSQL As String = "SELECT [DepreciationClassID], [DepreciationClassName], " &	"[DepreciationClassMethodID], " &	"[DepreciationClassPercentage], " &	"[DepreciationClassYears], " &	"[DepreciationClassMonths] " & 		"FROM [eaDepreciationClass]"
		
			Dim arlParams As New List(Of String)
			' Build a list of filters.
			For Each param As SqlParameter In aspParams
				If Not param.ParameterName.StartsWith("@") Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				End If
				If TypeOf param.Value Is String Then
					arlParams.Add("[" & param.ParameterName.Trim("@"c) & "] LIKE " & param.ParameterName)
				Else
					arlParams.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
				End If

			Next
			' Add filters to SELECT statement.
			If arlParams.Count > 0 Then
				sSQL &= " WHERE " & Join(arlParams.ToArray, " AND ")
			End If
			
			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()
				
				Using scCommand As New SqlCommand(sSQL, scConnection)
					scCommand.Parameters.AddRange(aspParams)
					Using sdaAdapter As New SqlDataAdapter(scCommand)
						GetDataTableLike = New DataTable("eaDepreciationClass")
						sdaAdapter.Fill(GetDataTableLike)
					End Using
				End Using
				
				scConnection.Close()
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.GetDataTable: Error retrieving data from table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Function
	
    ''' <summary>
    ''' Retrieve all (appropriate) records from table 'eaDepreciationClass' using a filter into a DataTable.
    ''' The DataTable returned has no key defined on it, and is not related to any existing DataTables.
    ''' </summary>
	Friend Shared Function GetDataTableLikeSort( _
			ByVal strOrderBy As String, _
			ByVal ParamArray aspParams As SqlParameter()) As DataTable
		
		' Combines LIKE filters with a validated sort, and the sort is appended after the WHERE
		' clause.
		GetDataTableLikeSort = Nothing
		
		Try
			strOrderBy = BuildOrderBy(strOrderBy)
			Dim sSQL As String = "SELECT [DepreciationClassID], [DepreciationClassName], " &	"[DepreciationClassMethodID], " &	"[DepreciationClassPercentage], " &	"[DepreciationClassYears], " &	"[DepreciationClassMonths] " & 		"FROM [eaDepreciationClass]"
		
			Dim arlParams As New List(Of String)
			' Build a list of filters.
			For Each param As SqlParameter In aspParams
				If Not param.ParameterName.StartsWith("@") Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				End If
				If TypeOf param.Value Is String Then
					arlParams.Add("[" & param.ParameterName.Trim("@"c) & "] LIKE " & param.ParameterName)
				Else
					arlParams.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
				End If
			Next
			' Add filters to SELECT statement.
			If arlParams.Count > 0 Then
				sSQL &= " WHERE " & Join(arlParams.ToArray, " AND ")
			End If
			sSQL &= " ORDER BY " & strOrderBy
			
			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()
				
				Using scCommand As New SqlCommand(sSQL, scConnection)
					scCommand.Parameters.AddRange(aspParams)
					Using sdaAdapter As New SqlDataAdapter(scCommand)
						GetDataTableLikeSort = New DataTable("eaDepreciationClass")
						sdaAdapter.Fill(GetDataTableLikeSort)
					End Using
				End Using
				
				scConnection.Close()
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.GetDataTable: Error retrieving data from table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Function
	
    ''' <summary>
    ''' Retrieve a record from table 'eaDepreciationClass' into a DataTable.
    ''' The DataTable returned has no key defined on it, and is not related to any existing DataTables.
    ''' </summary>
	Friend Shared Function GetDataTable( _
			ByVal lngDepreciationClassID As Long) As DataTable
		
		' Filters by key but returns a table, so a missing ID gives an empty table instead of
		' Nothing.
		GetDataTable = Nothing
		
		Try
			Dim sSQL As String = "SELECT [DepreciationClassID], [DepreciationClassName], [DepreciationClassMethodID], [DepreciationClassPercentage], [DepreciationClassYears], [DepreciationClassMonths] FROM [eaDepreciationClass] WHERE [DepreciationClassID] = @DepreciationClassID"
			
			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()
				
				Using scCommand As New SqlCommand(sSQL, scConnection)
					scCommand.Parameters.AddWithValue("@DepreciationClassID", lngDepreciationClassID)
					Using sdaAdapter As New SqlDataAdapter(scCommand)
						GetDataTable = New DataTable("eaDepreciationClass")
						sdaAdapter.Fill(GetDataTable)
					End Using
				End Using
				
				scConnection.Close()
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.GetDataTable: Error retrieving data from table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Function
	
    ''' <summary>
    ''' Retrieve a record from table 'eaDepreciationClass' into a DataTable.
    ''' The DataTable returned has no key defined on it, and is not related to any existing DataTables.
    ''' </summary>
	Friend Shared Function GetDataTableSort( _
			ByVal strOrderBy As String, _
			ByVal lngDepreciationClassID As Long) As DataTable
		
		' Same lookup by ID as the overload above. strOrderBy is still validated, and a bad value
		' throws.
		GetDataTableSort = Nothing
		
		Try
			strOrderBy = BuildOrderBy(strOrderBy)
			Dim sSQL As String = "SELECT [DepreciationClassID], [DepreciationClassName], [DepreciationClassMethodID], [DepreciationClassPercentage], [DepreciationClassYears], [DepreciationClassMonths] FROM [eaDepreciationClass] WHERE [DepreciationClassID] = @DepreciationClassID ORDER BY " & strOrderBy
			
			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()
				
				Using scCommand As New SqlCommand(sSQL, scConnection)
					scCommand.Parameters.AddWithValue("@DepreciationClassID", lngDepreciationClassID)
					Using sdaAdapter As New SqlDataAdapter(scCommand)
						GetDataTableSort = New DataTable("eaDepreciationClass")
						sdaAdapter.Fill(GetDataTableSort)
					End Using
				End Using
				
				scConnection.Close()
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.GetDataTable: Error retrieving data from table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Function
	
#End Region

#Region " GetDataSet "
	
    ''' <summary>
    ''' Retrieve all (appropriate) records from table 'eaDepreciationClass' into a DataSet.
    ''' The DataSet returned has no keys defined on its table, and is not related to any existing DataTables or Relations.
    ''' </summary>
	Friend Shared Function GetDataSet() As DataSet
		
		' Fill names the new table "eaDepreciationClass", so callers read it as
		' ds.Tables("eaDepreciationClass"). Fill creates the table with its columns even when no
		' rows come back.
		GetDataSet = Nothing
		
		Try
			Dim sSQL As String = "SELECT [DepreciationClassID], [DepreciationClassName], [DepreciationClassMethodID], [DepreciationClassPercentage], [DepreciationClassYears], [DepreciationClassMonths] FROM [eaDepreciationClass]"
			
			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()
				
				Using scCommand As New SqlCommand(sSQL, scConnection)
					Using sdaAdapter As New SqlDataAdapter(scCommand)
						GetDataSet = New DataSet()
						sdaAdapter.Fill(GetDataSet, "eaDepreciationClass")
					End Using
				End Using
				
				scConnection.Close()
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.GetDataSet: Error retrieving data from table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Function
	
    ''' <summary>
    ''' Retrieve all (appropriate) records from table 'eaDepreciationClass' into a DataSet.
    ''' The DataSet returned has no keys defined on its table, and is not related to any existing DataTables or Relations.
    ''' </summary>
	Friend Shared Function GetDataSetSort( _
			ByVal strOrderBy As String) As DataSet
		
		' A DataSet holding the whole table, in the validated sort order.
		GetDataSetSort = Nothing
		
		Try
			strOrderBy = BuildOrderBy(strOrderBy)
			Dim sSQL As String = "SELECT [DepreciationClassID], [DepreciationClassName], [DepreciationClassMethodID], [DepreciationClassPercentage], [DepreciationClassYears], [DepreciationClassMonths] FROM [eaDepreciationClass] ORDER BY " & strOrderBy
			
			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()
				
				Using scCommand As New SqlCommand(sSQL, scConnection)
					Using sdaAdapter As New SqlDataAdapter(scCommand)
						GetDataSetSort = New DataSet()
						sdaAdapter.Fill(GetDataSetSort, "eaDepreciationClass")
					End Using
				End Using
				
				scConnection.Close()
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.GetDataSet: Error retrieving data from table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Function
	
    ''' <summary>
    ''' Retrieve all (appropriate) records from table 'eaDepreciationClass' using a filter into a DataSet.
    ''' The DataSet returned has no keys defined on its table, and is not related to any existing DataTables or Relations.
    ''' </summary>
	Friend Shared Function GetDataSet( _
			ByVal ParamArray aspParams As SqlParameter()) As DataSet
		
		' A DataSet holding rows that match the equality filters. With no parameters it holds the
		' whole table.
		GetDataSet = Nothing
		
		Try
			Dim sSQL As String = "SELECT [DepreciationClassID], [DepreciationClassName], " &	"[DepreciationClassMethodID], " &	"[DepreciationClassPercentage], " &	"[DepreciationClassYears], " &	"[DepreciationClassMonths] " & 		"FROM [eaDepreciationClass]"
		
			Dim arlParams As New List(Of String)
			' Build a list of filters.
			For Each param As SqlParameter In aspParams
				If Not param.ParameterName.StartsWith("@") Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				End If
				arlParams.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
			Next
			' Add filters to SELECT statement.
			If arlParams.Count > 0 Then
				sSQL &= " WHERE " & Join(arlParams.ToArray, " AND ")
			End If
			
			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()
				
				Using scCommand As New SqlCommand(sSQL, scConnection)
					scCommand.Parameters.AddRange(aspParams)
					Using sdaAdapter As New SqlDataAdapter(scCommand)
						GetDataSet = New DataSet()
						sdaAdapter.Fill(GetDataSet, "eaDepreciationClass")
					End Using
				End Using
				
				scConnection.Close()
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.GetDataSet: Error retrieving data from table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Function
	
    ''' <summary>
    ''' Retrieve all (appropriate) records from table 'eaDepreciationClass' using a filter into a DataSet.
    ''' The DataSet returned has no keys defined on its table, and is not related to any existing DataTables or Relations.
    ''' </summary>
	Friend Shared Function GetDataSetSort( _
			ByVal strOrderBy As String, _
			ByVal ParamArray aspParams As SqlParameter()) As DataSet
		
		' Combines equality filters and a validated sort in one DataSet table.
		GetDataSetSort = Nothing
		
		Try
			strOrderBy = BuildOrderBy(strOrderBy)
			Dim sSQL As String = "SELECT [DepreciationClassID], [DepreciationClassName], " &	"[DepreciationClassMethodID], " &	"[DepreciationClassPercentage], " &	"[DepreciationClassYears], " &	"[DepreciationClassMonths] " & 		"FROM [eaDepreciationClass]"
		
			Dim arlParams As New List(Of String)
			' Build a list of filters.
			For Each param As SqlParameter In aspParams
				If Not param.ParameterName.StartsWith("@") Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				End If
				arlParams.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
			Next
			' Add filters to SELECT statement.
			If arlParams.Count > 0 Then
				sSQL &= " WHERE " & Join(arlParams.ToArray, " AND ")
			End If
			sSQL &= " ORDER BY " & strOrderBy
			
			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()
				
				Using scCommand As New SqlCommand(sSQL, scConnection)
					scCommand.Parameters.AddRange(aspParams)
					Using sdaAdapter As New SqlDataAdapter(scCommand)
						GetDataSetSort = New DataSet()
						sdaAdapter.Fill(GetDataSetSort, "eaDepreciationClass")
					End Using
				End Using
				
				scConnection.Close()
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.GetDataSet: Error retrieving data from table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Function
	
    ''' <summary>
    ''' Retrieve all (appropriate) records from table 'eaDepreciationClass' using a filter into a DataSet.
    ''' The DataSet returned has no keys defined on its table, and is not related to any existing DataTables or Relations.
    ''' </summary>
	Friend Shared Function GetDataSetLike( _
			ByVal ParamArray aspParams As SqlParameter()) As DataSet
		
		' A DataSet holding rows that match the filters, with LIKE for string values.
		GetDataSetLike = Nothing
		
		Try
			Dim sSQL As String = "SELECT [DepreciationClassID], [DepreciationClassName], " &	"[DepreciationClassMethodID], " &	"[DepreciationClassPercentage], " &	"[DepreciationClassYears], " &	"[DepreciationClassMonths] " & 		"FROM [eaDepreciationClass]"
		
			Dim arlParams As New List(Of String)
			' Build a list of filters.
			For Each param As SqlParameter In aspParams
				If Not param.ParameterName.StartsWith("@") Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				End If
				If TypeOf param.Value Is String Then
					arlParams.Add("[" & param.ParameterName.Trim("@"c) & "] LIKE " & param.ParameterName)
				Else
					arlParams.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
				End If

			Next
			' Add filters to SELECT statement.
			If arlParams.Count > 0 Then
				sSQL &= " WHERE " & Join(arlParams.ToArray, " AND ")
			End If
			
			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()
				
				Using scCommand As New SqlCommand(sSQL, scConnection)
					scCommand.Parameters.AddRange(aspParams)
					Using sdaAdapter As New SqlDataAdapter(scCommand)
						GetDataSetLike = New DataSet()
						sdaAdapter.Fill(GetDataSetLike, "eaDepreciationClass")
					End Using
				End Using
				
				scConnection.Close()
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.GetDataSet: Error retrieving data from table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Function
	
    ''' <summary>
    ''' Retrieve all (appropriate) records from table 'eaDepreciationClass' using a filter into a DataSet.
    ''' The DataSet returned has no keys defined on its table, and is not related to any existing DataTables or Relations.
    ''' </summary>
	Friend Shared Function GetDataSetLikeSort( _
			ByVal strOrderBy As String, _
			ByVal ParamArray aspParams As SqlParameter()) As DataSet
		
		' Combines LIKE filters and a validated sort in one DataSet table.
		GetDataSetLikeSort = Nothing
		
		Try
			strOrderBy = BuildOrderBy(strOrderBy)
			Dim sSQL As String = "SELECT [DepreciationClassID], [DepreciationClassName], " &	"[DepreciationClassMethodID], " &	"[DepreciationClassPercentage], " &	"[DepreciationClassYears], " &	"[DepreciationClassMonths] " & 		"FROM [eaDepreciationClass]"
		
			Dim arlParams As New List(Of String)
			' Build a list of filters.
			For Each param As SqlParameter In aspParams
				If Not param.ParameterName.StartsWith("@") Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				End If
				If TypeOf param.Value Is String Then
					arlParams.Add("[" & param.ParameterName.Trim("@"c) & "] LIKE " & param.ParameterName)
				Else
					arlParams.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
				End If
			Next
			' Add filters to SELECT statement.
			If arlParams.Count > 0 Then
				sSQL &= " WHERE " & Join(arlParams.ToArray, " AND ")
			End If
			sSQL &= " ORDER BY " & strOrderBy
			
			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()
				
				Using scCommand As New SqlCommand(sSQL, scConnection)
					scCommand.Parameters.AddRange(aspParams)
					Using sdaAdapter As New SqlDataAdapter(scCommand)
						GetDataSetLikeSort = New DataSet()
						sdaAdapter.Fill(GetDataSetLikeSort, "eaDepreciationClass")
					End Using
				End Using
				
				scConnection.Close()
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.GetDataSet: Error retrieving data from table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Function
	
    ''' <summary>
    ''' Retrieve a record from table 'eaDepreciationClass' into a DataSet.
    ''' The DataSet returned has no keys defined on its table, and is not related to any existing DataTables or Relations.
    ''' </summary>
	Friend Shared Function GetDataSet( _
			ByVal lngDepreciationClassID As Long) As DataSet
		
		' A DataSet for one ID. A missing ID leaves the table with its columns but no rows.
		GetDataSet = Nothing
		
		Try
			Dim sSQL As String = "SELECT [DepreciationClassID], [DepreciationClassName], [DepreciationClassMethodID], [DepreciationClassPercentage], [DepreciationClassYears], [DepreciationClassMonths] FROM [eaDepreciationClass] WHERE [DepreciationClassID] = @DepreciationClassID"
			
			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()
				
				Using scCommand As New SqlCommand(sSQL, scConnection)
					scCommand.Parameters.AddWithValue("@DepreciationClassID", lngDepreciationClassID)
					Using sdaAdapter As New SqlDataAdapter(scCommand)
						GetDataSet = New DataSet()
						sdaAdapter.Fill(GetDataSet, "eaDepreciationClass")
					End Using
				End Using
				
				scConnection.Close()
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.GetDataSet: Error retrieving data from table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Function
	
    ''' <summary>
    ''' Retrieve a record from table 'eaDepreciationClass' into a DataSet.
    ''' The DataSet returned has no keys defined on its table, and is not related to any existing DataTables or Relations.
    ''' </summary>
	Friend Shared Function GetDataSetSort( _
			ByVal strOrderBy As String, _
			ByVal lngDepreciationClassID As Long) As DataSet
		
		' A DataSet for one ID, with strOrderBy validated as in the other Sort overloads.
		GetDataSetSort = Nothing
		
		Try
			strOrderBy = BuildOrderBy(strOrderBy)
			Dim sSQL As String = "SELECT [DepreciationClassID], [DepreciationClassName], [DepreciationClassMethodID], [DepreciationClassPercentage], [DepreciationClassYears], [DepreciationClassMonths] FROM [eaDepreciationClass] WHERE [DepreciationClassID] = @DepreciationClassID ORDER BY " & strOrderBy
			
			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()
				
				Using scCommand As New SqlCommand(sSQL, scConnection)
					scCommand.Parameters.AddWithValue("@DepreciationClassID", lngDepreciationClassID)
					Using sdaAdapter As New SqlDataAdapter(scCommand)
						GetDataSetSort = New DataSet()
						sdaAdapter.Fill(GetDataSetSort, "eaDepreciationClass")
					End Using
				End Using
				
				scConnection.Close()
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.GetDataSet: Error retrieving data from table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Function
	
    ''' <summary>
    ''' Retrieve a record from table 'eaDepreciationClass' into a DataSet.
    ''' The DataSet returned has no keys defined on its table, and is not related to any existing DataTables or Relations.
    ''' </summary>
	Friend Shared Function GetRecord( _
			ByVal lngDepreciationClassID As Long) As DataSet
		
		' Same query and result shape as GetDataSet with an ID.
		GetRecord = Nothing
		
		Try
			Dim sSQL As String = "SELECT [DepreciationClassID], [DepreciationClassName], [DepreciationClassMethodID], [DepreciationClassPercentage], [DepreciationClassYears], [DepreciationClassMonths] FROM [eaDepreciationClass] WHERE [DepreciationClassID] = @DepreciationClassID"
			
			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()
				
				Using scCommand As New SqlCommand(sSQL, scConnection)
					scCommand.Parameters.AddWithValue("@DepreciationClassID", lngDepreciationClassID)
					Using sdaAdapter As New SqlDataAdapter(scCommand)
						GetRecord = New DataSet()
						sdaAdapter.Fill(GetRecord, "eaDepreciationClass")
					End Using
				End Using
				
				scConnection.Close()
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.GetRecord: Error retrieving data from table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Function
	
    ''' <summary>
    ''' Retrieve a record from table 'eaDepreciationClass' into a DataSet.
    ''' The DataSet returned has no keys defined on its table, and is not related to any existing DataTables or Relations.
    ''' </summary>
	Friend Shared Function GetRecord( _
			ByVal ParamArray aspParams As SqlParameter()) As DataSet
		
		' Same query and result shape as GetDataSet with equality filters.
		GetRecord = Nothing
		
		Try
			Dim sSQL As String = "SELECT [DepreciationClassID], [DepreciationClassName], " &	"[DepreciationClassMethodID], " &	"[DepreciationClassPercentage], " &	"[DepreciationClassYears], " &	"[DepreciationClassMonths] " & 		"FROM [eaDepreciationClass]"
		
			Dim arlParams As New List(Of String)
			' Build a list of filters.
			For Each param As SqlParameter In aspParams
				If Not param.ParameterName.StartsWith("@") Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				End If
				arlParams.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
			Next
			' Add filters to SELECT statement.
			If arlParams.Count > 0 Then
				sSQL &= " WHERE " & Join(arlParams.ToArray, " AND ")
			End If
			
			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()
				
				Using scCommand As New SqlCommand(sSQL, scConnection)
					scCommand.Parameters.AddRange(aspParams)
					Using sdaAdapter As New SqlDataAdapter(scCommand)
						GetRecord = New DataSet()
						sdaAdapter.Fill(GetRecord, "eaDepreciationClass")
					End Using
				End Using
				
				scConnection.Close()
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.GetRecord: Error retrieving data from table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Function
	
    ''' <summary>
    ''' Retrieve a record from table 'eaDepreciationClass' into a DataSet.
    ''' The DataSet returned has no keys defined on its table, and is not related to any existing DataTables or Relations.
    ''' </summary>
	Friend Shared Function GetRecordLike( _
			ByVal ParamArray aspParams As SqlParameter()) As DataSet
		
		' Same query and result shape as GetDataSetLike.
		GetRecordLike = Nothing
		
		Try
			Dim sSQL As String = "SELECT [DepreciationClassID], [DepreciationClassName], " &	"[DepreciationClassMethodID], " &	"[DepreciationClassPercentage], " &	"[DepreciationClassYears], " &	"[DepreciationClassMonths] " & 		"FROM [eaDepreciationClass]"
		
			Dim arlParams As New List(Of String)
			' Build a list of filters.
			For Each param As SqlParameter In aspParams
				If Not param.ParameterName.StartsWith("@") Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				End If
				If TypeOf param.Value Is String Then
					arlParams.Add("[" & param.ParameterName.Trim("@"c) & "] LIKE " & param.ParameterName)
				Else
					arlParams.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
				End If

			Next
			' Add filters to SELECT statement.
			If arlParams.Count > 0 Then
				sSQL &= " WHERE " & Join(arlParams.ToArray, " AND ")
			End If
			
			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()
				
				Using scCommand As New SqlCommand(sSQL, scConnection)
					scCommand.Parameters.AddRange(aspParams)
					Using sdaAdapter As New SqlDataAdapter(scCommand)
						GetRecordLike = New DataSet()
						sdaAdapter.Fill(GetRecordLike, "eaDepreciationClass")
					End Using
				End Using
				
				scConnection.Close()
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.GetRecord: Error retrieving data from table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Function
	
#End Region

#Region " GetDataRow "
	
    ''' <summary>
    ''' Retrieve the first record from table 'eaDepreciationClass' into a DataRow using an open SqlConnection.
    ''' </summary>
	Friend Shared Function GetDataRow( _
			ByVal scConnection As SqlConnection) As DataRow
		
		' Reads through the caller's connection and never closes it. Fill opens a closed
		' connection for the call and closes it again, so a closed one also works, while an open
		' one is left open. A connection with a transaction open on it needs the transaction
		' overload.
		GetDataRow = Nothing
		
		Try
			Dim sSQL As String = "SELECT [DepreciationClassID], [DepreciationClassName], [DepreciationClassMethodID], [DepreciationClassPercentage], [DepreciationClassYears], [DepreciationClassMonths] FROM [eaDepreciationClass]"
			
			Using scCommand As New SqlCommand(sSQL, scConnection)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					Using dt As New DataTable("eaDepreciationClass")
						sdaAdapter.Fill(dt)
						' Did we find a record?
						If dt.Rows.Count > 0 Then
							GetDataRow = dt.Rows(0)
						End If
					End Using
				End Using
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.GetDataRow: Error retrieving data from table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Function
	
    ''' <summary>
    ''' Retrieve the first record from table 'eaDepreciationClass' using a filter into a DataRow using an open SqlConnection.
    ''' </summary>
	Friend Shared Function GetDataRow( _
			ByVal scConnection As SqlConnection, _
			ByVal ParamArray aspParams As SqlParameter()) As DataRow
		
		' Equality filters on the caller's connection. Returns Nothing when no row matches.
		GetDataRow = Nothing
		
		Try
			Dim sSQL As String = "SELECT [DepreciationClassID], [DepreciationClassName], " &	"[DepreciationClassMethodID], " &	"[DepreciationClassPercentage], " &	"[DepreciationClassYears], " &	"[DepreciationClassMonths] " & 		"FROM [eaDepreciationClass]"
		
			Dim arlParams As New List(Of String)
			' Build a list of filters.
			For Each param As SqlParameter In aspParams
				If Not param.ParameterName.StartsWith("@") Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				End If
				arlParams.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
			Next
			' Add filters to SELECT statement.
			If arlParams.Count > 0 Then
				sSQL &= " WHERE " & Join(arlParams.ToArray, " AND ")
			End If
			
			Using scCommand As New SqlCommand(sSQL, scConnection)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					Using dt As New DataTable("eaDepreciationClass")
						sdaAdapter.Fill(dt)
						' Did we find a record?
						If dt.Rows.Count > 0 Then
							GetDataRow = dt.Rows(0)
						End If
					End Using
				End Using
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.GetDataRow: Error retrieving data from table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Function
	
    ''' <summary>
    ''' Retrieve the first record from table 'eaDepreciationClass' using a filter into a DataRow using an open SqlConnection.
    ''' </summary>
	Friend Shared Function GetDataRowLike( _
			ByVal scConnection As SqlConnection, _
			ByVal ParamArray aspParams As SqlParameter()) As DataRow
		
		' LIKE filters on the caller's connection. Only the first match, in no fixed order, is
		' returned.
		GetDataRowLike = Nothing
		
		Try
			Dim sSQL As String = "SELECT [DepreciationClassID], [DepreciationClassName], " &	"[DepreciationClassMethodID], " &	"[DepreciationClassPercentage], " &	"[DepreciationClassYears], " &	"[DepreciationClassMonths] " & 		"FROM [eaDepreciationClass]"
		
			Dim arlParams As New List(Of String)
			' Build a list of filters.
			For Each param As SqlParameter In aspParams
				If Not param.ParameterName.StartsWith("@") Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				End If
				If TypeOf param.Value Is String Then
					arlParams.Add("[" & param.ParameterName.Trim("@"c) & "] LIKE " & param.ParameterName)
				Else
					arlParams.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
				End If

			Next
			' Add filters to SELECT statement.
			If arlParams.Count > 0 Then
				sSQL &= " WHERE " & Join(arlParams.ToArray, " AND ")
			End If
			
			Using scCommand As New SqlCommand(sSQL, scConnection)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					Using dt As New DataTable("eaDepreciationClass")
						sdaAdapter.Fill(dt)
						' Did we find a record?
						If dt.Rows.Count > 0 Then
							GetDataRowLike = dt.Rows(0)
						End If
					End Using
				End Using
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.GetDataRow: Error retrieving data from table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Function
	
    ''' <summary>
    ''' Retrieve a record from table 'eaDepreciationClass' into a DataRow using an open SqlConnection.
    ''' </summary>
	Friend Shared Function GetDataRow( _
			ByVal scConnection As SqlConnection, _
			ByVal lngDepreciationClassID As Long) As DataRow
		
		' Looks up a row by ID on the caller's connection. Returns Nothing when the ID is absent.
		GetDataRow = Nothing
		
		Try
			Dim sSQL As String = "SELECT [DepreciationClassID], [DepreciationClassName], [DepreciationClassMethodID], [DepreciationClassPercentage], [DepreciationClassYears], [DepreciationClassMonths] FROM [eaDepreciationClass] WHERE [DepreciationClassID] = @DepreciationClassID"
			
			Using scCommand As New SqlCommand(sSQL, scConnection)
				scCommand.Parameters.AddWithValue("@DepreciationClassID", lngDepreciationClassID)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					Using dt As New DataTable("eaDepreciationClass")
						sdaAdapter.Fill(dt)
						' Did we find a record?
						If dt.Rows.Count > 0 Then
							GetDataRow = dt.Rows(0)
						End If
					End Using
				End Using
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.GetDataRow: Error retrieving data from table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Function
	
#End Region

#Region " GetDataTable "
	
    ''' <summary>
    ''' Retrieve all (appropriate) records from table 'eaDepreciationClass' into a DataTable using an open SqlConnection.
    ''' The DataTable returned has no key defined on it, and is not related to any existing DataTables.
    ''' </summary>
	Friend Shared Function GetDataTable( _
			ByVal scConnection As SqlConnection) As DataTable
		
		' The whole table through the caller's connection, which is left in the state it was
		' found.
		GetDataTable = Nothing
		
		Try
			Dim sSQL As String = "SELECT [DepreciationClassID], [DepreciationClassName], [DepreciationClassMethodID], [DepreciationClassPercentage], [DepreciationClassYears], [DepreciationClassMonths] FROM [eaDepreciationClass]"
			
			Using scCommand As New SqlCommand(sSQL, scConnection)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					GetDataTable = New DataTable("eaDepreciationClass")
					sdaAdapter.Fill(GetDataTable)
				End Using
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.GetDataTable: Error retrieving data from table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Function
	
    ''' <summary>
    ''' Retrieve all (appropriate) records from table 'eaDepreciationClass' into a DataTable using an open SqlConnection.
    ''' The DataTable returned has no key defined on it, and is not related to any existing DataTables.
    ''' </summary>
	Friend Shared Function GetDataTableSort( _
			ByVal strOrderBy As String, _
			ByVal scConnection As SqlConnection) As DataTable
		
		' This overload takes the sort first and the connection second. The sort is validated
		' before the query runs.
		GetDataTableSort = Nothing
		
		Try
			strOrderBy = BuildOrderBy(strOrderBy)
			Dim sSQL As String = "SELECT [DepreciationClassID], [DepreciationClassName], [DepreciationClassMethodID], [DepreciationClassPercentage], [DepreciationClassYears], [DepreciationClassMonths] FROM [eaDepreciationClass] ORDER BY " & strOrderBy
			
			Using scCommand As New SqlCommand(sSQL, scConnection)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					GetDataTableSort = New DataTable("eaDepreciationClass")
					sdaAdapter.Fill(GetDataTableSort)
				End Using
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.GetDataTable: Error retrieving data from table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Function
	
    ''' <summary>
    ''' Retrieve all (appropriate) records from table 'eaDepreciationClass' using a filter into a DataTable using an open SqlConnection.
    ''' The DataTable returned has no key defined on it, and is not related to any existing DataTables.
    ''' </summary>
	Friend Shared Function GetDataTable( _
			ByVal scConnection As SqlConnection, _
			ByVal ParamArray aspParams As SqlParameter()) As DataTable
		
		' Equality filters on the caller's connection. With no parameters the whole table comes
		' back.
		GetDataTable = Nothing
		
		Try
			Dim sSQL As String = "SELECT [DepreciationClassID], [DepreciationClassName], " &	"[DepreciationClassMethodID], " &	"[DepreciationClassPercentage], " &	"[DepreciationClassYears], " &	"[DepreciationClassMonths] " & 		"FROM [eaDepreciationClass]"
		
			Dim arlParams As New List(Of String)
			' Build a list of filters.
			For Each param As SqlParameter In aspParams
				If Not param.ParameterName.StartsWith("@") Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				End If
				arlParams.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
			Next
			' Add filters to SELECT statement.
			If arlParams.Count > 0 Then
				sSQL &= " WHERE " & Join(arlParams.ToArray, " AND ")
			End If
			
			Using scCommand As New SqlCommand(sSQL, scConnection)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					GetDataTable = New DataTable("eaDepreciationClass")
					sdaAdapter.Fill(GetDataTable)
				End Using
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.GetDataTable: Error retrieving data from table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Function
	
    ''' <summary>
    ''' Retrieve all (appropriate) records from table 'eaDepreciationClass' using a filter into a DataTable using an open SqlConnection.
    ''' The DataTable returned has no key defined on it, and is not related to any existing DataTables.
    ''' </summary>
	Friend Shared Function GetDataTableSort( _
			ByVal strOrderBy As String, _
			ByVal scConnection As SqlConnection, _
			ByVal ParamArray aspParams As SqlParameter()) As DataTable
		
		' Equality filters plus a validated sort on the caller's connection.
		GetDataTableSort = Nothing
		
		Try
			strOrderBy = BuildOrderBy(strOrderBy)
			Dim sSQL As String = "SELECT [DepreciationClassID], [DepreciationClassName], " &	"[DepreciationClassMethodID], " &	"[DepreciationClassPercentage], " &	"[DepreciationClassYears], " &	"[DepreciationClassMonths] " & 		"FROM [eaDepreciationClass]"
		
			Dim arlParams As New List(Of String)
			' Build a list of filters.
			For Each param As SqlParameter In aspParams
				If Not param.ParameterName.StartsWith("@") Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				End If
				arlParams.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
			Next
			' Add filters to SELECT statement.
			If arlParams.Count > 0 Then
				sSQL &= " WHERE " & Join(arlParams.ToArray, " AND ")
			End If
			sSQL &= " ORDER BY " & strOrderBy
			
			Using scCommand As New SqlCommand(sSQL, scConnection)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					GetDataTableSort = New DataTable("eaDepreciationClass")
					sdaAdapter.Fill(GetDataTableSort)
				End Using
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.GetDataTable: Error retrieving data from table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Function
	
    ''' <summary>
    ''' Retrieve all (appropriate) records from table 'eaDepreciationClass' using a filter into a DataTable using an open SqlConnection.
    ''' The DataTable returned has no key defined on it, and is not related to any existing DataTables.
    ''' </summary>
	Friend Shared Function GetDataTableLike( _
			ByVal scConnection As SqlConnection, _
			ByVal ParamArray aspParams As SqlParameter()) As DataTable
		
		' LIKE filters on the caller's connection. The caller places any wildcards in the string
		' values.
		GetDataTableLike = Nothing
		
		Try
			Dim sSQL As String = "SELECT [DepreciationClassID], [DepreciationClassName], " &	"[DepreciationClassMethodID], " &	"[DepreciationClassPercentage], " &	"[DepreciationClassYears], " &	"[DepreciationClassMonths] " & 		"FROM [eaDepreciationClass]"
		
			Dim arlParams As New List(Of String)
			' Build a list of filters.
			For Each param As SqlParameter In aspParams
				If Not param.ParameterName.StartsWith("@") Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				End If
				If TypeOf param.Value Is String Then
					arlParams.Add("[" & param.ParameterName.Trim("@"c) & "] LIKE " & param.ParameterName)
				Else
					arlParams.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
				End If

			Next
			' Add filters to SELECT statement.
			If arlParams.Count > 0 Then
				sSQL &= " WHERE " & Join(arlParams.ToArray, " AND ")
			End If
			
			Using scCommand As New SqlCommand(sSQL, scConnection)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					GetDataTableLike = New DataTable("eaDepreciationClass")
					sdaAdapter.Fill(GetDataTableLike)
				End Using
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.GetDataTable: Error retrieving data from table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Function
	
    ''' <summary>
    ''' Retrieve all (appropriate) records from table 'eaDepreciationClass' using a filter into a DataTable using an open SqlConnection.
    ''' The DataTable returned has no key defined on it, and is not related to any existing DataTables.
    ''' </summary>
	Friend Shared Function GetDataTableLikeSort( _
			ByVal strOrderBy As String, _
			ByVal scConnection As SqlConnection, _
			ByVal ParamArray aspParams As SqlParameter()) As DataTable
		
		' LIKE filters plus a validated sort on the caller's connection.
		GetDataTableLikeSort = Nothing
		
		Try
			strOrderBy = BuildOrderBy(strOrderBy)
			Dim sSQL As String = "SELECT [DepreciationClassID], [DepreciationClassName], " &	"[DepreciationClassMethodID], " &	"[DepreciationClassPercentage], " &	"[DepreciationClassYears], " &	"[DepreciationClassMonths] " & 		"FROM [eaDepreciationClass]"
		
			Dim arlParams As New List(Of String)
			' Build a list of filters.
			For Each param As SqlParameter In aspParams
				If Not param.ParameterName.StartsWith("@") Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				End If
				If TypeOf param.Value Is String Then
					arlParams.Add("[" & param.ParameterName.Trim("@"c) & "] LIKE " & param.ParameterName)
				Else
					arlParams.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
				End If
			Next
			' Add filters to SELECT statement.
			If arlParams.Count > 0 Then
				sSQL &= " WHERE " & Join(arlParams.ToArray, " AND ")
			End If
			sSQL &= " ORDER BY " & strOrderBy
			
			Using scCommand As New SqlCommand(sSQL, scConnection)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					GetDataTableLikeSort = New DataTable("eaDepreciationClass")
					sdaAdapter.Fill(GetDataTableLikeSort)
				End Using
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.GetDataTable: Error retrieving data from table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Function
	
    ''' <summary>
    ''' Retrieve a record from table 'eaDepreciationClass' into a DataTable using an open SqlConnection.
    ''' The DataTable returned has no key defined on it, and is not related to any existing DataTables.
    ''' </summary>
	Friend Shared Function GetDataTable( _
			ByVal scConnection As SqlConnection, _
			ByVal lngDepreciationClassID As Long) As DataTable
		
		' Looks up one ID on the caller's connection. A missing ID gives an empty table.
		GetDataTable = Nothing
		
		Try
			Dim sSQL As String = "SELECT [DepreciationClassID], [DepreciationClassName], [DepreciationClassMethodID], [DepreciationClassPercentage], [DepreciationClassYears], [DepreciationClassMonths] FROM [eaDepreciationClass] WHERE [DepreciationClassID] = @DepreciationClassID"
			
			Using scCommand As New SqlCommand(sSQL, scConnection)
				scCommand.Parameters.AddWithValue("@DepreciationClassID", lngDepreciationClassID)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					GetDataTable = New DataTable("eaDepreciationClass")
					sdaAdapter.Fill(GetDataTable)
				End Using
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.GetDataTable: Error retrieving data from table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Function
	
    ''' <summary>
    ''' Retrieve a record from table 'eaDepreciationClass' into a DataTable using an open SqlConnection.
    ''' The DataTable returned has no key defined on it, and is not related to any existing DataTables.
    ''' </summary>
	Friend Shared Function GetDataTableSort( _
			ByVal strOrderBy As String, _
			ByVal scConnection As SqlConnection, _
			ByVal lngDepreciationClassID As Long) As DataTable
		
		' Looks up one ID with a validated sort, on the caller's connection.
		GetDataTableSort = Nothing
		
		Try
			strOrderBy = BuildOrderBy(strOrderBy)
			Dim sSQL As String = "SELECT [DepreciationClassID], [DepreciationClassName], [DepreciationClassMethodID], [DepreciationClassPercentage], [DepreciationClassYears], [DepreciationClassMonths] FROM [eaDepreciationClass] WHERE [DepreciationClassID] = @DepreciationClassID ORDER BY " & strOrderBy
			
			Using scCommand As New SqlCommand(sSQL, scConnection)
				scCommand.Parameters.AddWithValue("@DepreciationClassID", lngDepreciationClassID)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					GetDataTableSort = New DataTable("eaDepreciationClass")
					sdaAdapter.Fill(GetDataTableSort)
				End Using
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.GetDataTable: Error retrieving data from table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Function
	
#End Region

#Region " GetDataSet "
	
    ''' <summary>
    ''' Retrieve all (appropriate) records from table 'eaDepreciationClass' into a DataSet using an open SqlConnection.
    ''' The DataSet returned has no keys defined on its table, and is not related to any existing DataTables or Relations.
    ''' </summary>
	Friend Shared Function GetDataSet( _
			ByVal scConnection As SqlConnection) As DataSet
		
		' Fills a DataSet table named "eaDepreciationClass" using the caller's connection.
		GetDataSet = Nothing
		
		Try
			Dim sSQL As String = "SELECT [DepreciationClassID], [DepreciationClassName], [DepreciationClassMethodID], [DepreciationClassPercentage], [DepreciationClassYears], [DepreciationClassMonths] FROM [eaDepreciationClass]"
			
			Using scCommand As New SqlCommand(sSQL, scConnection)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					GetDataSet = New DataSet()
					sdaAdapter.Fill(GetDataSet, "eaDepreciationClass")
				End Using
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.GetDataSet: Error retrieving data from table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Function
	
    ''' <summary>
    ''' Retrieve all (appropriate) records from table 'eaDepreciationClass' into a DataSet using an open SqlConnection.
    ''' The DataSet returned has no keys defined on its table, and is not related to any existing DataTables or Relations.
    ''' </summary>
	Friend Shared Function GetDataSetSort( _
			ByVal strOrderBy As String, _
			ByVal scConnection As SqlConnection) As DataSet
		
		' The whole table in the validated sort order, in a DataSet, on the caller's connection.
		GetDataSetSort = Nothing
		
		Try
			strOrderBy = BuildOrderBy(strOrderBy)
			Dim sSQL As String = "SELECT [DepreciationClassID], [DepreciationClassName], [DepreciationClassMethodID], [DepreciationClassPercentage], [DepreciationClassYears], [DepreciationClassMonths] FROM [eaDepreciationClass] ORDER BY " & strOrderBy
			
			Using scCommand As New SqlCommand(sSQL, scConnection)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					GetDataSetSort = New DataSet()
					sdaAdapter.Fill(GetDataSetSort, "eaDepreciationClass")
				End Using
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.GetDataSet: Error retrieving data from table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Function
	
    ''' <summary>
    ''' Retrieve all (appropriate) records from table 'eaDepreciationClass' using a filter into a DataSet using an open SqlConnection.
    ''' The DataSet returned has no keys defined on its table, and is not related to any existing DataTables or Relations.
    ''' </summary>
	Friend Shared Function GetDataSet( _
			ByVal scConnection As SqlConnection, _
			ByVal ParamArray aspParams As SqlParameter()) As DataSet
		
		' Equality filters into a DataSet on the caller's connection.
		GetDataSet = Nothing
		
		Try
			Dim sSQL As String = "SELECT [DepreciationClassID], [DepreciationClassName], " &	"[DepreciationClassMethodID], " &	"[DepreciationClassPercentage], " &	"[DepreciationClassYears], " &	"[DepreciationClassMonths] " & 		"FROM [eaDepreciationClass]"
		
			Dim arlParams As New List(Of String)
			' Build a list of filters.
			For Each param As SqlParameter In aspParams
				If Not param.ParameterName.StartsWith("@") Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				End If
				arlParams.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
			Next
			' Add filters to SELECT statement.
			If arlParams.Count > 0 Then
				sSQL &= " WHERE " & Join(arlParams.ToArray, " AND ")
			End If
			
			Using scCommand As New SqlCommand(sSQL, scConnection)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					GetDataSet = New DataSet()
					sdaAdapter.Fill(GetDataSet, "eaDepreciationClass")
				End Using
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.GetDataSet: Error retrieving data from table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Function
	
    ''' <summary>
    ''' Retrieve all (appropriate) records from table 'eaDepreciationClass' using a filter into a DataSet using an open SqlConnection.
    ''' The DataSet returned has no keys defined on its table, and is not related to any existing DataTables or Relations.
    ''' </summary>
	Friend Shared Function GetDataSetSort( _
			ByVal strOrderBy As String, _
			ByVal scConnection As SqlConnection, _
			ByVal ParamArray aspParams As SqlParameter()) As DataSet
		
		' Equality filters plus a validated sort into a DataSet on the caller's connection.
		GetDataSetSort = Nothing
		
		Try
			strOrderBy = BuildOrderBy(strOrderBy)
			Dim sSQL As String = "SELECT [DepreciationClassID], [DepreciationClassName], " &	"[DepreciationClassMethodID], " &	"[DepreciationClassPercentage], " &	"[DepreciationClassYears], " &	"[DepreciationClassMonths] " & 		"FROM [eaDepreciationClass]"
		
			Dim arlParams As New List(Of String)
			' Build a list of filters.
			For Each param As SqlParameter In aspParams
				If Not param.ParameterName.StartsWith("@") Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				End If
				arlParams.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
			Next
			' Add filters to SELECT statement.
			If arlParams.Count > 0 Then
				sSQL &= " WHERE " & Join(arlParams.ToArray, " AND ")
			End If
			sSQL &= " ORDER BY " & strOrderBy
			
			Using scCommand As New SqlCommand(sSQL, scConnection)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					GetDataSetSort = New DataSet()
					sdaAdapter.Fill(GetDataSetSort, "eaDepreciationClass")
				End Using
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.GetDataSet: Error retrieving data from table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Function
	
    ''' <summary>
    ''' Retrieve all (appropriate) records from table 'eaDepreciationClass' using a filter into a DataSet using an open SqlConnection.
    ''' The DataSet returned has no keys defined on its table, and is not related to any existing DataTables or Relations.
    ''' </summary>
	Friend Shared Function GetDataSetLike( _
			ByVal scConnection As SqlConnection, _
			ByVal ParamArray aspParams As SqlParameter()) As DataSet
		
		' LIKE filters into a DataSet on the caller's connection.
		GetDataSetLike = Nothing
		
		Try
			Dim sSQL As String = "SELECT [DepreciationClassID], [DepreciationClassName], " &	"[DepreciationClassMethodID], " &	"[DepreciationClassPercentage], " &	"[DepreciationClassYears], " &	"[DepreciationClassMonths] " & 		"FROM [eaDepreciationClass]"
		
			Dim arlParams As New List(Of String)
			' Build a list of filters.
			For Each param As SqlParameter In aspParams
				If Not param.ParameterName.StartsWith("@") Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				End If
				If TypeOf param.Value Is String Then
					arlParams.Add("[" & param.ParameterName.Trim("@"c) & "] LIKE " & param.ParameterName)
				Else
					arlParams.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
				End If

			Next
			' Add filters to SELECT statement.
			If arlParams.Count > 0 Then
				sSQL &= " WHERE " & Join(arlParams.ToArray, " AND ")
			End If
			
			Using scCommand As New SqlCommand(sSQL, scConnection)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					GetDataSetLike = New DataSet()
					sdaAdapter.Fill(GetDataSetLike, "eaDepreciationClass")
				End Using
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.GetDataSet: Error retrieving data from table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Function
	
    ''' <summary>
    ''' Retrieve all (appropriate) records from table 'eaDepreciationClass' using a filter into a DataSet using an open SqlConnection.
    ''' The DataSet returned has no keys defined on its table, and is not related to any existing DataTables or Relations.
    ''' </summary>
	Friend Shared Function GetDataSetLikeSort( _
			ByVal strOrderBy As String, _
			ByVal scConnection As SqlConnection, _
			ByVal ParamArray aspParams As SqlParameter()) As DataSet
		
		' LIKE filters plus a validated sort into a DataSet on the caller's connection.
		GetDataSetLikeSort = Nothing
		
		Try
			strOrderBy = BuildOrderBy(strOrderBy)
			Dim sSQL As String = "SELECT [DepreciationClassID], [DepreciationClassName], " &	"[DepreciationClassMethodID], " &	"[DepreciationClassPercentage], " &	"[DepreciationClassYears], " &	"[DepreciationClassMonths] " & 		"FROM [eaDepreciationClass]"
		
			Dim arlParams As New List(Of String)
			' Build a list of filters.
			For Each param As SqlParameter In aspParams
				If Not param.ParameterName.StartsWith("@") Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				End If
				If TypeOf param.Value Is String Then
					arlParams.Add("[" & param.ParameterName.Trim("@"c) & "] LIKE " & param.ParameterName)
				Else
					arlParams.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
				End If
			Next
			' Add filters to SELECT statement.
			If arlParams.Count > 0 Then
				sSQL &= " WHERE " & Join(arlParams.ToArray, " AND ")
			End If
			sSQL &= " ORDER BY " & strOrderBy
			
			Using scCommand As New SqlCommand(sSQL, scConnection)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					GetDataSetLikeSort = New DataSet()
					sdaAdapter.Fill(GetDataSetLikeSort, "eaDepreciationClass")
				End Using
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.GetDataSet: Error retrieving data from table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Function
	
    ''' <summary>
    ''' Retrieve a record from table 'eaDepreciationClass' into a DataSet using an open SqlConnection.
    ''' The DataSet returned has no keys defined on its table, and is not related to any existing DataTables or Relations.
    ''' </summary>
	Friend Shared Function GetDataSet( _
			ByVal scConnection As SqlConnection, _
			ByVal lngDepreciationClassID As Long) As DataSet
		
		' Looks up one ID into a DataSet on the caller's connection. A missing ID leaves the table
		' empty.
		GetDataSet = Nothing
		
		Try
			Dim sSQL As String = "SELECT [DepreciationClassID], [DepreciationClassName], [DepreciationClassMethodID], [DepreciationClassPercentage], [DepreciationClassYears], [DepreciationClassMonths] FROM [eaDepreciationClass] WHERE [DepreciationClassID] = @DepreciationClassID"
			
			Using scCommand As New SqlCommand(sSQL, scConnection)
				scCommand.Parameters.AddWithValue("@DepreciationClassID", lngDepreciationClassID)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					GetDataSet = New DataSet()
					sdaAdapter.Fill(GetDataSet, "eaDepreciationClass")
				End Using
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.GetDataSet: Error retrieving data from table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Function
	
    ''' <summary>
    ''' Retrieve a record from table 'eaDepreciationClass' into a DataSet using an open SqlConnection.
    ''' The DataSet returned has no keys defined on its table, and is not related to any existing DataTables or Relations.
    ''' </summary>
	Friend Shared Function GetDataSetSort( _
			ByVal strOrderBy As String, _
			ByVal scConnection As SqlConnection, _
			ByVal lngDepreciationClassID As Long) As DataSet
		
		' Looks up one ID with a validated sort into a DataSet on the caller's connection.
		GetDataSetSort = Nothing
		
		Try
			strOrderBy = BuildOrderBy(strOrderBy)
			Dim sSQL As String = "SELECT [DepreciationClassID], [DepreciationClassName], [DepreciationClassMethodID], [DepreciationClassPercentage], [DepreciationClassYears], [DepreciationClassMonths] FROM [eaDepreciationClass] WHERE [DepreciationClassID] = @DepreciationClassID ORDER BY " & strOrderBy
			
			Using scCommand As New SqlCommand(sSQL, scConnection)
				scCommand.Parameters.AddWithValue("@DepreciationClassID", lngDepreciationClassID)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					GetDataSetSort = New DataSet()
					sdaAdapter.Fill(GetDataSetSort, "eaDepreciationClass")
				End Using
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.GetDataSet: Error retrieving data from table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Function
	
    ''' <summary>
    ''' Retrieve a record from table 'eaDepreciationClass' into a DataSet using an open SqlConnection.
    ''' The DataSet returned has no keys defined on its table, and is not related to any existing DataTables or Relations.
    ''' </summary>
	Friend Shared Function GetRecord( _
			ByVal scConnection As SqlConnection, _
			ByVal lngDepreciationClassID As Long) As DataSet
		
		' Same as GetDataSet with an ID on the caller's connection.
		GetRecord = Nothing
		
		Try
			Dim sSQL As String = "SELECT [DepreciationClassID], [DepreciationClassName], [DepreciationClassMethodID], [DepreciationClassPercentage], [DepreciationClassYears], [DepreciationClassMonths] FROM [eaDepreciationClass] WHERE [DepreciationClassID] = @DepreciationClassID"
			
			Using scCommand As New SqlCommand(sSQL, scConnection)
				scCommand.Parameters.AddWithValue("@DepreciationClassID", lngDepreciationClassID)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					GetRecord = New DataSet()
					sdaAdapter.Fill(GetRecord, "eaDepreciationClass")
				End Using
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.GetRecord: Error retrieving data from table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Function
	
    ''' <summary>
    ''' Retrieve a record from table 'eaDepreciationClass' into a DataSet using an open SqlConnection.
    ''' The DataSet returned has no keys defined on its table, and is not related to any existing DataTables or Relations.
    ''' </summary>
	Friend Shared Function GetRecord( _
			ByVal scConnection As SqlConnection, _
			ByVal ParamArray aspParams As SqlParameter()) As DataSet
		
		' Same as GetDataSet with equality filters on the caller's connection.
		GetRecord = Nothing
		
		Try
			Dim sSQL As String = "SELECT [DepreciationClassID], [DepreciationClassName], " &	"[DepreciationClassMethodID], " &	"[DepreciationClassPercentage], " &	"[DepreciationClassYears], " &	"[DepreciationClassMonths] " & 		"FROM [eaDepreciationClass]"
		
			Dim arlParams As New List(Of String)
			' Build a list of filters.
			For Each param As SqlParameter In aspParams
				If Not param.ParameterName.StartsWith("@") Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				End If
				arlParams.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
			Next
			' Add filters to SELECT statement.
			If arlParams.Count > 0 Then
				sSQL &= " WHERE " & Join(arlParams.ToArray, " AND ")
			End If
			
			Using scCommand As New SqlCommand(sSQL, scConnection)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					GetRecord = New DataSet()
					sdaAdapter.Fill(GetRecord, "eaDepreciationClass")
				End Using
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.GetRecord: Error retrieving data from table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Function
	
    ''' <summary>
    ''' Retrieve a record from table 'eaDepreciationClass' into a DataSet using an open SqlConnection.
    ''' The DataSet returned has no keys defined on its table, and is not related to any existing DataTables or Relations.
    ''' </summary>
	Friend Shared Function GetRecordLike( _
			ByVal scConnection As SqlConnection, _
			ByVal ParamArray aspParams As SqlParameter()) As DataSet
		
		' Same as GetDataSetLike on the caller's connection.
		GetRecordLike = Nothing
		
		Try
			Dim sSQL As String = "SELECT [DepreciationClassID], [DepreciationClassName], " &	"[DepreciationClassMethodID], " &	"[DepreciationClassPercentage], " &	"[DepreciationClassYears], " &	"[DepreciationClassMonths] " & 		"FROM [eaDepreciationClass]"
		
			Dim arlParams As New List(Of String)
			' Build a list of filters.
			For Each param As SqlParameter In aspParams
				If Not param.ParameterName.StartsWith("@") Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				End If
				If TypeOf param.Value Is String Then
					arlParams.Add("[" & param.ParameterName.Trim("@"c) & "] LIKE " & param.ParameterName)
				Else
					arlParams.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
				End If

			Next
			' Add filters to SELECT statement.
			If arlParams.Count > 0 Then
				sSQL &= " WHERE " & Join(arlParams.ToArray, " AND ")
			End If
			
			Using scCommand As New SqlCommand(sSQL, scConnection)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					GetRecordLike = New DataSet()
					sdaAdapter.Fill(GetRecordLike, "eaDepreciationClass")
				End Using
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.GetRecord: Error retrieving data from table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Function
	
#End Region

#Region " GetDataRow "
	
    ''' <summary>
    ''' Retrieve the first record from table 'eaDepreciationClass' into a DataRow within an exisiting SqlTransaction.
    ''' </summary>
	Friend Shared Function GetDataRow( _
			ByVal scConnection As SqlConnection, _
			ByVal stTransaction As SqlTransaction) As DataRow
		
		' Reads inside stTransaction, so the result includes rows the caller has inserted or
		' changed but not yet committed. stTransaction must belong to scConnection.
		GetDataRow = Nothing
		
		Try
			Dim sSQL As String = "SELECT [DepreciationClassID], [DepreciationClassName], [DepreciationClassMethodID], [DepreciationClassPercentage], [DepreciationClassYears], [DepreciationClassMonths] FROM [eaDepreciationClass]"
			
			Using scCommand As New SqlCommand(sSQL, scConnection, stTransaction)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					Using dt As New DataTable("eaDepreciationClass")
						sdaAdapter.Fill(dt)
						' Did we find a record?
						If dt.Rows.Count > 0 Then
							GetDataRow = dt.Rows(0)
						End If
					End Using
				End Using
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.GetDataRow: Error retrieving data from table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Function
	
    ''' <summary>
    ''' Retrieve the first record from table 'eaDepreciationClass' using a filter into a DataRow within an exisiting SqlTransaction.
    ''' </summary>
	Friend Shared Function GetDataRow( _
			ByVal scConnection As SqlConnection, _
			ByVal stTransaction As SqlTransaction, _
			ByVal ParamArray aspParams As SqlParameter()) As DataRow
		
		' Equality filters inside the caller's transaction. Returns Nothing when nothing matches.
		GetDataRow = Nothing
		
		Try
			Dim sSQL As String = "SELECT [DepreciationClassID], [DepreciationClassName], " &	"[DepreciationClassMethodID], " &	"[DepreciationClassPercentage], " &	"[DepreciationClassYears], " &	"[DepreciationClassMonths] " & 		"FROM [eaDepreciationClass]"
		
			Dim arlParams As New List(Of String)
			' Build a list of filters.
			For Each param As SqlParameter In aspParams
				If Not param.ParameterName.StartsWith("@") Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				End If
				arlParams.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
			Next
			' Add filters to SELECT statement.
			If arlParams.Count > 0 Then
				sSQL &= " WHERE " & Join(arlParams.ToArray, " AND ")
			End If
			
			Using scCommand As New SqlCommand(sSQL, scConnection, stTransaction)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					Using dt As New DataTable("eaDepreciationClass")
						sdaAdapter.Fill(dt)
						' Did we find a record?
						If dt.Rows.Count > 0 Then
							GetDataRow = dt.Rows(0)
						End If
					End Using
				End Using
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.GetDataRow: Error retrieving data from table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Function
	
    ''' <summary>
    ''' Retrieve the first record from table 'eaDepreciationClass' using a filter into a DataRow within an exisiting SqlTransaction.
    ''' </summary>
	Friend Shared Function GetDataRowLike( _
			ByVal scConnection As SqlConnection, _
			ByVal stTransaction As SqlTransaction, _
			ByVal ParamArray aspParams As SqlParameter()) As DataRow
		
		' LIKE filters inside the caller's transaction. Only the first match is returned.
		GetDataRowLike = Nothing
		
		Try
			Dim sSQL As String = "SELECT [DepreciationClassID], [DepreciationClassName], " &	"[DepreciationClassMethodID], " &	"[DepreciationClassPercentage], " &	"[DepreciationClassYears], " &	"[DepreciationClassMonths] " & 		"FROM [eaDepreciationClass]"
		
			Dim arlParams As New List(Of String)
			' Build a list of filters.
			For Each param As SqlParameter In aspParams
				If Not param.ParameterName.StartsWith("@") Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				End If
				If TypeOf param.Value Is String Then
					arlParams.Add("[" & param.ParameterName.Trim("@"c) & "] LIKE " & param.ParameterName)
				Else
					arlParams.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
				End If

			Next
			' Add filters to SELECT statement.
			If arlParams.Count > 0 Then
				sSQL &= " WHERE " & Join(arlParams.ToArray, " AND ")
			End If
			
			Using scCommand As New SqlCommand(sSQL, scConnection, stTransaction)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					Using dt As New DataTable("eaDepreciationClass")
						sdaAdapter.Fill(dt)
						' Did we find a record?
						If dt.Rows.Count > 0 Then
							GetDataRowLike = dt.Rows(0)
						End If
					End Using
				End Using
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.GetDataRow: Error retrieving data from table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Function
	
    ''' <summary>
    ''' Retrieve a record from table 'eaDepreciationClass' into a DataRow within an exisiting SqlTransaction.
    ''' </summary>
	Friend Shared Function GetDataRow( _
			ByVal scConnection As SqlConnection, _
			ByVal stTransaction As SqlTransaction, _
			ByVal lngDepreciationClassID As Long) As DataRow
		
		' Looks up one ID inside the caller's transaction, which sees the caller's uncommitted
		' changes to that row.
		GetDataRow = Nothing
		
		Try
			Dim sSQL As String = "SELECT [DepreciationClassID], [DepreciationClassName], [DepreciationClassMethodID], [DepreciationClassPercentage], [DepreciationClassYears], [DepreciationClassMonths] FROM [eaDepreciationClass] WHERE [DepreciationClassID] = @DepreciationClassID"
			
			Using scCommand As New SqlCommand(sSQL, scConnection, stTransaction)
				scCommand.Parameters.AddWithValue("@DepreciationClassID", lngDepreciationClassID)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					Using dt As New DataTable("eaDepreciationClass")
						sdaAdapter.Fill(dt)
						' Did we find a record?
						If dt.Rows.Count > 0 Then
							GetDataRow = dt.Rows(0)
						End If
					End Using
				End Using
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.GetDataRow: Error retrieving data from table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Function
	
#End Region

#Region " GetDataTable "
	
    ''' <summary>
    ''' Retrieve all (appropriate) records from table 'eaDepreciationClass' into a DataTable within an exisiting SqlTransaction.
    ''' The DataTable returned has no key defined on it, and is not related to any existing DataTables.
    ''' </summary>
	Friend Shared Function GetDataTable( _
			ByVal scConnection As SqlConnection, _
			ByVal stTransaction As SqlTransaction) As DataTable
		
		' The whole table as seen from inside the caller's transaction.
		GetDataTable = Nothing
		
		Try
			Dim sSQL As String = "SELECT [DepreciationClassID], [DepreciationClassName], [DepreciationClassMethodID], [DepreciationClassPercentage], [DepreciationClassYears], [DepreciationClassMonths] FROM [eaDepreciationClass]"
			
			Using scCommand As New SqlCommand(sSQL, scConnection, stTransaction)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					GetDataTable = New DataTable("eaDepreciationClass")
					sdaAdapter.Fill(GetDataTable)
				End Using
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.GetDataTable: Error retrieving data from table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Function
	
    ''' <summary>
    ''' Retrieve all (appropriate) records from table 'eaDepreciationClass' into a DataTable within an exisiting SqlTransaction.
    ''' The DataTable returned has no key defined on it, and is not related to any existing DataTables.
    ''' </summary>
	Friend Shared Function GetDataTableSort( _
			ByVal strOrderBy As String, _
			ByVal scConnection As SqlConnection, _
			ByVal stTransaction As SqlTransaction) As DataTable
		
		' The sort is validated before the command is built, so a bad sort does not run anything
		' in the transaction.
		GetDataTableSort = Nothing
		
		Try
			strOrderBy = BuildOrderBy(strOrderBy)
			Dim sSQL As String = "SELECT [DepreciationClassID], [DepreciationClassName], [DepreciationClassMethodID], [DepreciationClassPercentage], [DepreciationClassYears], [DepreciationClassMonths] FROM [eaDepreciationClass] ORDER BY " & strOrderBy
			
			Using scCommand As New SqlCommand(sSQL, scConnection, stTransaction)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					GetDataTableSort = New DataTable("eaDepreciationClass")
					sdaAdapter.Fill(GetDataTableSort)
				End Using
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.GetDataTable: Error retrieving data from table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Function
	
    ''' <summary>
    ''' Retrieve all (appropriate) records from table 'eaDepreciationClass' using a filter into a DataTable within an exisiting SqlTransaction.
    ''' The DataTable returned has no key defined on it, and is not related to any existing DataTables.
    ''' </summary>
	Friend Shared Function GetDataTable( _
			ByVal scConnection As SqlConnection, _
			ByVal stTransaction As SqlTransaction, _
			ByVal ParamArray aspParams As SqlParameter()) As DataTable
		
		' Equality filters inside the caller's transaction.
		GetDataTable = Nothing
		
		Try
			Dim sSQL As String = "SELECT [DepreciationClassID], [DepreciationClassName], " &	"[DepreciationClassMethodID], " &	"[DepreciationClassPercentage], " &	"[DepreciationClassYears], " &	"[DepreciationClassMonths] " & 		"FROM [eaDepreciationClass]"
		
			Dim arlParams As New List(Of String)
			' Build a list of filters.
			For Each param As SqlParameter In aspParams
				If Not param.ParameterName.StartsWith("@") Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				End If
				arlParams.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
			Next
			' Add filters to SELECT statement.
			If arlParams.Count > 0 Then
				sSQL &= " WHERE " & Join(arlParams.ToArray, " AND ")
			End If
			
			Using scCommand As New SqlCommand(sSQL, scConnection, stTransaction)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					GetDataTable = New DataTable("eaDepreciationClass")
					sdaAdapter.Fill(GetDataTable)
				End Using
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.GetDataTable: Error retrieving data from table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Function
	
    ''' <summary>
    ''' Retrieve all (appropriate) records from table 'eaDepreciationClass' using a filter into a DataTable within an exisiting SqlTransaction.
    ''' The DataTable returned has no key defined on it, and is not related to any existing DataTables.
    ''' </summary>
	Friend Shared Function GetDataTableSort( _
			ByVal strOrderBy As String, _
			ByVal scConnection As SqlConnection, _
			ByVal stTransaction As SqlTransaction, _
			ByVal ParamArray aspParams As SqlParameter()) As DataTable
		
		' Equality filters plus a validated sort inside the caller's transaction.
		GetDataTableSort = Nothing
		
		Try
			strOrderBy = BuildOrderBy(strOrderBy)
			Dim sSQL As String = "SELECT [DepreciationClassID], [DepreciationClassName], " &	"[DepreciationClassMethodID], " &	"[DepreciationClassPercentage], " &	"[DepreciationClassYears], " &	"[DepreciationClassMonths] " & 		"FROM [eaDepreciationClass]"
		
			Dim arlParams As New List(Of String)
			' Build a list of filters.
			For Each param As SqlParameter In aspParams
				If Not param.ParameterName.StartsWith("@") Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				End If
				arlParams.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
			Next
			' Add filters to SELECT statement.
			If arlParams.Count > 0 Then
				sSQL &= " WHERE " & Join(arlParams.ToArray, " AND ")
			End If
			sSQL &= " ORDER BY " & strOrderBy
			
			Using scCommand As New SqlCommand(sSQL, scConnection, stTransaction)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					GetDataTableSort = New DataTable("eaDepreciationClass")
					sdaAdapter.Fill(GetDataTableSort)
				End Using
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.GetDataTable: Error retrieving data from table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Function
	
    ''' <summary>
    ''' Retrieve all (appropriate) records from table 'eaDepreciationClass' using a filter into a DataTable within an exisiting SqlTransaction.
    ''' The DataTable returned has no key defined on it, and is not related to any existing DataTables.
    ''' </summary>
	Friend Shared Function GetDataTableLike( _
			ByVal scConnection As SqlConnection, _
			ByVal stTransaction As SqlTransaction, _
			ByVal ParamArray aspParams As SqlParameter()) As DataTable
		
		' LIKE filters inside the caller's transaction.
		GetDataTableLike = Nothing
		
		Try
			Dim sSQL As String = "SELECT [DepreciationClassID], [DepreciationClassName], " &	"[DepreciationClassMethodID], " &	"[DepreciationClassPercentage], " &	"[DepreciationClassYears], " &	"[DepreciationClassMonths] " & 		"FROM [eaDepreciationClass]"
		
			Dim arlParams As New List(Of String)
			' Build a list of filters.
			For Each param As SqlParameter In aspParams
				If Not param.ParameterName.StartsWith("@") Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				End If
				If TypeOf param.Value Is String Then
					arlParams.Add("[" & param.ParameterName.Trim("@"c) & "] LIKE " & param.ParameterName)
				Else
					arlParams.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
				End If

			Next
			' Add filters to SELECT statement.
			If arlParams.Count > 0 Then
				sSQL &= " WHERE " & Join(arlParams.ToArray, " AND ")
			End If
			
			Using scCommand As New SqlCommand(sSQL, scConnection, stTransaction)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					GetDataTableLike = New DataTable("eaDepreciationClass")
					sdaAdapter.Fill(GetDataTableLike)
				End Using
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.GetDataTable: Error retrieving data from table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Function
	
    ''' <summary>
    ''' Retrieve all (appropriate) records from table 'eaDepreciationClass' using a filter into a DataTable within an exisiting SqlTransaction.
    ''' The DataTable returned has no key defined on it, and is not related to any existing DataTables.
    ''' </summary>
	Friend Shared Function GetDataTableLikeSort( _
			ByVal strOrderBy As String, _
			ByVal scConnection As SqlConnection, _
			ByVal stTransaction As SqlTransaction, _
			ByVal ParamArray aspParams As SqlParameter()) As DataTable
		
		' LIKE filters plus a validated sort inside the caller's transaction.
		GetDataTableLikeSort = Nothing
		
		Try
			strOrderBy = BuildOrderBy(strOrderBy)
			Dim sSQL As String = "SELECT [DepreciationClassID], [DepreciationClassName], " &	"[DepreciationClassMethodID], " &	"[DepreciationClassPercentage], " &	"[DepreciationClassYears], " &	"[DepreciationClassMonths] " & 		"FROM [eaDepreciationClass]"
		
			Dim arlParams As New List(Of String)
			' Build a list of filters.
			For Each param As SqlParameter In aspParams
				If Not param.ParameterName.StartsWith("@") Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				End If
				If TypeOf param.Value Is String Then
					arlParams.Add("[" & param.ParameterName.Trim("@"c) & "] LIKE " & param.ParameterName)
				Else
					arlParams.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
				End If
			Next
			' Add filters to SELECT statement.
			If arlParams.Count > 0 Then
				sSQL &= " WHERE " & Join(arlParams.ToArray, " AND ")
			End If
			sSQL &= " ORDER BY " & strOrderBy
			
			Using scCommand As New SqlCommand(sSQL, scConnection, stTransaction)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					GetDataTableLikeSort = New DataTable("eaDepreciationClass")
					sdaAdapter.Fill(GetDataTableLikeSort)
				End Using
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.GetDataTable: Error retrieving data from table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Function
	
    ''' <summary>
    ''' Retrieve a record from table 'eaDepreciationClass' into a DataTable within an exisiting SqlTransaction.
    ''' The DataTable returned has no key defined on it, and is not related to any existing DataTables.
    ''' </summary>
	Friend Shared Function GetDataTable( _
			ByVal scConnection As SqlConnection, _
			ByVal stTransaction As SqlTransaction, _
			ByVal lngDepreciationClassID As Long) As DataTable
		
		' Looks up one ID inside the caller's transaction. A missing ID gives an empty table.
		GetDataTable = Nothing
		
		Try
			Dim sSQL As String = "SELECT [DepreciationClassID], [DepreciationClassName], [DepreciationClassMethodID], [DepreciationClassPercentage], [DepreciationClassYears], [DepreciationClassMonths] FROM [eaDepreciationClass] WHERE [DepreciationClassID] = @DepreciationClassID"
			
			Using scCommand As New SqlCommand(sSQL, scConnection, stTransaction)
				scCommand.Parameters.AddWithValue("@DepreciationClassID", lngDepreciationClassID)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					GetDataTable = New DataTable("eaDepreciationClass")
					sdaAdapter.Fill(GetDataTable)
				End Using
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.GetDataTable: Error retrieving data from table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Function
	
    ''' <summary>
    ''' Retrieve a record from table 'eaDepreciationClass' into a DataTable within an exisiting SqlTransaction.
    ''' The DataTable returned has no key defined on it, and is not related to any existing DataTables.
    ''' </summary>
	Friend Shared Function GetDataTableSort( _
			ByVal strOrderBy As String, _
			ByVal scConnection As SqlConnection, _
			ByVal stTransaction As SqlTransaction, _
			ByVal lngDepreciationClassID As Long) As DataTable
		
		' Looks up one ID with a validated sort inside the caller's transaction.
		GetDataTableSort = Nothing
		
		Try
			strOrderBy = BuildOrderBy(strOrderBy)
			Dim sSQL As String = "SELECT [DepreciationClassID], [DepreciationClassName], [DepreciationClassMethodID], [DepreciationClassPercentage], [DepreciationClassYears], [DepreciationClassMonths] FROM [eaDepreciationClass] WHERE [DepreciationClassID] = @DepreciationClassID ORDER BY " & strOrderBy
			
			Using scCommand As New SqlCommand(sSQL, scConnection, stTransaction)
				scCommand.Parameters.AddWithValue("@DepreciationClassID", lngDepreciationClassID)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					GetDataTableSort = New DataTable("eaDepreciationClass")
					sdaAdapter.Fill(GetDataTableSort)
				End Using
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.GetDataTable: Error retrieving data from table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Function
	
#End Region

#Region " GetDataSet "
	
    ''' <summary>
    ''' Retrieve all (appropriate) records from table 'eaDepreciationClass' into a DataSet within an exisiting SqlTransaction.
    ''' The DataSet returned has no keys defined on its table, and is not related to any existing DataTables or Relations.
    ''' </summary>
	Friend Shared Function GetDataSet( _
			ByVal scConnection As SqlConnection, _
			ByVal stTransaction As SqlTransaction) As DataSet
		
		' Fills a DataSet table named "eaDepreciationClass" inside the caller's transaction.
		GetDataSet = Nothing
		
		Try
			Dim sSQL As String = "SELECT [DepreciationClassID], [DepreciationClassName], [DepreciationClassMethodID], [DepreciationClassPercentage], [DepreciationClassYears], [DepreciationClassMonths] FROM [eaDepreciationClass]"
			
			Using scCommand As New SqlCommand(sSQL, scConnection, stTransaction)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					GetDataSet = New DataSet()
					sdaAdapter.Fill(GetDataSet, "eaDepreciationClass")
				End Using
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.GetDataSet: Error retrieving data from table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Function
	
    ''' <summary>
    ''' Retrieve all (appropriate) records from table 'eaDepreciationClass' into a DataSet within an exisiting SqlTransaction.
    ''' The DataSet returned has no keys defined on its table, and is not related to any existing DataTables or Relations.
    ''' </summary>
	Friend Shared Function GetDataSetSort( _
			ByVal strOrderBy As String, _
			ByVal scConnection As SqlConnection, _
			ByVal stTransaction As SqlTransaction) As DataSet
		
		' The whole table in the validated sort order, in a DataSet, inside the caller's
		' transaction.
		GetDataSetSort = Nothing
		
		Try
			strOrderBy = BuildOrderBy(strOrderBy)
			Dim sSQL As String = "SELECT [DepreciationClassID], [DepreciationClassName], [DepreciationClassMethodID], [DepreciationClassPercentage], [DepreciationClassYears], [DepreciationClassMonths] FROM [eaDepreciationClass] ORDER BY " & strOrderBy
			
			Using scCommand As New SqlCommand(sSQL, scConnection, stTransaction)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					GetDataSetSort = New DataSet()
					sdaAdapter.Fill(GetDataSetSort, "eaDepreciationClass")
				End Using
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.GetDataSet: Error retrieving data from table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Function
	
    ''' <summary>
    ''' Retrieve all (appropriate) records from table 'eaDepreciationClass' using a filter into a DataSet within an exisiting SqlTransaction.
    ''' The DataSet returned has no keys defined on its table, and is not related to any existing DataTables or Relations.
    ''' </summary>
	Friend Shared Function GetDataSet( _
			ByVal scConnection As SqlConnection, _
			ByVal stTransaction As SqlTransaction, _
			ByVal ParamArray aspParams As SqlParameter()) As DataSet
		
		' Equality filters into a DataSet inside the caller's transaction.
		GetDataSet = Nothing
		
		Try
			Dim sSQL As String = "SELECT [DepreciationClassID], [DepreciationClassName], " &	"[DepreciationClassMethodID], " &	"[DepreciationClassPercentage], " &	"[DepreciationClassYears], " &	"[DepreciationClassMonths] " & 		"FROM [eaDepreciationClass]"
		
			Dim arlParams As New List(Of String)
			' Build a list of filters.
			For Each param As SqlParameter In aspParams
				If Not param.ParameterName.StartsWith("@") Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				End If
				arlParams.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
			Next
			' Add filters to SELECT statement.
			If arlParams.Count > 0 Then
				sSQL &= " WHERE " & Join(arlParams.ToArray, " AND ")
			End If
			
			Using scCommand As New SqlCommand(sSQL, scConnection, stTransaction)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					GetDataSet = New DataSet()
					sdaAdapter.Fill(GetDataSet, "eaDepreciationClass")
				End Using
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.GetDataSet: Error retrieving data from table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Function
	
    ''' <summary>
    ''' Retrieve all (appropriate) records from table 'eaDepreciationClass' using a filter into a DataSet within an exisiting SqlTransaction.
    ''' The DataSet returned has no keys defined on its table, and is not related to any existing DataTables or Relations.
    ''' </summary>
	Friend Shared Function GetDataSetSort( _
			ByVal strOrderBy As String, _
			ByVal scConnection As SqlConnection, _
			ByVal stTransaction As SqlTransaction, _
			ByVal ParamArray aspParams As SqlParameter()) As DataSet
		
		' Equality filters plus a validated sort into a DataSet inside the caller's transaction.
		GetDataSetSort = Nothing
		
		Try
			strOrderBy = BuildOrderBy(strOrderBy)
			Dim sSQL As String = "SELECT [DepreciationClassID], [DepreciationClassName], " &	"[DepreciationClassMethodID], " &	"[DepreciationClassPercentage], " &	"[DepreciationClassYears], " &	"[DepreciationClassMonths] " & 		"FROM [eaDepreciationClass]"
		
			Dim arlParams As New List(Of String)
			' Build a list of filters.
			For Each param As SqlParameter In aspParams
				If Not param.ParameterName.StartsWith("@") Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				End If
				arlParams.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
			Next
			' Add filters to SELECT statement.
			If arlParams.Count > 0 Then
				sSQL &= " WHERE " & Join(arlParams.ToArray, " AND ")
			End If
			sSQL &= " ORDER BY " & strOrderBy
			
			Using scCommand As New SqlCommand(sSQL, scConnection, stTransaction)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					GetDataSetSort = New DataSet()
					sdaAdapter.Fill(GetDataSetSort, "eaDepreciationClass")
				End Using
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.GetDataSet: Error retrieving data from table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Function
	
    ''' <summary>
    ''' Retrieve all (appropriate) records from table 'eaDepreciationClass' using a filter into a DataSet within an exisiting SqlTransaction.
    ''' The DataSet returned has no keys defined on its table, and is not related to any existing DataTables or Relations.
    ''' </summary>
	Friend Shared Function GetDataSetLike( _
			ByVal scConnection As SqlConnection, _
			ByVal stTransaction As SqlTransaction, _
			ByVal ParamArray aspParams As SqlParameter()) As DataSet
		
		' LIKE filters into a DataSet inside the caller's transaction.
		GetDataSetLike = Nothing
		
		Try
			Dim sSQL As String = "SELECT [DepreciationClassID], [DepreciationClassName], " &	"[DepreciationClassMethodID], " &	"[DepreciationClassPercentage], " &	"[DepreciationClassYears], " &	"[DepreciationClassMonths] " & 		"FROM [eaDepreciationClass]"
		
			Dim arlParams As New List(Of String)
			' Build a list of filters.
			For Each param As SqlParameter In aspParams
				If Not param.ParameterName.StartsWith("@") Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				End If
				If TypeOf param.Value Is String Then
					arlParams.Add("[" & param.ParameterName.Trim("@"c) & "] LIKE " & param.ParameterName)
				Else
					arlParams.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
				End If

			Next
			' Add filters to SELECT statement.
			If arlParams.Count > 0 Then
				sSQL &= " WHERE " & Join(arlParams.ToArray, " AND ")
			End If
			
			Using scCommand As New SqlCommand(sSQL, scConnection, stTransaction)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					GetDataSetLike = New DataSet()
					sdaAdapter.Fill(GetDataSetLike, "eaDepreciationClass")
				End Using
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.GetDataSet: Error retrieving data from table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Function
	
    ''' <summary>
    ''' Retrieve all (appropriate) records from table 'eaDepreciationClass' using a filter into a DataSet within an exisiting SqlTransaction.
    ''' The DataSet returned has no keys defined on its table, and is not related to any existing DataTables or Relations.
    ''' </summary>
	Friend Shared Function GetDataSetLikeSort( _
			ByVal strOrderBy As String, _
			ByVal scConnection As SqlConnection, _
			ByVal stTransaction As SqlTransaction, _
			ByVal ParamArray aspParams As SqlParameter()) As DataSet
		
		' LIKE filters plus a validated sort into a DataSet inside the caller's transaction.
		GetDataSetLikeSort = Nothing
		
		Try
			strOrderBy = BuildOrderBy(strOrderBy)
			Dim sSQL As String = "SELECT [DepreciationClassID], [DepreciationClassName], " &	"[DepreciationClassMethodID], " &	"[DepreciationClassPercentage], " &	"[DepreciationClassYears], " &	"[DepreciationClassMonths] " & 		"FROM [eaDepreciationClass]"
		
			Dim arlParams As New List(Of String)
			' Build a list of filters.
			For Each param As SqlParameter In aspParams
				If Not param.ParameterName.StartsWith("@") Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				End If
				If TypeOf param.Value Is String Then
					arlParams.Add("[" & param.ParameterName.Trim("@"c) & "] LIKE " & param.ParameterName)
				Else
					arlParams.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
				End If
			Next
			' Add filters to SELECT statement.
			If arlParams.Count > 0 Then
				sSQL &= " WHERE " & Join(arlParams.ToArray, " AND ")
			End If
			sSQL &= " ORDER BY " & strOrderBy
			
			Using scCommand As New SqlCommand(sSQL, scConnection, stTransaction)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					GetDataSetLikeSort = New DataSet()
					sdaAdapter.Fill(GetDataSetLikeSort, "eaDepreciationClass")
				End Using
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.GetDataSet: Error retrieving data from table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Function
	
    ''' <summary>
    ''' Retrieve a record from table 'eaDepreciationClass' into a DataSet within an exisiting SqlTransaction.
    ''' The DataSet returned has no keys defined on its table, and is not related to any existing DataTables or Relations.
    ''' </summary>
	Friend Shared Function GetDataSet( _
			ByVal scConnection As SqlConnection, _
			ByVal stTransaction As SqlTransaction, _
			ByVal lngDepreciationClassID As Long) As DataSet
		
		' Looks up one ID into a DataSet inside the caller's transaction.
		GetDataSet = Nothing
		
		Try
			Dim sSQL As String = "SELECT [DepreciationClassID], [DepreciationClassName], [DepreciationClassMethodID], [DepreciationClassPercentage], [DepreciationClassYears], [DepreciationClassMonths] FROM [eaDepreciationClass] WHERE [DepreciationClassID] = @DepreciationClassID"
			
			Using scCommand As New SqlCommand(sSQL, scConnection, stTransaction)
				scCommand.Parameters.AddWithValue("@DepreciationClassID", lngDepreciationClassID)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					GetDataSet = New DataSet()
					sdaAdapter.Fill(GetDataSet, "eaDepreciationClass")
				End Using
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.GetDataSet: Error retrieving data from table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Function
	
    ''' <summary>
    ''' Retrieve a record from table 'eaDepreciationClass' into a DataSet within an exisiting SqlTransaction.
    ''' The DataSet returned has no keys defined on its table, and is not related to any existing DataTables or Relations.
    ''' </summary>
	Friend Shared Function GetRecord( _
			ByVal scConnection As SqlConnection, _
			ByVal stTransaction As SqlTransaction, _
			ByVal lngDepreciationClassID As Long) As DataSet
		
		' Same as GetDataSet with an ID inside the caller's transaction.
		GetRecord = Nothing
		
		Try
			Dim sSQL As String = "SELECT [DepreciationClassID], [DepreciationClassName], [DepreciationClassMethodID], [DepreciationClassPercentage], [DepreciationClassYears], [DepreciationClassMonths] FROM [eaDepreciationClass] WHERE [DepreciationClassID] = @DepreciationClassID"
			
			Using scCommand As New SqlCommand(sSQL, scConnection, stTransaction)
				scCommand.Parameters.AddWithValue("@DepreciationClassID", lngDepreciationClassID)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					GetRecord = New DataSet()
					sdaAdapter.Fill(GetRecord, "eaDepreciationClass")
				End Using
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.GetRecord: Error retrieving data from table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Function
	
    ''' <summary>
    ''' Retrieve a record from table 'eaDepreciationClass' into a DataSet within an exisiting SqlTransaction.
    ''' The DataSet returned has no keys defined on its table, and is not related to any existing DataTables or Relations.
    ''' </summary>
	Friend Shared Function GetRecord( _
			ByVal scConnection As SqlConnection, _
			ByVal stTransaction As SqlTransaction, _
			ByVal ParamArray aspParams As SqlParameter()) As DataSet
		
		' Same as GetDataSet with equality filters inside the caller's transaction.
		GetRecord = Nothing
		
		Try
			Dim sSQL As String = "SELECT [DepreciationClassID], [DepreciationClassName], " &	"[DepreciationClassMethodID], " &	"[DepreciationClassPercentage], " &	"[DepreciationClassYears], " &	"[DepreciationClassMonths] " & 		"FROM [eaDepreciationClass]"
		
			Dim arlParams As New List(Of String)
			' Build a list of filters.
			For Each param As SqlParameter In aspParams
				If Not param.ParameterName.StartsWith("@") Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				End If
				arlParams.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
			Next
			' Add filters to SELECT statement.
			If arlParams.Count > 0 Then
				sSQL &= " WHERE " & Join(arlParams.ToArray, " AND ")
			End If
			
			Using scCommand As New SqlCommand(sSQL, scConnection, stTransaction)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					GetRecord = New DataSet()
					sdaAdapter.Fill(GetRecord, "eaDepreciationClass")
				End Using
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.GetRecord: Error retrieving data from table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Function
	
    ''' <summary>
    ''' Retrieve a record from table 'eaDepreciationClass' into a DataSet within an exisiting SqlTransaction.
    ''' The DataSet returned has no keys defined on its table, and is not related to any existing DataTables or Relations.
    ''' </summary>
	Friend Shared Function GetRecordLike( _
			ByVal scConnection As SqlConnection, _
			ByVal stTransaction As SqlTransaction, _
			ByVal ParamArray aspParams As SqlParameter()) As DataSet
		
		' Same as GetDataSetLike inside the caller's transaction.
		GetRecordLike = Nothing
		
		Try
			Dim sSQL As String = "SELECT [DepreciationClassID], [DepreciationClassName], " &	"[DepreciationClassMethodID], " &	"[DepreciationClassPercentage], " &	"[DepreciationClassYears], " &	"[DepreciationClassMonths] " & 		"FROM [eaDepreciationClass]"
		
			Dim arlParams As New List(Of String)
			' Build a list of filters.
			For Each param As SqlParameter In aspParams
				If Not param.ParameterName.StartsWith("@") Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				End If
				If TypeOf param.Value Is String Then
					arlParams.Add("[" & param.ParameterName.Trim("@"c) & "] LIKE " & param.ParameterName)
				Else
					arlParams.Add("[" & param.ParameterName.Trim("@"c) & "] = " & param.ParameterName)
				End If

			Next
			' Add filters to SELECT statement.
			If arlParams.Count > 0 Then
				sSQL &= " WHERE " & Join(arlParams.ToArray, " AND ")
			End If
			
			Using scCommand As New SqlCommand(sSQL, scConnection, stTransaction)
				scCommand.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlDataAdapter(scCommand)
					GetRecordLike = New DataSet()
					sdaAdapter.Fill(GetRecordLike, "eaDepreciationClass")
				End Using
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.GetRecord: Error retrieving data from table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Function
	
#End Region

#Region " Delete Methods "
	
    ''' <summary>
    ''' Delete a record from 'eaDepreciationClass'.
    ''' </summary>
	Friend Shared Sub Delete( _
			ByVal lngDepreciationClassID As Long)
		
		' Deletes the row with this ID on a connection of its own. An ID with no row deletes
		' nothing and is not an error, because the affected count is discarded.
		Try
			Dim sSQL As String = "DELETE FROM [eaDepreciationClass] WHERE [DepreciationClassID] = @DepreciationClassID"
			
			Using scConnection As New SqlConnection(gConnectionString)
				scConnection.Open()
				
				Using scCommand As New SqlCommand(sSQL, scConnection)
					scCommand.Parameters.AddWithValue("@DepreciationClassID", lngDepreciationClassID)
					scCommand.ExecuteNonQuery()
				End Using
				
				scConnection.Close()
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.Delete: Error deleting data from table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Sub
	
    ''' <summary>
    ''' Delete a record from 'eaDepreciationClass' using an open SqlConnection.
    ''' </summary>
	Friend Shared Sub Delete( _
			ByVal scConnection As SqlConnection, _
			ByVal lngDepreciationClassID As Long)
		
		' Deletes on the caller's open connection, which is left open. ExecuteNonQuery needs the
		' connection already open.
		Try
			Dim sSQL As String = "DELETE FROM [eaDepreciationClass] WHERE [DepreciationClassID] = @DepreciationClassID"
			
			Using scCommand As New SqlCommand(sSQL, scConnection)
				scCommand.Parameters.AddWithValue("@DepreciationClassID", lngDepreciationClassID)
				scCommand.ExecuteNonQuery()
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.Delete: Error deleting data from table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Sub
	
    ''' <summary>
    ''' Delete a record from 'eaDepreciationClass' using an open SqlConnection and Transaction.
    ''' </summary>
	Friend Shared Sub Delete( _
			ByVal scConnection As SqlConnection, _
			ByVal stTransaction As SqlTransaction, _
			ByVal lngDepreciationClassID As Long)
		
		' The delete joins the caller's transaction and is undone if the caller rolls back.
		Try
			Dim sSQL As String = "DELETE FROM [eaDepreciationClass] WHERE [DepreciationClassID] = @DepreciationClassID"
			
			Using scCommand As New SqlCommand(sSQL, scConnection, stTransaction)
				scCommand.Parameters.AddWithValue("@DepreciationClassID", lngDepreciationClassID)
				scCommand.ExecuteNonQuery()
			End Using
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.Delete: Error deleting data from table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Sub
	
#End Region

#Region " Data Table Generric Methods "
	
    ''' <summary>
    ''' Process a data tables and select records using a filter
    ''' </summary>
	Friend Shared Function LookupDataRowFromTable(ByVal dtTable As DataTable, _
													   ByVal ParamArray aspParams As SqlParameter()) As DataRow
		' Filters a DataTable already in memory with DataTable.Select, without touching the
		' database. Each parameter name, minus its '@', must be a column of dtTable, and all
		' conditions are joined with AND. With no parameters the filter is empty, so Select
		' returns every row and the first one comes back. When no row matches, the result is
		' Nothing.
		Dim alParams As New List(Of String)
		
		Try
			
			' Build a list of filters.
			For Each param As SqlParameter In aspParams
				If Not param.ParameterName.StartsWith("@") Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				End If
				If TypeOf param.Value Is String Then
					' Single quotes inside the value are doubled so it stays one literal. For
					' example, "O'Neil" gives DepreciationClassName = 'O''Neil'. Strings are
					' compared with '=' here, never with LIKE.
					alParams.Add(param.ParameterName.Substring(1) & " = '" & CStr(param.Value).Replace("'", "''") & "'")
				ElseIf TypeOf param.Value Is Boolean Then
					alParams.Add(param.ParameterName.Substring(1) & " = '" & CStr(CBool(param.Value)) & "'")
				ElseIf TypeOf param.Value Is Date Then
					alParams.Add(String.Format(Globalization.CultureInfo.InvariantCulture.DateTimeFormat, param.ParameterName.Substring(1) & " = #{0}#", param.Value))
				ElseIf IsNumeric(param.Value) Then 
					' Numbers are formatted with the invariant culture, so the decimal separator
					' is always '.' whatever the regional settings. For example, 12.5 gives
					' "DepreciationClassPercentage = 12.5", not "12,5". Strings never reach this
					' branch because the first branch takes them.
					alParams.Add(String.Format(Globalization.CultureInfo.InvariantCulture.NumberFormat, param.ParameterName.Substring(1) & " = {0}", param.Value))
				Else
					' A DBNull value lands here and throws, so these lookups cannot ask for a null
					' column.
					Throw New System.ApplicationException("Cannot select by data type '" & param.Value.GetType.ToString & "' on field [" & param.ParameterName.Substring(1) & "]")
				End If
			Next
			
			Dim drRows As DataRow() = dtTable.Select(String.Join(" AND ", alParams.ToArray))
			If drRows Is Nothing OrElse drRows.Length = 0 Then
				LookupDataRowFromTable = Nothing
			Else
				' Only the first match is returned, and any further matches are ignored.
				LookupDataRowFromTable = drRows(0)
			End If
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.LookupDataRowFromTable: Error filtering data in table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Function
	
    ''' <summary>
    ''' Process a data tables and select records using a filter
    ''' </summary>
	Friend Shared Function LookupDataTableFromTable(ByVal dtTable As DataTable, _
													   ByVal ParamArray aspParams As SqlParameter()) As DataTable
		' Uses the same filter rules as LookupDataRowFromTable, but returns every matching row in
		' a new table.
		Dim alParams As New List(Of String)
		
		Try
			' Clone copies the columns and constraints but no rows. The result therefore has
			' dtTable's shape and, when nothing matches, comes back empty rather than Nothing.
			LookupDataTableFromTable = dtTable.Clone()
			' Build a list of filters.
			For Each param As SqlParameter In aspParams
				If Not param.ParameterName.StartsWith("@") Then
					Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
				End If
				If TypeOf param.Value Is String Then
					alParams.Add(param.ParameterName.Substring(1) & " = '" & CStr(param.Value).Replace("'", "''") & "'")
				ElseIf TypeOf param.Value Is Boolean Then
					alParams.Add(param.ParameterName.Substring(1) & " = '" & CStr(CBool(param.Value)) & "'")
				ElseIf TypeOf param.Value Is Date Then
					alParams.Add(String.Format(Globalization.CultureInfo.InvariantCulture.DateTimeFormat, param.ParameterName.Substring(1) & " = #{0}#", param.Value))
				ElseIf IsNumeric(param.Value) Then 
					alParams.Add(String.Format(Globalization.CultureInfo.InvariantCulture.NumberFormat, param.ParameterName.Substring(1) & " = {0}", param.Value))
				Else
					Throw New System.ApplicationException("Cannot select by data type '" & param.Value.GetType.ToString & "' on field [" & param.ParameterName.Substring(1) & "]")
				End If
			Next
			
			Dim drRows As DataRow() = dtTable.Select(String.Join(" AND ", alParams.ToArray))
			If drRows IsNot Nothing Then
				Dim drRow As DataRow
				For Each drRow In drRows
					' ImportRow copies each row's values and keeps its RowState and original
					' values. The copies are separate rows, so edits made to them do not reach
					' dtTable.
					LookupDataTableFromTable.ImportRow(drRow)
				Next
			End If
			
		Catch ex As System.Threading.ThreadAbortException
			Throw
		Catch ex As System.Exception
			Throw New System.ApplicationException("clseaDepreciationClass.LookupDataTableFromTable: Error filtering data in table ""eaDepreciationClass"": " & ex.Message, ex)
		End Try
		
	End Function
	
    ''' <summary>
    ''' Build an ORDER BY list from columns of table "eaDepreciationClass", each optionally followed by ASC or DESC.
    ''' </summary>
	Private Shared Function BuildOrderBy(ByVal strOrderBy As String) As String
		' Only these six names may appear in a sort. The returned text is built only from entries
		' of this list and the words ASC or DESC, never from the caller's own characters.
		Dim astrColumns As String() = {"DepreciationClassID", "DepreciationClassName", "DepreciationClassMethodID", "DepreciationClassPercentage", "DepreciationClassYears", "DepreciationClassMonths"}
		Dim alItems As New List(Of String)
		' Each comma-separated item is checked on its own. For example,
		' "eaDepreciationClass.DepreciationClassName desc, [DepreciationClassYears]" becomes
		' "[DepreciationClassName] DESC, [DepreciationClassYears]". If strOrderBy is Nothing,
		' Split throws here, and the calling method wraps that error like any other.
		For Each strItem As String In strOrderBy.Split(","c)
			Dim astrParts As String() = strItem.Split(New Char() {" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
			' An empty string, a trailing comma or two commas in a row leave an item with no
			' words, and that throws. An item of three or more words, such as
			' "DepreciationClassName ASC X", is refused as well.
			If astrParts.Length < 1 OrElse astrParts.Length > 2 Then
				Throw New System.ApplicationException("Invalid sort expression: " & strItem)
			End If
			Dim strColumn As String = astrParts(0)
			' A prefix is dropped only when it names this table, with or without brackets. Any
			' other prefix stays on, including a schema-qualified one such as
			' "dbo.eaDepreciationClass", and the column lookup below then fails.
			Dim intDot As Integer = strColumn.LastIndexOf("."c)
			If intDot >= 0 AndAlso String.Equals(strColumn.Substring(0, intDot).Trim("["c, "]"c), "eaDepreciationClass", StringComparison.OrdinalIgnoreCase) Then
				strColumn = strColumn.Substring(intDot + 1)
			End If
			' Brackets are trimmed from both ends, so "[DepreciationClassYears]" and
			' "DepreciationClassYears" match alike.
			strColumn = strColumn.Trim("["c, "]"c)
			' Matching ignores case, but the spelling from astrColumns is what goes out. For
			' example, "depreciationclassyears" is written as "[DepreciationClassYears]".
			Dim strMatch As String = Array.Find(astrColumns, Function(s As String) String.Equals(s, strColumn, StringComparison.OrdinalIgnoreCase))
			If strMatch Is Nothing Then
				Throw New System.ApplicationException("Unknown sort column: " & astrParts(0))
			End If
			' An item with no direction word goes out bare, and SQL Server then sorts that column
			' ascending.
			Dim strDirection As String = ""
			If astrParts.Length = 2 Then
				If String.Equals(astrParts(1), "ASC", StringComparison.OrdinalIgnoreCase) OrElse String.Equals(astrParts(1), "DESC", StringComparison.OrdinalIgnoreCase) Then
					' The direction is upper-cased, so "desc" is emitted as "DESC".
					strDirection = " " & astrParts(1).ToUpperInvariant()
				Else
					Throw New System.ApplicationException("Invalid sort direction: " & astrParts(1))
				End If
			End If
			alItems.Add("[" & strMatch & "]" & strDirection)
		Next
		Return String.Join(", ", alItems.ToArray())
	End Function
	
#End Region

End Class

' Reads and writes rows of the xContacts table through ADO.NET, as shared members of the stateless
' clsxContacts class. The Update overloads come in three pairs. One pair opens its own connection
' from gConnectionString, one runs on an open SqlConnection the caller supplies, and one also
' enlists the caller's SqlTransaction. Within each pair, one form sets all nineteen data columns
' and the other builds its SET list from whatever SqlParameters are passed. The GetDataRow,
' GetDataRowLike and GetDataTable functions each open their own connection, fill a DataTable with
' a SqlDataAdapter, and return either the first row or the whole table. Every method rethrows
' thread aborts unchanged and wraps all other failures in an ApplicationException whose
' InnerException is the original error.
Imports System.Data.SqlClient
Imports ZenlaRixBusinessFramework.ApplicationVariables
Imports ZenlaRixBusinessFramework.clsProgram

Partial Friend Class clsxContacts

#Region " ADO Methods "

#Region "Update"
  ' *******************************************************************************************
  ' *  Update
  ' *******************************************************************************************
  ''' <summary>
  ''' Update existing record in table "dbo.xContacts"
  ''' </summary>
  ''' <param name="lngContactID">Unique Id for the row</param>
	''' <param name="strContactCode">strContactCode</param>
	''' <param name="strContactPosition">strContactPosition</param>
	''' <param name="strContactFirstName">strContactFirstName</param>
	''' <param name="strContactLastName">strContactLastName</param>
	''' <param name="strContactInitials">strContactInitials</param>
	''' <param name="strContactPhone1">strContactPhone1</param>
	''' <param name="strContactPhone2">strContactPhone2</param>
	''' <param name="strContactMobile">strContactMobile</param>
	''' <param name="strContactFax">strContactFax</param>
	''' <param name="strContactEmail">strContactEmail</param>
	''' <param name="strContactNote">strContactNote</param>
	''' <param name="blnContactIsActive">blnContactIsActive</param>
	''' <param name="lngSalutationID">lngSalutationID</param>
	''' <param name="lngCompanyID">lngCompanyID</param>
	''' <param name="lngDepartmentID">lngDepartmentID</param>
	''' <param name="abytContactPicture">abytContactPicture</param>
	''' <param name="blnContactIsEmployee">blnContactIsEmployee</param>
	''' <param name="guidContactGUID">guidContactGUID</param>
	''' <param name="blnContactIsJob">blnContactIsJob</param>
  Friend Shared Sub Update( _
    ByVal lngContactID As Long, _
    ByVal strContactCode As String, _
    ByVal strContactPosition As String, _
    ByVal strContactFirstName As String, _
    ByVal strContactLastName As String, _
    ByVal strContactInitials As String, _
    ByVal strContactPhone1 As String, _
    ByVal strContactPhone2 As String, _
    ByVal strContactMobile As String, _
    ByVal strContactFax As String, _
    ByVal strContactEmail As String, _
    ByVal strContactNote As String, _
    ByVal blnContactIsActive As Boolean, _
    ByVal lngSalutationID As Long, _
    ByVal lngCompanyID As Long, _
    ByVal lngDepartmentID As Long, _
    ByVal abytContactPicture As Byte(), _
    ByVal blnContactIsEmployee As Boolean, _
    ByVal guidContactGUID As System.Nullable(Of Guid), _
    ByVal blnContactIsJob As System.Nullable(Of Boolean) _
    )

    ' Overwrites every data column of the row whose ContactID matches, so callers must pass the
    ' current values of fields they do not mean to change. If no row has that ID, the UPDATE
    ' affects zero rows and no error is raised, because the count from ExecuteNonQuery is not
    ' checked.
    Dim strSql As String
    Try

      ' Each placeholder in this text must match a name given to Parameters.Add below. The order
      ' of the Add calls does not matter because SqlClient binds named parameters by name, not by
      ' position.
      strSql = "UPDATE [xContacts] SET " _
        & "[ContactCode] = @ContactCode, " _
        & "[ContactPosition] = @ContactPosition, " _
        & "[ContactFirstName] = @ContactFirstName, " _
        & "[ContactLastName] = @ContactLastName, " _
        & "[ContactInitials] = @ContactInitials, " _
        & "[ContactPhone1] = @ContactPhone1, " _
        & "[ContactPhone2] = @ContactPhone2, " _
        & "[ContactMobile] = @ContactMobile, " _
        & "[ContactFax] = @ContactFax, " _
        & "[ContactEmail] = @ContactEmail, " _
        & "[ContactNote] = @ContactNote, " _
        & "[ContactIsActive] = @ContactIsActive, " _
        & "[SalutationID] = @SalutationID, " _
        & "[CompanyID] = @CompanyID, " _
        & "[DepartmentID] = @DepartmentID, " _
        & "[ContactPicture] = @ContactPicture, " _
        & "[ContactIsEmployee] = @ContactIsEmployee, " _
        & "[ContactGUID] = @ContactGUID, " _
        & "[ContactIsJob] = @ContactIsJob " _
        & "WHERE [ContactID] = @ContactID"

      ' A fresh connection is opened for each call and disposed by Using, so this overload cannot
      ' take part in a caller's transaction. Use the SqlTransaction overload when several writes
      ' must commit together.
      Using scConnection As New SqlConnection(gConnectionString)

        scConnection.Open()

        Using cmdToExecute As SqlCommand = _
          New SqlCommand(strSql, scConnection)

          ' ContactID is typed BigInt to match the Long argument. It appears only in the WHERE
          ' clause, so the key column itself is never changed by this statement.
          cmdToExecute.Parameters.Add _
          ("@ContactID", SqlDbType.BigInt).Value = lngContactID

          ' String arguments are assigned exactly as given. Only the picture, GUID and job flag
          ' further down get an explicit mapping from a missing value to DBNull.
          cmdToExecute.Parameters.Add _
          ("@ContactCode", SqlDbType.NVarChar).Value = strContactCode

          cmdToExecute.Parameters.Add _
          ("@ContactPosition", SqlDbType.NVarChar).Value = strContactPosition

          cmdToExecute.Parameters.Add _
          ("@ContactFirstName", SqlDbType.NVarChar).Value = strContactFirstName

          cmdToExecute.Parameters.Add _
          ("@ContactLastName", SqlDbType.NVarChar).Value = strContactLastName

          cmdToExecute.Parameters.Add _
          ("@ContactInitials", SqlDbType.NVarChar).Value = strContactInitials

          cmdToExecute.Parameters.Add _
          ("@ContactPhone1", SqlDbType.NVarChar).Value = strContactPhone1

          cmdToExecute.Parameters.Add _
          ("@ContactPhone2", SqlDbType.NVarChar).Value = strContactPhone2

          cmdToExecute.Parameters.Add _
          ("@ContactMobile", SqlDbType.NVarChar).Value = strContactMobile

          cmdToExecute.Parameters.Add _
          ("@ContactFax", SqlDbType.NVarChar).Value = strContactFax

          cmdToExecute.Parameters.Add _
          ("@ContactEmail", SqlDbType.NVarChar).Value = strContactEmail

          cmdToExecute.Parameters.Add _
          ("@ContactNote", SqlDbType.NVarChar).Value = strContactNote

          ' Boolean maps to Bit, so True is stored as 1 and False as 0. This flag and
          ' ContactIsEmployee are non-nullable arguments, so this overload cannot write NULL into
          ' either column.
          cmdToExecute.Parameters.Add _
          ("@ContactIsActive", SqlDbType.Bit).Value = blnContactIsActive

          ' SalutationID, CompanyID and DepartmentID always receive a Long, so this overload
          ' cannot clear these columns to NULL. A value of 0 is written as 0.
          cmdToExecute.Parameters.Add _
          ("@SalutationID", SqlDbType.BigInt).Value = lngSalutationID

          cmdToExecute.Parameters.Add _
          ("@CompanyID", SqlDbType.BigInt).Value = lngCompanyID

          cmdToExecute.Parameters.Add _
          ("@DepartmentID", SqlDbType.BigInt).Value = lngDepartmentID

          ' A Nothing array becomes DBNull.Value, which sets the stored picture to NULL. An empty
          ' but non-Nothing array is sent as zero bytes instead, so the two cases give different
          ' stored values.
          If abytContactPicture Is Nothing Then
            cmdToExecute.Parameters.Add _
            ("@ContactPicture", SqlDbType.Image).Value = DBNull.Value
          Else
            cmdToExecute.Parameters.Add _
            ("@ContactPicture", SqlDbType.Image).Value = abytContactPicture
          End If

          cmdToExecute.Parameters.Add _
          ("@ContactIsEmployee", SqlDbType.Bit).Value = blnContactIsEmployee

          ' For a Nullable(Of Guid), Is Nothing is true when HasValue is False, and that case
          ' writes SQL NULL. Otherwise the boxed Guid value is sent as a UniqueIdentifier.
          If guidContactGUID Is Nothing Then
            cmdToExecute.Parameters.Add _
            ("@ContactGUID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
          Else
            cmdToExecute.Parameters.Add _
            ("@ContactGUID", SqlDbType.UniqueIdentifier).Value = guidContactGUID
          End If

          ' Follows the same rule as the GUID: Nothing gives NULL, True gives 1 and False gives 0.
          ' This makes ContactIsJob the only bit column that this overload can set to NULL.
          If blnContactIsJob Is Nothing Then
            cmdToExecute.Parameters.Add _
            ("@ContactIsJob", SqlDbType.Bit).Value = DBNull.Value
          Else
            cmdToExecute.Parameters.Add _
            ("@ContactIsJob", SqlDbType.Bit).Value = blnContactIsJob
          End If

          ' Runs the UPDATE. The affected-row count it returns is discarded, so zero matched rows
          ' and one matched row look the same to the caller.
          cmdToExecute.ExecuteNonQuery()

        End Using

        ' Closes the connection before End Using disposes it, which returns it to the pool at this
        ' point. Disposal would close it as well.
        scConnection.Close()

      End Using

    Catch ex As System.Threading.ThreadAbortException
      ' A ThreadAbortException is rethrown as it is, so it is not hidden inside the
      ' ApplicationException wrapper below.
      Throw
    Catch ex As Exception
      ' Every other failure, such as a SqlException from a constraint, type or conversion error,
      ' is wrapped with a prefix naming the class, the operation and the table. The original
      ' exception is kept as InnerException, so callers can catch ApplicationException and still
      ' inspect the SQL error.
      Throw New System.ApplicationException("clsxContacts.Update: Error updating record in table ""xContacts"": " & ex.Message, ex)
    End Try

  End Sub

  ''' <summary>
  ''' Update existing record in table "dbo.xContacts"
  ''' </summary>
  ''' <param name="lngContactID">Unique Id for the row</param>
  ''' <param name="aspParams">SqlParameter array of content to update</param>
  Friend Shared Sub Update(ByVal lngContactID As Long, ByVal ParamArray aspParams() As SqlParameter)

    ' Updates only the columns named by the supplied parameters and leaves the rest of the row
    ' untouched. Each parameter name also serves as the column name, so a name that does not match
    ' a real column fails at the server.
    Dim strSql As String
    Dim lstRows As New List(Of String)
    Try

      ' Each parameter contributes one SET clause, in the order the caller passed them.
      For Each spParameter As SqlParameter In aspParams
        ' A name without a leading '@' throws here. Because the throw is inside Try, the general
        ' handler catches it, and it reaches the caller wrapped a second time, with this text
        ' inside the outer message.
        If Not spParameter.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
        ' TrimStart removes the leading '@' characters to form the bracketed column name. For
        ' example, '@ContactEmail' produces '[ContactEmail] = @ContactEmail'.
        lstRows.Add("[" & spParameter.ParameterName.TrimStart("@"c).ToString & "] = " & spParameter.ParameterName)
      Next

      ' For example, parameters @ContactFirstName and @ContactIsActive give 'UPDATE [xContacts]
      ' SET [ContactFirstName] = @ContactFirstName, [ContactIsActive] = @ContactIsActive WHERE
      ' [ContactID] = @ContactID'. With no parameters the SET list is empty, the server rejects
      ' the statement, and the SqlException comes back wrapped.
      strSql = "UPDATE [xContacts] SET " & String.Join(", ", lstRows.ToArray) & " WHERE [ContactID] = @ContactID"

      Using scConnection As New SqlConnection(gConnectionString)
        scConnection.Open()

        Using cmdToExecute As SqlCommand = New SqlCommand(strSql, scConnection)
          ' The method adds @ContactID itself for the WHERE clause. Callers should not pass
          ' @ContactID among aspParams, because it would also become a SET entry for the key
          ' column.
          cmdToExecute.Parameters.Add _
          ("@ContactID", SqlDbType.BigInt).Value = lngContactID
          ' The caller's SqlParameter objects are attached directly. Their SqlDbType, size and
          ' value, including DBNull.Value for NULL, come straight from the caller.
          cmdToExecute.Parameters.AddRange(aspParams)
          cmdToExecute.ExecuteNonQuery()
        End Using

        ' Closes the connection explicitly before disposal, as the full-column overload does.
        scConnection.Close()
      End Using

    Catch ex As System.Threading.ThreadAbortException
      ' Thread aborts are passed through unwrapped.
      Throw
    Catch ex As Exception
      ' Wraps the error with the same prefix as the full-column overload, so callers cannot tell
      ' from the message which Update form failed.
      Throw New System.ApplicationException("clsxContacts.Update: Error updating record in table ""xContacts"": " & ex.Message, ex)
    End Try

  End Sub

  ''' <summary>
  ''' Update existing record in table "dbo.xContacts"
  ''' </summary>
  ''' <param name="scConnection">Existing SqlConnection to use for update</param>
	''' <param name="lngContactID">Unique Id for the row</param>
	''' <param name="strContactCode">strContactCode</param>
	''' <param name="strContactPosition">strContactPosition</param>
	''' <param name="strContactFirstName">strContactFirstName</param>
	''' <param name="strContactLastName">strContactLastName</param>
	''' <param name="strContactInitials">strContactInitials</param>
	''' <param name="strContactPhone1">strContactPhone1</param>
	''' <param name="strContactPhone2">strContactPhone2</param>
	''' <param name="strContactMobile">strContactMobile</param>
	''' <param name="strContactFax">strContactFax</param>
	''' <param name="strContactEmail">strContactEmail</param>
	''' <param name="strContactNote">strContactNote</param>
	''' <param name="blnContactIsActive">blnContactIsActive</param>
	''' <param name="lngSalutationID">lngSalutationID</param>
	''' <param name="lngCompanyID">lngCompanyID</param>
	''' <param name="lngDepartmentID">lngDepartmentID</param>
	''' <param name="abytContactPicture">abytContactPicture</param>
	''' <param name="blnContactIsEmployee">blnContactIsEmployee</param>
	''' <param name="guidContactGUID">guidContactGUID</param>
	''' <param name="blnContactIsJob">blnContactIsJob</param>
  Friend Shared Sub Update( _
    ByVal scConnection As SqlConnection, _
    ByVal lngContactID As Long, _
    ByVal strContactCode As String, _
    ByVal strContactPosition As String, _
    ByVal strContactFirstName As String, _
    ByVal strContactLastName As String, _
    ByVal strContactInitials As String, _
    ByVal strContactPhone1 As String, _
    ByVal strContactPhone2 As String, _
    ByVal strContactMobile As String, _
    ByVal strContactFax As String, _
    ByVal strContactEmail As String, _
    ByVal strContactNote As String, _
    ByVal blnContactIsActive As Boolean, _
    ByVal lngSalutationID As Long, _
    ByVal lngCompanyID As Long, _
    ByVal lngDepartmentID As Long, _
    ByVal abytContactPicture As Byte(), _
    ByVal blnContactIsEmployee As Boolean, _
    ByVal guidContactGUID As System.Nullable(Of Guid), _
    ByVal blnContactIsJob As System.Nullable(Of Boolean) _
    )

    ' Applies the same full overwrite as the first overload, but on the caller's connection. The
    ' caller must open the connection beforehand and is responsible for closing it, since this
    ' method neither opens nor closes it.
    Dim strSql As String
    Try

      strSql = "UPDATE [xContacts] SET " _
        & "[ContactCode] = @ContactCode, " _
        & "[ContactPosition] = @ContactPosition, " _
        & "[ContactFirstName] = @ContactFirstName, " _
        & "[ContactLastName] = @ContactLastName, " _
        & "[ContactInitials] = @ContactInitials, " _
        & "[ContactPhone1] = @ContactPhone1, " _
        & "[ContactPhone2] = @ContactPhone2, " _
        & "[ContactMobile] = @ContactMobile, " _
        & "[ContactFax] = @ContactFax, " _
        & "[ContactEmail] = @ContactEmail, " _
        & "[ContactNote] = @ContactNote, " _
        & "[ContactIsActive] = @ContactIsActive, " _
        & "[SalutationID] = @SalutationID, " _
        & "[CompanyID] = @CompanyID, " _
        & "[DepartmentID] = @DepartmentID, " _
        & "[ContactPicture] = @ContactPicture, " _
        & "[ContactIsEmployee] = @ContactIsEmployee, " _
        & "[ContactGUID] = @ContactGUID, " _
        & "[ContactIsJob] = @ContactIsJob " _
        & "WHERE [ContactID] = @ContactID"

      ' Only the command is disposed at End Using. The connection outlives this call, so several
      ' Update and other calls can share it.
      Using cmdToExecute As SqlCommand = _
        New SqlCommand(strSql, scConnection)

        ' Parameter typing and null handling below match the self-connecting overload column for
        ' column.
        cmdToExecute.Parameters.Add _
        ("@ContactID", SqlDbType.BigInt).Value = lngContactID

        cmdToExecute.Parameters.Add _
        ("@ContactCode", SqlDbType.NVarChar).Value = strContactCode

        cmdToExecute.Parameters.Add _
        ("@ContactPosition", SqlDbType.NVarChar).Value = strContactPosition

        cmdToExecute.Parameters.Add _
        ("@ContactFirstName", SqlDbType.NVarChar).Value = strContactFirstName

        cmdToExecute.Parameters.Add _
        ("@ContactLastName", SqlDbType.NVarChar).Value = strContactLastName

        cmdToExecute.Parameters.Add _
        ("@ContactInitials", SqlDbType.NVarChar).Value = strContactInitials

        cmdToExecute.Parameters.Add _
        ("@ContactPhone1", SqlDbType.NVarChar).Value = strContactPhone1

        cmdToExecute.Parameters.Add _
        ("@ContactPhone2", SqlDbType.NVarChar).Value = strContactPhone2

        cmdToExecute.Parameters.Add _
        ("@ContactMobile", SqlDbType.NVarChar).Value = strContactMobile

        cmdToExecute.Parameters.Add _
        ("@ContactFax", SqlDbType.NVarChar).Value = strContactFax

        cmdToExecute.Parameters.Add _
        ("@ContactEmail", SqlDbType.NVarChar).Value = strContactEmail

        cmdToExecute.Parameters.Add _
        ("@ContactNote", SqlDbType.NVarChar).Value = strContactNote

        cmdToExecute.Parameters.Add _
        ("@ContactIsActive", SqlDbType.Bit).Value = blnContactIsActive

        cmdToExecute.Parameters.Add _
        ("@SalutationID", SqlDbType.BigInt).Value = lngSalutationID

        cmdToExecute.Parameters.Add _
        ("@CompanyID", SqlDbType.BigInt).Value = lngCompanyID

        cmdToExecute.Parameters.Add _
        ("@DepartmentID", SqlDbType.BigInt).Value = lngDepartmentID

        ' A Nothing picture is written as NULL, and a non-Nothing array is stored as given.
        If abytContactPicture Is Nothing Then
          cmdToExecute.Parameters.Add _
          ("@ContactPicture", SqlDbType.Image).Value = DBNull.Value
        Else
          cmdToExecute.Parameters.Add _
          ("@ContactPicture", SqlDbType.Image).Value = abytContactPicture
        End If

        cmdToExecute.Parameters.Add _
        ("@ContactIsEmployee", SqlDbType.Bit).Value = blnContactIsEmployee

        If guidContactGUID Is Nothing Then
          cmdToExecute.Parameters.Add _
          ("@ContactGUID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
        Else
          cmdToExecute.Parameters.Add _
          ("@ContactGUID", SqlDbType.UniqueIdentifier).Value = guidContactGUID
        End If

        If blnContactIsJob Is Nothing Then
          cmdToExecute.Parameters.Add _
          ("@ContactIsJob", SqlDbType.Bit).Value = DBNull.Value
        Else
          cmdToExecute.Parameters.Add _
          ("@ContactIsJob", SqlDbType.Bit).Value = blnContactIsJob
        End If

        ' If the connection has a pending local transaction, SqlClient refuses to run a command
        ' that has no Transaction assigned. The overload that takes a SqlTransaction covers that
        ' case.
        cmdToExecute.ExecuteNonQuery()

      End Using

    Catch ex As System.Threading.ThreadAbortException
      ' Thread aborts are passed through unwrapped.
      Throw
    Catch ex As Exception
      ' On failure the exception is wrapped, and the caller's connection is not closed here. The
      ' caller decides what to do with it.
      Throw New System.ApplicationException("clsxContacts.Update: Error updating record in table ""xContacts"": " & ex.Message, ex)
    End Try

  End Sub

  ''' <summary>
  ''' Update existing record in table "dbo.xContacts"
  ''' </summary>
  ''' <param name="scConnection">Existing SqlConnection to use for update</param>
  ''' <param name="lngContactID">Unique Id for the row</param>
  ''' <param name="aspParams">SqlParameter array of content to update</param>
  Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal lngContactID As Long, ByVal ParamArray aspParams() As SqlParameter)

    ' Performs a partial update on the caller's open connection. The SQL text is built exactly as
    ' in the self-connecting ParamArray overload.
    Dim strSql As String
    Dim lstRows As New List(Of String)
    Try

      ' All names are validated before any command is created, so a parameter with a bad name
      ' never reaches the server.
      For Each spParameter As SqlParameter In aspParams
        If Not spParameter.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
        ' Strips the '@' to form the column name, as in the other partial Update overloads.
        lstRows.Add("[" & spParameter.ParameterName.TrimStart("@"c).ToString & "] = " & spParameter.ParameterName)
      Next

      ' If aspParams is empty, the SET list is empty and the server rejects the statement.
      strSql = "UPDATE [xContacts] SET " & String.Join(", ", lstRows.ToArray) & " WHERE [ContactID] = @ContactID"

      ' The connection must already be open. No Open call is made here, and the command runs on it
      ' as it stands.
      Using cmdToExecute As SqlCommand = New SqlCommand(strSql, scConnection)
        cmdToExecute.Parameters.Add _
        ("@ContactID", SqlDbType.BigInt).Value = lngContactID
        ' The caller's parameters must not include @ContactID, because the method adds @ContactID
        ' itself for the WHERE clause.
        cmdToExecute.Parameters.AddRange(aspParams)
        cmdToExecute.ExecuteNonQuery()
      End Using

    Catch ex As System.Threading.ThreadAbortException
      ' Thread aborts are passed through unwrapped.
      Throw
    Catch ex As Exception
      ' Wrapped errors leave both the connection and any state it holds with the caller.
      Throw New System.ApplicationException("clsxContacts.Update: Error updating record in table ""xContacts"": " & ex.Message, ex)
    End Try

  End Sub

  ''' <summary>
  ''' Update data in table "dbo.xContacts" using an existing SqlTransaction
  ''' </summary>
  ''' <param name="scConnection">Existing SqlConnection to use for update</param>
  ''' <param name="stTransaction">Existing SqlTransaction to use for update</param>
	''' <param name="lngContactID">Unique Id for the row</param>
	''' <param name="strContactCode">strContactCode</param>
	''' <param name="strContactPosition">strContactPosition</param>
	''' <param name="strContactFirstName">strContactFirstName</param>
	''' <param name="strContactLastName">strContactLastName</param>
	''' <param name="strContactInitials">strContactInitials</param>
	''' <param name="strContactPhone1">strContactPhone1</param>
	''' <param name="strContactPhone2">strContactPhone2</param>
	''' <param name="strContactMobile">strContactMobile</param>
	''' <param name="strContactFax">strContactFax</param>
	''' <param name="strContactEmail">strContactEmail</param>
	''' <param name="strContactNote">strContactNote</param>
	''' <param name="blnContactIsActive">blnContactIsActive</param>
	''' <param name="lngSalutationID">lngSalutationID</param>
	''' <param name="lngCompanyID">lngCompanyID</param>
	''' <param name="lngDepartmentID">lngDepartmentID</param>
	''' <param name="abytContactPicture">abytContactPicture</param>
	''' <param name="blnContactIsEmployee">blnContactIsEmployee</param>
	''' <param name="guidContactGUID">guidContactGUID</param>
	''' <param name="blnContactIsJob">blnContactIsJob</param>
  Friend Shared Sub Update( _
    ByVal scConnection As SqlConnection, _
    ByVal stTransaction As SqlTransaction, _
    ByVal lngContactID As Long, _
    ByVal strContactCode As String, _
    ByVal strContactPosition As String, _
    ByVal strContactFirstName As String, _
    ByVal strContactLastName As String, _
    ByVal strContactInitials As String, _
    ByVal strContactPhone1 As String, _
    ByVal strContactPhone2 As String, _
    ByVal strContactMobile As String, _
    ByVal strContactFax As String, _
    ByVal strContactEmail As String, _
    ByVal strContactNote As String, _
    ByVal blnContactIsActive As Boolean, _
    ByVal lngSalutationID As Long, _
    ByVal lngCompanyID As Long, _
    ByVal lngDepartmentID As Long, _
    ByVal abytContactPicture As Byte(), _
    ByVal blnContactIsEmployee As Boolean, _
    ByVal guidContactGUID As System.Nullable(Of Guid), _
    ByVal blnContactIsJob As System.Nullable(Of Boolean) _
    )

    ' Overwrites every data column inside the caller's SqlTransaction, so the change becomes
    ' permanent only when the caller commits and is undone on rollback. stTransaction must have
    ' been started on scConnection.
    Dim strSql As String
    Try

      ' The SQL text is identical to the other full-column overloads. Only how the command is
      ' executed differs.
      strSql = "UPDATE [xContacts] SET " _
        & "[ContactCode] = @ContactCode, " _
        & "[ContactPosition] = @ContactPosition, " _
        & "[ContactFirstName] = @ContactFirstName, " _
        & "[ContactLastName] = @ContactLastName, " _
        & "[ContactInitials] = @ContactInitials, " _
        & "[ContactPhone1] = @ContactPhone1, " _
        & "[ContactPhone2] = @ContactPhone2, " _
        & "[ContactMobile] = @ContactMobile, " _
        & "[ContactFax] = @ContactFax, " _
        & "[ContactEmail] = @ContactEmail, " _
        & "[ContactNote] = @ContactNote, " _
        & "[ContactIsActive] = @ContactIsActive, " _
        & "[SalutationID] = @SalutationID, " _
        & "[CompanyID] = @CompanyID, " _
        & "[DepartmentID] = @DepartmentID, " _
        & "[ContactPicture] = @ContactPicture, " _
        & "[ContactIsEmployee] = @ContactIsEmployee, " _
        & "[ContactGUID] = @ContactGUID, " _
        & "[ContactIsJob] = @ContactIsJob " _
        & "WHERE [ContactID] = @ContactID"

      ' Passing stTransaction to the constructor sets the command's Transaction property.
      ' SqlClient requires this for any command on a connection that has an open local
      ' transaction.
      Using cmdToExecute As SqlCommand = _
        New SqlCommand(strSql, scConnection, stTransaction)

        cmdToExecute.Parameters.Add _
        ("@ContactID", SqlDbType.BigInt).Value = lngContactID

        cmdToExecute.Parameters.Add _
        ("@ContactCode", SqlDbType.NVarChar).Value = strContactCode

        cmdToExecute.Parameters.Add _
        ("@ContactPosition", SqlDbType.NVarChar).Value = strContactPosition

        cmdToExecute.Parameters.Add _
        ("@ContactFirstName", SqlDbType.NVarChar).Value = strContactFirstName

        cmdToExecute.Parameters.Add _
        ("@ContactLastName", SqlDbType.NVarChar).Value = strContactLastName

        cmdToExecute.Parameters.Add _
        ("@ContactInitials", SqlDbType.NVarChar).Value = strContactInitials

        cmdToExecute.Parameters.Add _
        ("@ContactPhone1", SqlDbType.NVarChar).Value = strContactPhone1

        cmdToExecute.Parameters.Add _
        ("@ContactPhone2", SqlDbType.NVarChar).Value = strContactPhone2

        cmdToExecute.Parameters.Add _
        ("@ContactMobile", SqlDbType.NVarChar).Value = strContactMobile

        cmdToExecute.Parameters.Add _
        ("@ContactFax", SqlDbType.NVarChar).Value = strContactFax

        cmdToExecute.Parameters.Add _
        ("@ContactEmail", SqlDbType.NVarChar).Value = strContactEmail

        cmdToExecute.Parameters.Add _
        ("@ContactNote", SqlDbType.NVarChar).Value = strContactNote

        cmdToExecute.Parameters.Add _
        ("@ContactIsActive", SqlDbType.Bit).Value = blnContactIsActive

        cmdToExecute.Parameters.Add _
        ("@SalutationID", SqlDbType.BigInt).Value = lngSalutationID

        cmdToExecute.Parameters.Add _
        ("@CompanyID", SqlDbType.BigInt).Value = lngCompanyID

        cmdToExecute.Parameters.Add _
        ("@DepartmentID", SqlDbType.BigInt).Value = lngDepartmentID

        ' Nothing is written as NULL, and this write is also subject to the caller's commit or
        ' rollback.
        If abytContactPicture Is Nothing Then
          cmdToExecute.Parameters.Add _
          ("@ContactPicture", SqlDbType.Image).Value = DBNull.Value
        Else
          cmdToExecute.Parameters.Add _
          ("@ContactPicture", SqlDbType.Image).Value = abytContactPicture
        End If

        cmdToExecute.Parameters.Add _
        ("@ContactIsEmployee", SqlDbType.Bit).Value = blnContactIsEmployee

        If guidContactGUID Is Nothing Then
          cmdToExecute.Parameters.Add _
          ("@ContactGUID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
        Else
          cmdToExecute.Parameters.Add _
          ("@ContactGUID", SqlDbType.UniqueIdentifier).Value = guidContactGUID
        End If

        If blnContactIsJob Is Nothing Then
          cmdToExecute.Parameters.Add _
          ("@ContactIsJob", SqlDbType.Bit).Value = DBNull.Value
        Else
          cmdToExecute.Parameters.Add _
          ("@ContactIsJob", SqlDbType.Bit).Value = blnContactIsJob
        End If

        ' Locks taken on the updated row are held by the caller's transaction until it commits or
        ' rolls back.
        cmdToExecute.ExecuteNonQuery()

      End Using

    Catch ex As System.Threading.ThreadAbortException
      ' Thread aborts are passed through unwrapped.
      Throw
    Catch ex As Exception
      ' The transaction is neither rolled back nor committed here. After a wrapped failure, the
      ' caller must decide what to do with it.
      Throw New System.ApplicationException("clsxContacts.Update: Error updating record in table ""xContacts"": " & ex.Message, ex)
    End Try

  End Sub

  ''' <summary>
  ''' Update data in table "dbo.xContacts" using an existing SqlTransaction
  ''' </summary>
  ''' <param name="scConnection">Existing SqlConnection to use for update</param>
  ''' <param name="stTransaction">Existing SqlTransaction to use for update</param>
  ''' <param name="lngContactID">Unique Id for the row</param>
  ''' <param name="aspParams">SqlParameter array of content to update</param>
  Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngContactID As Long, ByVal ParamArray aspParams() As SqlParameter)

    ' Performs a partial update enlisted in the caller's transaction. Only the columns named by
    ' aspParams change, and only once the caller commits.
    Dim strSql As String
    Dim lstRows As New List(Of String)
    Try

      ' Every name is checked for the leading '@' before the SQL text is built.
      For Each spParameter As SqlParameter In aspParams
        If Not spParameter.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
        ' Each parameter name becomes both the column name and its placeholder.
        lstRows.Add("[" & spParameter.ParameterName.TrimStart("@"c).ToString & "] = " & spParameter.ParameterName)
      Next

      ' The same empty-list rule applies: with no parameters, the statement is invalid and fails
      ' at the server.
      strSql = "UPDATE [xContacts] SET " & String.Join(", ", lstRows.ToArray) & " WHERE [ContactID] = @ContactID"

      ' Supplying the transaction here lets the command run on a connection that already has a
      ' pending transaction.
      Using cmdToExecute As SqlCommand = New SqlCommand(strSql, scConnection, stTransaction)
        cmdToExecute.Parameters.Add _
        ("@ContactID", SqlDbType.BigInt).Value = lngContactID
        ' The caller's parameters are added after @ContactID. Binding is by name, so this order
        ' has no effect on the SQL.
        cmdToExecute.Parameters.AddRange(aspParams)
        cmdToExecute.ExecuteNonQuery()
      End Using

    Catch ex As System.Threading.ThreadAbortException
      ' Thread aborts are passed through unwrapped.
      Throw
    Catch ex As Exception
      ' As in the full transactional overload, rollback is left to the caller.
      Throw New System.ApplicationException("clsxContacts.Update: Error updating record in table ""xContacts"": " & ex.Message, ex)
    End Try

  End Sub

#End Region

#Region "GetDataRow"
  ' *******************************************************************************************
  ' *  GetDataRow
  ' *******************************************************************************************
  ''' <summary>
  ''' Returns a System.Data.DataRow filled with the content of the first record found in table "dbo.xContacts"
  ''' </summary>
  ''' <returns>System.Data.DataRow</returns>
  Friend Shared Function GetDataRow() As DataRow

    ' Stays Nothing when the table has no rows, so callers must test for Nothing before reading
    ' columns.
    Dim drData As DataRow = Nothing

    Try

      ' There is no WHERE or ORDER BY, so the whole table is transferred to the client. The first
      ' row is whichever row the server happens to return first, and SQL does not guarantee that
      ' this is stable between calls.
      Dim strSql As String = _
        "SELECT " _
        & "[ContactID], " _
        & "[ContactCode], " _
        & "[ContactPosition], " _
        & "[ContactFirstName], " _
        & "[ContactLastName], " _
        & "[ContactInitials], " _
        & "[ContactPhone1], " _
        & "[ContactPhone2], " _
        & "[ContactMobile], " _
        & "[ContactFax], " _
        & "[ContactEmail], " _
        & "[ContactNote], " _
        & "[ContactIsActive], " _
        & "[SalutationID], " _
        & "[CompanyID], " _
        & "[DepartmentID], " _
        & "[ContactPicture], " _
        & "[ContactIsEmployee], " _
        & "[ContactGUID], " _
        & "[ContactIsJob] " _
        & "FROM [xContacts]"

      ' Each lookup opens its own connection, so it cannot see uncommitted changes made inside a
      ' caller's transaction on another connection.
      Using scConnection As New SqlConnection(gConnectionString)

        scConnection.Open()

        Using cmdToExecute As SqlCommand = New SqlCommand(strSql, scConnection)

          ' The connection is already open, so Fill uses it as it is and does not close it. The
          ' connection is closed further down.
          Using daToFill As SqlDataAdapter = New SqlDataAdapter(cmdToExecute)
            Using dtToFill As DataTable = New DataTable("xContacts")

              ' Fill builds the twenty columns from the result schema and loads every returned
              ' row.
              daToFill.Fill(dtToFill)

              ' Only row 0 is kept. All other loaded rows are discarded.
              If dtToFill.Rows.Count > 0 Then drData = dtToFill.Rows(0)

            End Using
          End Using

        End Using

        ' Closes the connection before End Using disposes it.
        scConnection.Close()

      End Using

    Catch ex As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      ' The message names GetDataRow, and the underlying error is kept as InnerException.
      Throw New System.ApplicationException("clsxContacts.GetDataRow: Error retrieving data from table ""xContacts"": " & ex.Message, ex)
    End Try

    ' Returns either the first row or Nothing. A failure never reaches this line, because every
    ' failure path throws.
    Return drData

  End Function

  ''' <summary>
  ''' Returns a System.Data.DataRow filled with the content of the first record found in table "dbo.xContacts"
  ''' </summary>
  ''' <returns>System.Data.DataRow</returns>
  ''' <param name="aspParams">SqlParameters used to select subset of table</param>
  Friend Shared Function GetDataRow(ByVal ParamArray aspParams() As SqlParameter) As DataRow

    ' Filters by equality on each parameter passed, combines the conditions with AND, and returns
    ' the first match or Nothing.
    Dim drData As DataRow = Nothing

    Try

      Dim strSql As String
      Dim lstRows As New List(Of String)

      ' The column list is the same as in the parameterless form. Only the WHERE clause added
      ' below differs.
      strSql = "SELECT " _
        & "[ContactID], " _
        & "[ContactCode], " _
        & "[ContactPosition], " _
        & "[ContactFirstName], " _
        & "[ContactLastName], " _
        & "[ContactInitials], " _
        & "[ContactPhone1], " _
        & "[ContactPhone2], " _
        & "[ContactMobile], " _
        & "[ContactFax], " _
        & "[ContactEmail], " _
        & "[ContactNote], " _
        & "[ContactIsActive], " _
        & "[SalutationID], " _
        & "[CompanyID], " _
        & "[DepartmentID], " _
        & "[ContactPicture], " _
        & "[ContactIsEmployee], " _
        & "[ContactGUID], " _
        & "[ContactIsJob] " _
        & "FROM [xContacts]"

      ' A name without a leading '@' throws before the connection is opened, and the general
      ' handler wraps it again.
      For Each spParameter As SqlParameter In aspParams
        If Not spParameter.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
        ' Trim removes '@' from both ends of the name to form the column name. For example,
        ' @CompanyID with value 5 and @ContactIsActive with value True give '[CompanyID] =
        ' @CompanyID AND [ContactIsActive] = @ContactIsActive'.
        lstRows.Add("[" & spParameter.ParameterName.Trim("@"c).ToString & "] = " & spParameter.ParameterName)
      Next

      ' With no parameters, no WHERE clause is added and the function behaves like the
      ' parameterless GetDataRow. Join here is the Visual Basic runtime function and joins the
      ' array with the given delimiter. A parameter whose value is DBNull.Value is compared with
      ' '=', which under the default ANSI_NULLS setting matches no rows.
      If lstRows.Count > 0 Then strSql &= " WHERE " & Join(lstRows.ToArray, " AND ")

      Using scConnection As New SqlConnection(gConnectionString)

        scConnection.Open()

        Using cmdToExecute As SqlCommand = New SqlCommand(strSql, scConnection)

          ' Every placeholder in the WHERE clause has a parameter, because both are built from the
          ' same array.
          cmdToExecute.Parameters.AddRange(aspParams)

          Using daToFill As SqlDataAdapter = New SqlDataAdapter(cmdToExecute)
            Using dtToFill As DataTable = New DataTable("xContacts")

              daToFill.Fill(dtToFill)

              ' With several matches, only the first returned row is kept, and there is no
              ' ordering that decides which one it is.
              If dtToFill.Rows.Count > 0 Then drData = dtToFill.Rows(0)

            End Using
          End Using

        End Using

        scConnection.Close()

      End Using

    Catch ex As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New System.ApplicationException("clsxContacts.GetDataRow: Error retrieving data from table ""xContacts"": " & ex.Message, ex)
    End Try

    ' Returns Nothing when nothing matched the filter.
    Return drData

  End Function

  ''' <summary>
  ''' Returns a System.Data.DataRow filled with the content of the first record found in table "dbo.xContacts" using "LIKE" for SqlParameters where applicable
  ''' </summary>
  ''' <returns>System.Data.DataRow</returns>
  ''' <param name="aspParams">SqlParameters used to select subset of table</param>
  Friend Shared Function GetDataRowLike(ByVal ParamArray aspParams() As SqlParameter) As DataRow

    ' This function will use the "LIKE" operator in the WHERE condition for all String parameters allowing wild-card searches to be executed.
    Dim drData As DataRow = Nothing

    ' Builds the same AND-joined filter as GetDataRow, but uses LIKE for parameters whose current
    ' value is a String.
    Try

      Dim strSql As String
      Dim lstRows As New List(Of String)

      strSql = "SELECT " _
        & "[ContactID], " _
        & "[ContactCode], " _
        & "[ContactPosition], " _
        & "[ContactFirstName], " _
        & "[ContactLastName], " _
        & "[ContactInitials], " _
        & "[ContactPhone1], " _
        & "[ContactPhone2], " _
        & "[ContactMobile], " _
        & "[ContactFax], " _
        & "[ContactEmail], " _
        & "[ContactNote], " _
        & "[ContactIsActive], " _
        & "[SalutationID], " _
        & "[CompanyID], " _
        & "[DepartmentID], " _
        & "[ContactPicture], " _
        & "[ContactIsEmployee], " _
        & "[ContactGUID], " _
        & "[ContactIsJob] " _
        & "FROM [xContacts]"

      ' Parameters are processed in the order passed. Each one adds one condition.
      For Each spParameter As SqlParameter In aspParams
        If Not spParameter.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
        ' The choice depends on the runtime type of Value, not on SqlDbType. A Long, Boolean, Guid
        ' or DBNull value still compares with '=', and so does a string parameter whose Value has
        ' not been assigned yet.
        If TypeOf spParameter.Value Is String Then
          ' The caller supplies any wildcards in the value. For example, '@ContactLastName' set to
          ' 'Sm%' matches every last name starting with Sm. A value without '%' acts like
          ' equality, apart from LIKE's own meaning for '_' and '['.
          lstRows.Add("[" & spParameter.ParameterName.Trim("@"c).ToString & "] LIKE " & spParameter.ParameterName)
        Else
          lstRows.Add("[" & spParameter.ParameterName.Trim("@"c).ToString & "] = " & spParameter.ParameterName)
        End If
      Next

      ' With no parameters, no WHERE clause is added, and the first row of the whole table comes
      ' back.
      If lstRows.Count > 0 Then strSql &= " WHERE " & Join(lstRows.ToArray, " AND ")

      Using scConnection As New SqlConnection(gConnectionString)

        scConnection.Open()

        Using cmdToExecute As SqlCommand = New SqlCommand(strSql, scConnection)

          ' The same parameter objects supply the values for both the LIKE and the '=' conditions.
          cmdToExecute.Parameters.AddRange(aspParams)

          Using daToFill As SqlDataAdapter = New SqlDataAdapter(cmdToExecute)
            Using dtToFill As DataTable = New DataTable("xContacts")

              daToFill.Fill(dtToFill)

              ' Only the first matching row is kept. A wildcard search can match many rows, and no
              ' ordering chooses among them.
              If dtToFill.Rows.Count > 0 Then drData = dtToFill.Rows(0)

            End Using
          End Using

        End Using

        ' Closes the connection before disposal, as the other readers do.
        scConnection.Close()

      End Using

    Catch ex As System.Threading.ThreadAbortException
      ' Thread aborts are passed through unwrapped.
      Throw
    Catch ex As Exception
      Throw New System.ApplicationException("clsxContacts.GetDataRow: Error retrieving data from table ""xContacts"": " & ex.Message, ex)
    End Try

    ' Returns Nothing when no row matched.
    Return drData

  End Function

  ''' <summary>
  ''' Returns a System.Data.DataRow filled with the primary key content of the first record found in table "dbo.xContacts"
  ''' </summary>
  ''' <returns>System.Data.DataRow</returns>
  ''' <param name="lngContactID">Unique Id for the row</param>
  Friend Shared Function GetDataRow(ByVal lngContactID As Long) As DataRow

    ' Looks up a contact by ContactID and returns Nothing when no contact has this ID.
    Dim drData As DataRow = Nothing

    Try

      ' The WHERE clause is fixed to the key column, so no caller-built SQL is involved.
      Dim strSql As String = _
        "SELECT " _
        & "[ContactID], " _
        & "[ContactCode], " _
        & "[ContactPosition], " _
        & "[ContactFirstName], " _
        & "[ContactLastName], " _
        & "[ContactInitials], " _
        & "[ContactPhone1], " _
        & "[ContactPhone2], " _
        & "[ContactMobile], " _
        & "[ContactFax], " _
        & "[ContactEmail], " _
        & "[ContactNote], " _
        & "[ContactIsActive], " _
        & "[SalutationID], " _
        & "[CompanyID], " _
        & "[DepartmentID], " _
        & "[ContactPicture], " _
        & "[ContactIsEmployee], " _
        & "[ContactGUID], " _
        & "[ContactIsJob] " _
        & "FROM [xContacts]" _
        & " WHERE [ContactID] = @ContactID"

      Using scConnection As New SqlConnection(gConnectionString)

        scConnection.Open()

        Using cmdToExecute As SqlCommand = New SqlCommand(strSql, scConnection)

          ' AddWithValue infers the SQL type from the boxed Long, which gives BigInt, the same
          ' type the Update overloads use explicitly for this key.
          cmdToExecute.Parameters.AddWithValue("@ContactID", lngContactID)

          Using daToFill As SqlDataAdapter = New SqlDataAdapter(cmdToExecute)
            Using dtToFill As DataTable = New DataTable("xContacts")

              daToFill.Fill(dtToFill)

              ' The XML summary calls ContactID the row's unique Id, so row 0 is the contact when
              ' one exists.
              If dtToFill.Rows.Count > 0 Then drData = dtToFill.Rows(0)

            End Using
          End Using

        End Using

        ' Closes the connection before disposal, as the other readers do.
        scConnection.Close()

      End Using

    Catch ex As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New System.ApplicationException("clsxContacts.GetDataRow: Error retrieving data from table ""xContacts"": " & ex.Message, ex)
    End Try

    ' Returns Nothing when the ID was not found, with no exception raised.
    Return drData

  End Function

#End Region

#Region "GetDataTable"
  ' *******************************************************************************************
  ' *  GetDataTable
  ' *******************************************************************************************
  ''' <summary>
  ''' Returns a System.Data.DataTable filled with the content of table "dbo.xContacts"
  ''' </summary>
  ''' <returns>System.Data.DataTable</returns>
  Friend Shared Function GetDataTable() As DataTable

    ' Declared outside Try so it can be returned after the Using blocks. The return is reached
    ' only when Fill succeeded, because every failure path throws.
    Dim dtData As DataTable

    Try

      ' The whole table is read with no filter and no ordering. Row order in the result is
      ' whatever the server returns.
      Dim strSql As String = _
        "SELECT " _
        & "[ContactID], " _
        & "[ContactCode], " _
        & "[ContactPosition], " _
        & "[ContactFirstName], " _
        & "[ContactLastName], " _
        & "[ContactInitials], " _
        & "[ContactPhone1], " _
        & "[ContactPhone2], " _
        & "[ContactMobile], " _
        & "[ContactFax], " _
        & "[ContactEmail], " _
        & "[ContactNote], " _
        & "[ContactIsActive], " _
        & "[SalutationID], " _
        & "[CompanyID], " _
        & "[DepartmentID], " _
        & "[ContactPicture], " _
        & "[ContactIsEmployee], " _
        & "[ContactGUID], " _
        & "[ContactIsJob] " _
        & "FROM [xContacts]"

      ' Opens its own connection for the read.
      Using scConnection As New SqlConnection(gConnectionString)

        scConnection.Open()

        ' No parameters are bound, because the query has none.
        Using cmdToExecute As SqlCommand = New SqlCommand(strSql, scConnection)

          Using daToFill As SqlDataAdapter = New SqlDataAdapter(cmdToExecute)
            ' Unlike in the GetDataRow functions, this table is not wrapped in Using, because it
            ' is handed to the caller, who owns it from here on. It is named xContacts, like the
            ' tables used internally by the other readers.
            dtData = New DataTable("xContacts")

            ' When the table has no rows, Fill still creates the columns, so callers get an empty
            ' DataTable with columns rather than Nothing.
            daToFill.Fill(dtData)

          End Using

        End Using

        ' Closes the connection before End Using disposes it.
        scConnection.Close()

      End Using

    Catch ex As System.Threading.ThreadAbortException
      ' Thread aborts are passed through unwrapped.
      Throw
    Catch ex As Exception
      ' The wrapped message names GetDataTable, and the SQL error is kept as InnerException.
      Throw New System.ApplicationException("clsxContacts.GetDataTable: Error retrieving data from table ""xContacts"": " & ex.Message, ex)
    End Try

    ' Hands the filled table to the caller, which can read the rows and add it to a DataSet.
    Return dtData

  End Function

#End Region

#End Region

End Class

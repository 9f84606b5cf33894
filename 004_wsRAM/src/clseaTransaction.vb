' Writes single rows into the eaTransaction table through six Shared Insert overloads that differ
' in two ways. The first is who owns the connection: the method opens its own from
' ApplicationVariables.gConnectionString, or it uses the caller's open SqlConnection, with or
' without the caller's SqlTransaction. The second is who supplies TransactionID: either the
' database generates it and the Function returns it via SELECT @@Identity, or the caller passes it
' and the Sub returns nothing. Every overload binds its arguments as typed, named SqlParameters,
' sending DBNull.Value for empty nullable flags, and runs the INSERT with ExecuteNonQuery. The
' class keeps no state; the only shared value is the global connection string. Any failure except
' a thread abort is rethrown as an ApplicationException that carries the original error as
' InnerException.
Imports System.Data.SqlClient

''' <summary>
''' Holds data for the <c>eaTransaction</c> table.
''' </summary>
Partial Friend NotInheritable Class clseaTransaction

#Region "Public Methods"

#Region "Insert"

    ''' <summary>
    ''' Inserts a record into the <c>eaTransaction</c> table.
    ''' </summary>
    ''' <param name="dtTransactionDate">Value of <c>TransactionDate</c> column.</param>
    ''' <param name="lngTransactionLocationToID">Value of <c>TransactionLocationToID</c> column.</param>
    ''' <param name="lngTransactionLocationFromID">Value of <c>TransactionLocationFromID</c> column.</param>
    ''' <param name="lngAssetID">Value of <c>AssetID</c> column.</param>
    ''' <param name="lngUserID">Value of <c>UserID</c> column.</param>
    ''' <param name="lngReasonID">Value of <c>ReasonID</c> column.</param>
    ''' <param name="strTransactionComments">Value of <c>TransactionComments</c> column.</param>
    ''' <param name="lngTransactionTypeID">Value of <c>TransactionTypeID</c> column.</param>
    ''' <param name="strTransactionPO">Value of <c>TransactionPO</c> column.</param>
    ''' <param name="strTransactionInvoice">Value of <c>TransactionInvoice</c> column.</param>
    ''' <param name="intTransactionAssignedTo">Value of <c>TransactionAssignedTo</c> column.</param>
    ''' <param name="intTransactionCost">Value of <c>TransactionCost</c> column.</param>
    ''' <param name="strTransactionAssignedType">Value of <c>TransactionAssignedType</c> column.</param>
    ''' <param name="lngContactID">Value of <c>ContactID</c> column.</param>
    ''' <param name="blnTransactionIsCurrent">Value of <c>TransactionIsCurrent</c> column.</param>
    ''' <param name="blnTransactionIsCost">Value of <c>TransactionIsCost</c> column.</param>
    ''' <param name="blnTransactionIsUpdated">Value of <c>TransactionIsUpdated</c> column.</param>
    ''' <returns>Identity value of inserted record.</returns>
    ''' <exception cref="ApplicationException">Insert fails.</exception>
    Friend Shared Function Insert _
       ( _
           ByVal dtTransactionDate As Date, _
           ByVal lngTransactionLocationToID As Long, _
           ByVal lngTransactionLocationFromID As Long, _
           ByVal lngAssetID As Long, _
           ByVal lngUserID As Long, _
           ByVal lngReasonID As Long, _
           ByVal strTransactionComments As String, _
           ByVal lngTransactionTypeID As Long, _
           ByVal strTransactionPO As String, _
           ByVal strTransactionInvoice As String, _
           ByVal intTransactionAssignedTo As Integer, _
           ByVal intTransactionCost As Integer, _
           ByVal strTransactionAssignedType As String, _
           ByVal lngContactID As Long, _
           ByVal blnTransactionIsCurrent As Boolean, _
           ByVal blnTransactionIsCost As System.Nullable(Of Boolean), _
           ByVal blnTransactionIsUpdated As System.Nullable(Of Boolean) _
       ) _
       As Long

        ' Gets the new row's key in two steps on one open connection: the INSERT runs first, then
        ' SELECT @@Identity reads the identity value generated in that connection's session. Both
        ' commands must share the connection, because @@Identity is per session and a second
        ' connection would not see the value just generated.
        Dim sqlQuery As String
        ' Declared outside the Try so the Return after End Try can use it; every Catch rethrows,
        ' so the value is only returned after both commands succeed.
        Dim lngIdentity As Long

        Try

            ' TransactionID is left out of the column list so the database assigns it. The
            ' seventeen @ names here must match the names given to Parameters.Add below exactly,
            ' because SqlClient binds parameters by name, not by position.
            sqlQuery = "INSERT INTO [eaTransaction] " & _
                       "([TransactionDate], [TransactionLocationToID], [TransactionLocationFromID], [AssetID], [UserID], [ReasonID], [TransactionComments], [TransactionTypeID], [TransactionPO], [TransactionInvoice], [TransactionAssignedTo], [TransactionCost], [TransactionAssignedType], [ContactID], [TransactionIsCurrent], [TransactionIsCost], [TransactionIsUpdated]) " & _
                       "VALUES (@TransactionDate, @TransactionLocationToID, @TransactionLocationFromID, @AssetID, @UserID, @ReasonID, @TransactionComments, @TransactionTypeID, @TransactionPO, @TransactionInvoice, @TransactionAssignedTo, @TransactionCost, @TransactionAssignedType, @ContactID, @TransactionIsCurrent, @TransactionIsCost, @TransactionIsUpdated)"

            ' The Using block owns this connection: it is opened here and disposed at End Using
            ' whether the insert succeeds or throws. A bad connection string or unreachable server
            ' fails at Open and reaches the caller through the ApplicationException wrapper.
            Using cnInsert As New SqlConnection(ApplicationVariables.gConnectionString)

                cnInsert.Open()

                ' Insert record.
                Using cmInsert As New SqlCommand(sqlQuery, cnInsert)
                    ' SQL datetime only holds dates from 1753-01-01 through 9999-12-31. For
                    ' example, an unset Date (0001-01-01) is outside that range, so the command
                    ' fails when it executes and the error comes back wrapped.
                    cmInsert.Parameters.Add("@TransactionDate", SqlDbType.DateTime).Value = dtTransactionDate
                    ' Each Long ID maps to BigInt with the full 64-bit range. The method checks no
                    ' ID for range or existence; any constraint the server enforces rejects the
                    ' row as a SqlException, which is wrapped below.
                    cmInsert.Parameters.Add("@TransactionLocationToID", SqlDbType.BigInt).Value = lngTransactionLocationToID
                    cmInsert.Parameters.Add("@TransactionLocationFromID", SqlDbType.BigInt).Value = lngTransactionLocationFromID
                    cmInsert.Parameters.Add("@AssetID", SqlDbType.BigInt).Value = lngAssetID
                    cmInsert.Parameters.Add("@UserID", SqlDbType.BigInt).Value = lngUserID
                    cmInsert.Parameters.Add("@ReasonID", SqlDbType.BigInt).Value = lngReasonID
                    ' NVarChar is added without a size, so SqlClient sizes it from the string's
                    ' length. A Nothing string leaves Value null, and SqlClient then treats the
                    ' parameter as not supplied, so the command fails instead of storing NULL. The
                    ' same holds for the PO, Invoice and AssignedType strings.
                    cmInsert.Parameters.Add("@TransactionComments", SqlDbType.NVarChar).Value = strTransactionComments
                    cmInsert.Parameters.Add("@TransactionTypeID", SqlDbType.BigInt).Value = lngTransactionTypeID
                    cmInsert.Parameters.Add("@TransactionPO", SqlDbType.NVarChar).Value = strTransactionPO
                    cmInsert.Parameters.Add("@TransactionInvoice", SqlDbType.NVarChar).Value = strTransactionInvoice
                    ' Both values are 32-bit Int, matching the Integer arguments. A cost therefore
                    ' reaches the database as a whole number, exactly as the caller converted it.
                    cmInsert.Parameters.Add("@TransactionAssignedTo", SqlDbType.Int).Value = intTransactionAssignedTo
                    cmInsert.Parameters.Add("@TransactionCost", SqlDbType.Int).Value = intTransactionCost
                    cmInsert.Parameters.Add("@TransactionAssignedType", SqlDbType.NVarChar).Value = strTransactionAssignedType
                    cmInsert.Parameters.Add("@ContactID", SqlDbType.BigInt).Value = lngContactID
                    ' This flag is a plain Boolean, so it is always sent as 1 or 0 and never as
                    ' NULL, unlike the two nullable flags that follow.
                    cmInsert.Parameters.Add("@TransactionIsCurrent", SqlDbType.Bit).Value = blnTransactionIsCurrent
                    ' A Nullable(Of Boolean) with no value boxes to Nothing, and a Nothing
                    ' parameter value would not be sent at all. The empty case is therefore
                    ' swapped for DBNull.Value so the column gets SQL NULL. For example, Nothing
                    ' stores NULL, True stores 1 and False stores 0.
                    If blnTransactionIsCost Is Nothing Then
                        cmInsert.Parameters.Add("@TransactionIsCost", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        cmInsert.Parameters.Add("@TransactionIsCost", SqlDbType.Bit).Value = blnTransactionIsCost
                    End If
                    ' Same empty-to-DBNull mapping as TransactionIsCost, for the second nullable
                    ' flag.
                    If blnTransactionIsUpdated Is Nothing Then
                        cmInsert.Parameters.Add("@TransactionIsUpdated", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        cmInsert.Parameters.Add("@TransactionIsUpdated", SqlDbType.Bit).Value = blnTransactionIsUpdated
                    End If
                    ' The affected-row count is not used. Server-side failures such as constraint
                    ' violations, conversion overflows or timeouts surface here as exceptions.
                    cmInsert.ExecuteNonQuery()
                End Using

                ' Get identity.
                Using cmIdentity As New SqlCommand("SELECT @@Identity", cnInsert)
                    ' @@Identity comes back as a numeric value that CLng converts; for example, a
                    ' new row keyed 1042 yields 1042L. If the session generated no identity, the
                    ' scalar is DBNull, CLng throws InvalidCastException, and that exception is
                    ' wrapped like any other failure.
                    lngIdentity = CLng(cmIdentity.ExecuteScalar())
                End Using

                ' Runs only on the success path; when an exception skips this line, the Dispose at
                ' End Using closes the connection instead.
                cnInsert.Close()

            End Using

        Catch exThread As System.Threading.ThreadAbortException
            ' This Catch sits before the general one so a thread abort passes through unchanged
            ' rather than being wrapped into an ApplicationException that would disguise it.
            Throw

        Catch ex As Exception
            ' The doubled quotes in the literal produce single quote marks in the text. For
            ' example, an inner message of "Timeout expired." gives: clseaTransaction.Insert:
            ' Error inserting record to table "eaTransaction": Timeout expired. The original
            ' exception stays available as InnerException.
            Throw New ApplicationException("clseaTransaction.Insert: Error inserting record to table """ & "eaTransaction" & """: " & ex.Message, ex)

        End Try

        ' Reached only when both commands succeeded, so this is the identity read just after the
        ' insert.
        Return lngIdentity
    End Function

    ''' <summary>
    ''' Inserts a record into the <c>eaTransaction</c> table.
    ''' </summary>
    ''' <param name="lngTransactionID">Value of <c>TransactionID</c> column.</param>
    ''' <param name="dtTransactionDate">Value of <c>TransactionDate</c> column.</param>
    ''' <param name="lngTransactionLocationToID">Value of <c>TransactionLocationToID</c> column.</param>
    ''' <param name="lngTransactionLocationFromID">Value of <c>TransactionLocationFromID</c> column.</param>
    ''' <param name="lngAssetID">Value of <c>AssetID</c> column.</param>
    ''' <param name="lngUserID">Value of <c>UserID</c> column.</param>
    ''' <param name="lngReasonID">Value of <c>ReasonID</c> column.</param>
    ''' <param name="strTransactionComments">Value of <c>TransactionComments</c> column.</param>
    ''' <param name="lngTransactionTypeID">Value of <c>TransactionTypeID</c> column.</param>
    ''' <param name="strTransactionPO">Value of <c>TransactionPO</c> column.</param>
    ''' <param name="strTransactionInvoice">Value of <c>TransactionInvoice</c> column.</param>
    ''' <param name="intTransactionAssignedTo">Value of <c>TransactionAssignedTo</c> column.</param>
    ''' <param name="intTransactionCost">Value of <c>TransactionCost</c> column.</param>
    ''' <param name="strTransactionAssignedType">Value of <c>TransactionAssignedType</c> column.</param>
    ''' <param name="lngContactID">Value of <c>ContactID</c> column.</param>
    ''' <param name="blnTransactionIsCurrent">Value of <c>TransactionIsCurrent</c> column.</param>
    ''' <param name="blnTransactionIsCost">Value of <c>TransactionIsCost</c> column.</param>
    ''' <param name="blnTransactionIsUpdated">Value of <c>TransactionIsUpdated</c> column.</param>
    ''' <exception cref="ApplicationException">Insert fails.</exception>
    Friend Shared Sub Insert _
       ( _
           ByVal lngTransactionID As Long, _
           ByVal dtTransactionDate As Date, _
           ByVal lngTransactionLocationToID As Long, _
           ByVal lngTransactionLocationFromID As Long, _
           ByVal lngAssetID As Long, _
           ByVal lngUserID As Long, _
           ByVal lngReasonID As Long, _
           ByVal strTransactionComments As String, _
           ByVal lngTransactionTypeID As Long, _
           ByVal strTransactionPO As String, _
           ByVal strTransactionInvoice As String, _
           ByVal intTransactionAssignedTo As Integer, _
           ByVal intTransactionCost As Integer, _
           ByVal strTransactionAssignedType As String, _
           ByVal lngContactID As Long, _
           ByVal blnTransactionIsCurrent As Boolean, _
           ByVal blnTransactionIsCost As System.Nullable(Of Boolean), _
           ByVal blnTransactionIsUpdated As System.Nullable(Of Boolean) _
       )

        ' Inserts a row whose TransactionID the caller chooses, on a connection this method opens
        ' and disposes itself. No key is returned because the caller already has it.
        Dim sqlQuery As String

        Try

            ' All three statements travel as one command, so SET IDENTITY_INSERT ON, the INSERT
            ' and SET IDENTITY_INSERT OFF run in the same session in that order. Without ON, SQL
            ' Server refuses an explicit value for the identity column. SQL Server allows
            ' IDENTITY_INSERT to be ON for only one table per session at a time.
            sqlQuery = "SET IDENTITY_INSERT [eaTransaction] ON; INSERT INTO [eaTransaction] " & _
                       "([TransactionID], [TransactionDate], [TransactionLocationToID], [TransactionLocationFromID], [AssetID], [UserID], [ReasonID], [TransactionComments], [TransactionTypeID], [TransactionPO], [TransactionInvoice], [TransactionAssignedTo], [TransactionCost], [TransactionAssignedType], [ContactID], [TransactionIsCurrent], [TransactionIsCost], [TransactionIsUpdated]) " & _
                       "VALUES (@TransactionID, @TransactionDate, @TransactionLocationToID, @TransactionLocationFromID, @AssetID, @UserID, @ReasonID, @TransactionComments, @TransactionTypeID, @TransactionPO, @TransactionInvoice, @TransactionAssignedTo, @TransactionCost, @TransactionAssignedType, @ContactID, @TransactionIsCurrent, @TransactionIsCost, @TransactionIsUpdated); SET IDENTITY_INSERT [eaTransaction] OFF"

            ' Connection handling matches the first overload: the connection is opened here and
            ' disposed at End Using on both the success and the failure path.
            Using cnInsert As New SqlConnection(ApplicationVariables.gConnectionString)

                cnInsert.Open()

                ' Insert record.
                Using cmInsert As New SqlCommand(sqlQuery, cnInsert)
                    ' The caller's key is written exactly as given. Whether a value already in use
                    ' is rejected depends on the table's own constraints, and any rejection comes
                    ' back as the wrapped exception.
                    cmInsert.Parameters.Add("@TransactionID", SqlDbType.BigInt).Value = lngTransactionID
                    cmInsert.Parameters.Add("@TransactionDate", SqlDbType.DateTime).Value = dtTransactionDate
                    cmInsert.Parameters.Add("@TransactionLocationToID", SqlDbType.BigInt).Value = lngTransactionLocationToID
                    cmInsert.Parameters.Add("@TransactionLocationFromID", SqlDbType.BigInt).Value = lngTransactionLocationFromID
                    cmInsert.Parameters.Add("@AssetID", SqlDbType.BigInt).Value = lngAssetID
                    cmInsert.Parameters.Add("@UserID", SqlDbType.BigInt).Value = lngUserID
                    cmInsert.Parameters.Add("@ReasonID", SqlDbType.BigInt).Value = lngReasonID
                    cmInsert.Parameters.Add("@TransactionComments", SqlDbType.NVarChar).Value = strTransactionComments
                    cmInsert.Parameters.Add("@TransactionTypeID", SqlDbType.BigInt).Value = lngTransactionTypeID
                    cmInsert.Parameters.Add("@TransactionPO", SqlDbType.NVarChar).Value = strTransactionPO
                    cmInsert.Parameters.Add("@TransactionInvoice", SqlDbType.NVarChar).Value = strTransactionInvoice
                    cmInsert.Parameters.Add("@TransactionAssignedTo", SqlDbType.Int).Value = intTransactionAssignedTo
                    cmInsert.Parameters.Add("@TransactionCost", SqlDbType.Int).Value = intTransactionCost
                    cmInsert.Parameters.Add("@TransactionAssignedType", SqlDbType.NVarChar).Value = strTransactionAssignedType
                    cmInsert.Parameters.Add("@ContactID", SqlDbType.BigInt).Value = lngContactID
                    cmInsert.Parameters.Add("@TransactionIsCurrent", SqlDbType.Bit).Value = blnTransactionIsCurrent
                    ' Empty nullable flags become DBNull.Value, as in the identity-returning
                    ' overloads, so they store NULL rather than leaving the parameter unsent.
                    If blnTransactionIsCost Is Nothing Then
                        cmInsert.Parameters.Add("@TransactionIsCost", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        cmInsert.Parameters.Add("@TransactionIsCost", SqlDbType.Bit).Value = blnTransactionIsCost
                    End If
                    If blnTransactionIsUpdated Is Nothing Then
                        cmInsert.Parameters.Add("@TransactionIsUpdated", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        cmInsert.Parameters.Add("@TransactionIsUpdated", SqlDbType.Bit).Value = blnTransactionIsUpdated
                    End If
                    ' Executes the whole ON, INSERT, OFF batch in one round trip. Nothing is read
                    ' back, since the key is already known.
                    cmInsert.ExecuteNonQuery()
                End Using

                ' As in the first overload, an exception skips this line and End Using closes the
                ' connection.
                cnInsert.Close()

            End Using

        Catch exThread As System.Threading.ThreadAbortException
            ' A thread abort is rethrown untouched; this Catch must stay ahead of the general
            ' Exception handler.
            Throw

        Catch ex As Exception
            ' The text is the same for every overload, so it does not tell which Insert failed;
            ' the InnerException carries the specific server error.
            Throw New ApplicationException("clseaTransaction.Insert: Error inserting record to table """ & "eaTransaction" & """: " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Inserts a record into the <c>eaTransaction</c> table.
    ''' </summary>
    ''' <param name="scConnection">SQLConnection object.</param>
    ''' <param name="dtTransactionDate">Value of <c>TransactionDate</c> column.</param>
    ''' <param name="lngTransactionLocationToID">Value of <c>TransactionLocationToID</c> column.</param>
    ''' <param name="lngTransactionLocationFromID">Value of <c>TransactionLocationFromID</c> column.</param>
    ''' <param name="lngAssetID">Value of <c>AssetID</c> column.</param>
    ''' <param name="lngUserID">Value of <c>UserID</c> column.</param>
    ''' <param name="lngReasonID">Value of <c>ReasonID</c> column.</param>
    ''' <param name="strTransactionComments">Value of <c>TransactionComments</c> column.</param>
    ''' <param name="lngTransactionTypeID">Value of <c>TransactionTypeID</c> column.</param>
    ''' <param name="strTransactionPO">Value of <c>TransactionPO</c> column.</param>
    ''' <param name="strTransactionInvoice">Value of <c>TransactionInvoice</c> column.</param>
    ''' <param name="intTransactionAssignedTo">Value of <c>TransactionAssignedTo</c> column.</param>
    ''' <param name="intTransactionCost">Value of <c>TransactionCost</c> column.</param>
    ''' <param name="strTransactionAssignedType">Value of <c>TransactionAssignedType</c> column.</param>
    ''' <param name="lngContactID">Value of <c>ContactID</c> column.</param>
    ''' <param name="blnTransactionIsCurrent">Value of <c>TransactionIsCurrent</c> column.</param>
    ''' <param name="blnTransactionIsCost">Value of <c>TransactionIsCost</c> column.</param>
    ''' <param name="blnTransactionIsUpdated">Value of <c>TransactionIsUpdated</c> column.</param>
    ''' <returns>Identity value of inserted record.</returns>
    ''' <exception cref="ApplicationException">Insert fails.</exception>
    Friend Shared Function Insert _
       ( _
           ByVal scConnection As SqlConnection, _
           ByVal dtTransactionDate As Date, _
           ByVal lngTransactionLocationToID As Long, _
           ByVal lngTransactionLocationFromID As Long, _
           ByVal lngAssetID As Long, _
           ByVal lngUserID As Long, _
           ByVal lngReasonID As Long, _
           ByVal strTransactionComments As String, _
           ByVal lngTransactionTypeID As Long, _
           ByVal strTransactionPO As String, _
           ByVal strTransactionInvoice As String, _
           ByVal intTransactionAssignedTo As Integer, _
           ByVal intTransactionCost As Integer, _
           ByVal strTransactionAssignedType As String, _
           ByVal lngContactID As Long, _
           ByVal blnTransactionIsCurrent As Boolean, _
           ByVal blnTransactionIsCost As System.Nullable(Of Boolean), _
           ByVal blnTransactionIsUpdated As System.Nullable(Of Boolean) _
       ) _
       As Long

        ' Same insert-then-read-identity flow as the first overload, but on the caller's
        ' scConnection. This method never opens, closes or disposes that connection, so the caller
        ' must pass it already open and remains its owner. A closed connection makes
        ' ExecuteNonQuery throw InvalidOperationException, which is wrapped. If the connection has
        ' a pending SqlTransaction, SqlClient rejects these commands because they carry no
        ' transaction; the stTransaction overload covers that case.
        Dim sqlQuery As String
        Dim lngIdentity As Long

        Try

            ' The column list again leaves out TransactionID so the server generates it.
            sqlQuery = "INSERT INTO [eaTransaction] " & _
                       "([TransactionDate], [TransactionLocationToID], [TransactionLocationFromID], [AssetID], [UserID], [ReasonID], [TransactionComments], [TransactionTypeID], [TransactionPO], [TransactionInvoice], [TransactionAssignedTo], [TransactionCost], [TransactionAssignedType], [ContactID], [TransactionIsCurrent], [TransactionIsCost], [TransactionIsUpdated]) " & _
                       "VALUES (@TransactionDate, @TransactionLocationToID, @TransactionLocationFromID, @AssetID, @UserID, @ReasonID, @TransactionComments, @TransactionTypeID, @TransactionPO, @TransactionInvoice, @TransactionAssignedTo, @TransactionCost, @TransactionAssignedType, @ContactID, @TransactionIsCurrent, @TransactionIsCost, @TransactionIsUpdated)"

            ' Insert record.
            Using cmInsert As New SqlCommand(sqlQuery, scConnection)
                ' The parameter set is identical to the self-connecting overload, so any column
                ' added to the table must be added to every overload's text and parameters
                ' together.
                cmInsert.Parameters.Add("@TransactionDate", SqlDbType.DateTime).Value = dtTransactionDate
                cmInsert.Parameters.Add("@TransactionLocationToID", SqlDbType.BigInt).Value = lngTransactionLocationToID
                cmInsert.Parameters.Add("@TransactionLocationFromID", SqlDbType.BigInt).Value = lngTransactionLocationFromID
                cmInsert.Parameters.Add("@AssetID", SqlDbType.BigInt).Value = lngAssetID
                cmInsert.Parameters.Add("@UserID", SqlDbType.BigInt).Value = lngUserID
                cmInsert.Parameters.Add("@ReasonID", SqlDbType.BigInt).Value = lngReasonID
                cmInsert.Parameters.Add("@TransactionComments", SqlDbType.NVarChar).Value = strTransactionComments
                cmInsert.Parameters.Add("@TransactionTypeID", SqlDbType.BigInt).Value = lngTransactionTypeID
                cmInsert.Parameters.Add("@TransactionPO", SqlDbType.NVarChar).Value = strTransactionPO
                cmInsert.Parameters.Add("@TransactionInvoice", SqlDbType.NVarChar).Value = strTransactionInvoice
                cmInsert.Parameters.Add("@TransactionAssignedTo", SqlDbType.Int).Value = intTransactionAssignedTo
                cmInsert.Parameters.Add("@TransactionCost", SqlDbType.Int).Value = intTransactionCost
                cmInsert.Parameters.Add("@TransactionAssignedType", SqlDbType.NVarChar).Value = strTransactionAssignedType
                cmInsert.Parameters.Add("@ContactID", SqlDbType.BigInt).Value = lngContactID
                cmInsert.Parameters.Add("@TransactionIsCurrent", SqlDbType.Bit).Value = blnTransactionIsCurrent
                ' Nothing becomes DBNull.Value so the column stores NULL and the parameter is not
                ' dropped.
                If blnTransactionIsCost Is Nothing Then
                    cmInsert.Parameters.Add("@TransactionIsCost", SqlDbType.Bit).Value = DBNull.Value
                Else
                    cmInsert.Parameters.Add("@TransactionIsCost", SqlDbType.Bit).Value = blnTransactionIsCost
                End If
                If blnTransactionIsUpdated Is Nothing Then
                    cmInsert.Parameters.Add("@TransactionIsUpdated", SqlDbType.Bit).Value = DBNull.Value
                Else
                    cmInsert.Parameters.Add("@TransactionIsUpdated", SqlDbType.Bit).Value = blnTransactionIsUpdated
                End If
                ' Runs on the caller's session, so SET options the caller applied to scConnection
                ' earlier also apply here.
                cmInsert.ExecuteNonQuery()
            End Using

            ' Get identity.
            Using cmIdentity As New SqlCommand("SELECT @@Identity", scConnection)
                ' The identity command runs directly after the insert on the same scConnection, so
                ' @@Identity refers to this insert's session. A DBNull result would throw in CLng
                ' and be wrapped.
                lngIdentity = CLng(cmIdentity.ExecuteScalar())
            End Using

        Catch exThread As System.Threading.ThreadAbortException
            ' Thread aborts skip the wrapping below and propagate unchanged.
            Throw

        Catch ex As Exception
            ' scConnection is left open after a failure; the caller decides what to do with it.
            Throw New ApplicationException("clseaTransaction.Insert: Error inserting record to table """ & "eaTransaction" & """: " & ex.Message, ex)

        End Try

        ' Only reached when no exception escaped, so this is the identity read above.
        Return lngIdentity
    End Function

    ''' <summary>
    ''' Inserts a record into the <c>eaTransaction</c> table.
    ''' </summary>
    ''' <param name="scConnection">SQLConnection object.</param>
    ''' <param name="lngTransactionID">Value of <c>TransactionID</c> column.</param>
    ''' <param name="dtTransactionDate">Value of <c>TransactionDate</c> column.</param>
    ''' <param name="lngTransactionLocationToID">Value of <c>TransactionLocationToID</c> column.</param>
    ''' <param name="lngTransactionLocationFromID">Value of <c>TransactionLocationFromID</c> column.</param>
    ''' <param name="lngAssetID">Value of <c>AssetID</c> column.</param>
    ''' <param name="lngUserID">Value of <c>UserID</c> column.</param>
    ''' <param name="lngReasonID">Value of <c>ReasonID</c> column.</param>
    ''' <param name="strTransactionComments">Value of <c>TransactionComments</c> column.</param>
    ''' <param name="lngTransactionTypeID">Value of <c>TransactionTypeID</c> column.</param>
    ''' <param name="strTransactionPO">Value of <c>TransactionPO</c> column.</param>
    ''' <param name="strTransactionInvoice">Value of <c>TransactionInvoice</c> column.</param>
    ''' <param name="intTransactionAssignedTo">Value of <c>TransactionAssignedTo</c> column.</param>
    ''' <param name="intTransactionCost">Value of <c>TransactionCost</c> column.</param>
    ''' <param name="strTransactionAssignedType">Value of <c>TransactionAssignedType</c> column.</param>
    ''' <param name="lngContactID">Value of <c>ContactID</c> column.</param>
    ''' <param name="blnTransactionIsCurrent">Value of <c>TransactionIsCurrent</c> column.</param>
    ''' <param name="blnTransactionIsCost">Value of <c>TransactionIsCost</c> column.</param>
    ''' <param name="blnTransactionIsUpdated">Value of <c>TransactionIsUpdated</c> column.</param>
    ''' <exception cref="ApplicationException">Insert fails.</exception>
    Friend Shared Sub Insert _
       ( _
           ByVal scConnection As SqlConnection, _
           ByVal lngTransactionID As Long, _
           ByVal dtTransactionDate As Date, _
           ByVal lngTransactionLocationToID As Long, _
           ByVal lngTransactionLocationFromID As Long, _
           ByVal lngAssetID As Long, _
           ByVal lngUserID As Long, _
           ByVal lngReasonID As Long, _
           ByVal strTransactionComments As String, _
           ByVal lngTransactionTypeID As Long, _
           ByVal strTransactionPO As String, _
           ByVal strTransactionInvoice As String, _
           ByVal intTransactionAssignedTo As Integer, _
           ByVal intTransactionCost As Integer, _
           ByVal strTransactionAssignedType As String, _
           ByVal lngContactID As Long, _
           ByVal blnTransactionIsCurrent As Boolean, _
           ByVal blnTransactionIsCost As System.Nullable(Of Boolean), _
           ByVal blnTransactionIsUpdated As System.Nullable(Of Boolean) _
       )

        ' Inserts a caller-keyed row on the caller's open connection, which stays open and owned
        ' by the caller afterwards.
        Dim sqlQuery As String

        Try

            ' This text has no SET IDENTITY_INSERT. The explicit TransactionID is therefore
            ' accepted only if IDENTITY_INSERT is already ON for eaTransaction in scConnection's
            ' session; otherwise SQL Server refuses the value and the error comes back wrapped.
            sqlQuery = "INSERT INTO [eaTransaction] " & _
                       "([TransactionID], [TransactionDate], [TransactionLocationToID], [TransactionLocationFromID], [AssetID], [UserID], [ReasonID], [TransactionComments], [TransactionTypeID], [TransactionPO], [TransactionInvoice], [TransactionAssignedTo], [TransactionCost], [TransactionAssignedType], [ContactID], [TransactionIsCurrent], [TransactionIsCost], [TransactionIsUpdated]) " & _
                       "VALUES (@TransactionID, @TransactionDate, @TransactionLocationToID, @TransactionLocationFromID, @AssetID, @UserID, @ReasonID, @TransactionComments, @TransactionTypeID, @TransactionPO, @TransactionInvoice, @TransactionAssignedTo, @TransactionCost, @TransactionAssignedType, @ContactID, @TransactionIsCurrent, @TransactionIsCost, @TransactionIsUpdated)"

            ' Insert record.
            Using cmInsert As New SqlCommand(sqlQuery, scConnection)
                ' TransactionID is bound as BigInt, the same type the identity-returning overloads
                ' read back with CLng.
                cmInsert.Parameters.Add("@TransactionID", SqlDbType.BigInt).Value = lngTransactionID
                cmInsert.Parameters.Add("@TransactionDate", SqlDbType.DateTime).Value = dtTransactionDate
                cmInsert.Parameters.Add("@TransactionLocationToID", SqlDbType.BigInt).Value = lngTransactionLocationToID
                cmInsert.Parameters.Add("@TransactionLocationFromID", SqlDbType.BigInt).Value = lngTransactionLocationFromID
                cmInsert.Parameters.Add("@AssetID", SqlDbType.BigInt).Value = lngAssetID
                cmInsert.Parameters.Add("@UserID", SqlDbType.BigInt).Value = lngUserID
                cmInsert.Parameters.Add("@ReasonID", SqlDbType.BigInt).Value = lngReasonID
                cmInsert.Parameters.Add("@TransactionComments", SqlDbType.NVarChar).Value = strTransactionComments
                cmInsert.Parameters.Add("@TransactionTypeID", SqlDbType.BigInt).Value = lngTransactionTypeID
                cmInsert.Parameters.Add("@TransactionPO", SqlDbType.NVarChar).Value = strTransactionPO
                cmInsert.Parameters.Add("@TransactionInvoice", SqlDbType.NVarChar).Value = strTransactionInvoice
                cmInsert.Parameters.Add("@TransactionAssignedTo", SqlDbType.Int).Value = intTransactionAssignedTo
                cmInsert.Parameters.Add("@TransactionCost", SqlDbType.Int).Value = intTransactionCost
                cmInsert.Parameters.Add("@TransactionAssignedType", SqlDbType.NVarChar).Value = strTransactionAssignedType
                cmInsert.Parameters.Add("@ContactID", SqlDbType.BigInt).Value = lngContactID
                cmInsert.Parameters.Add("@TransactionIsCurrent", SqlDbType.Bit).Value = blnTransactionIsCurrent
                ' Empty nullable flags are sent as DBNull.Value so they store NULL.
                If blnTransactionIsCost Is Nothing Then
                    cmInsert.Parameters.Add("@TransactionIsCost", SqlDbType.Bit).Value = DBNull.Value
                Else
                    cmInsert.Parameters.Add("@TransactionIsCost", SqlDbType.Bit).Value = blnTransactionIsCost
                End If
                If blnTransactionIsUpdated Is Nothing Then
                    cmInsert.Parameters.Add("@TransactionIsUpdated", SqlDbType.Bit).Value = DBNull.Value
                Else
                    cmInsert.Parameters.Add("@TransactionIsUpdated", SqlDbType.Bit).Value = blnTransactionIsUpdated
                End If
                ' Any server rejection, including a refused explicit identity value, raises here
                ' and is wrapped below.
                cmInsert.ExecuteNonQuery()
            End Using

        Catch exThread As System.Threading.ThreadAbortException
            ' Rethrows thread aborts as they are, ahead of the general handler.
            Throw

        Catch ex As Exception
            ' The connection's state after a failure is left to the caller.
            Throw New ApplicationException("clseaTransaction.Insert: Error inserting record to table """ & "eaTransaction" & """: " & ex.Message, ex)

        End Try
    End Sub

    ''' <summary>
    ''' Inserts a record into the <c>eaTransaction</c> table.
    ''' </summary>
    ''' <param name="scConnection">SqlConnection object.</param>
    ''' <param name="stTransaction">SqlTransaction object.</param>
    ''' <param name="dtTransactionDate">Value of <c>TransactionDate</c> column.</param>
    ''' <param name="lngTransactionLocationToID">Value of <c>TransactionLocationToID</c> column.</param>
    ''' <param name="lngTransactionLocationFromID">Value of <c>TransactionLocationFromID</c> column.</param>
    ''' <param name="lngAssetID">Value of <c>AssetID</c> column.</param>
    ''' <param name="lngUserID">Value of <c>UserID</c> column.</param>
    ''' <param name="lngReasonID">Value of <c>ReasonID</c> column.</param>
    ''' <param name="strTransactionComments">Value of <c>TransactionComments</c> column.</param>
    ''' <param name="lngTransactionTypeID">Value of <c>TransactionTypeID</c> column.</param>
    ''' <param name="strTransactionPO">Value of <c>TransactionPO</c> column.</param>
    ''' <param name="strTransactionInvoice">Value of <c>TransactionInvoice</c> column.</param>
    ''' <param name="intTransactionAssignedTo">Value of <c>TransactionAssignedTo</c> column.</param>
    ''' <param name="intTransactionCost">Value of <c>TransactionCost</c> column.</param>
    ''' <param name="strTransactionAssignedType">Value of <c>TransactionAssignedType</c> column.</param>
    ''' <param name="lngContactID">Value of <c>ContactID</c> column.</param>
    ''' <param name="blnTransactionIsCurrent">Value of <c>TransactionIsCurrent</c> column.</param>
    ''' <param name="blnTransactionIsCost">Value of <c>TransactionIsCost</c> column.</param>
    ''' <param name="blnTransactionIsUpdated">Value of <c>TransactionIsUpdated</c> column.</param>
    ''' <returns>Identity value of inserted record.</returns>
    ''' <exception cref="ApplicationException">Insert fails.</exception>
    Friend Shared Function Insert _
       ( _
           ByVal scConnection As SqlConnection, _
           ByVal stTransaction As SqlTransaction, _
           ByVal dtTransactionDate As Date, _
           ByVal lngTransactionLocationToID As Long, _
           ByVal lngTransactionLocationFromID As Long, _
           ByVal lngAssetID As Long, _
           ByVal lngUserID As Long, _
           ByVal lngReasonID As Long, _
           ByVal strTransactionComments As String, _
           ByVal lngTransactionTypeID As Long, _
           ByVal strTransactionPO As String, _
           ByVal strTransactionInvoice As String, _
           ByVal intTransactionAssignedTo As Integer, _
           ByVal intTransactionCost As Integer, _
           ByVal strTransactionAssignedType As String, _
           ByVal lngContactID As Long, _
           ByVal blnTransactionIsCurrent As Boolean, _
           ByVal blnTransactionIsCost As System.Nullable(Of Boolean), _
           ByVal blnTransactionIsUpdated As System.Nullable(Of Boolean) _
       ) _
       As Long

        ' Insert-and-identity inside the caller's SqlTransaction. Both commands are created with
        ' stTransaction, because SqlClient requires every command on a connection with a pending
        ' local transaction to carry that transaction. The row becomes permanent only when the
        ' caller commits; a rollback removes it, but SQL Server does not hand the rolled-back
        ' identity value out again.
        Dim sqlQuery As String
        Dim lngIdentity As Long

        Try

            ' The same TransactionID-free column list as the other identity-returning overloads.
            sqlQuery = "INSERT INTO [eaTransaction] " & _
                       "([TransactionDate], [TransactionLocationToID], [TransactionLocationFromID], [AssetID], [UserID], [ReasonID], [TransactionComments], [TransactionTypeID], [TransactionPO], [TransactionInvoice], [TransactionAssignedTo], [TransactionCost], [TransactionAssignedType], [ContactID], [TransactionIsCurrent], [TransactionIsCost], [TransactionIsUpdated]) " & _
                       "VALUES (@TransactionDate, @TransactionLocationToID, @TransactionLocationFromID, @AssetID, @UserID, @ReasonID, @TransactionComments, @TransactionTypeID, @TransactionPO, @TransactionInvoice, @TransactionAssignedTo, @TransactionCost, @TransactionAssignedType, @ContactID, @TransactionIsCurrent, @TransactionIsCost, @TransactionIsUpdated)"

            ' Insert record.
            Using cmInsert As New SqlCommand(sqlQuery, scConnection, stTransaction)
                ' The bindings match the other overloads; only the command's connection and
                ' transaction differ.
                cmInsert.Parameters.Add("@TransactionDate", SqlDbType.DateTime).Value = dtTransactionDate
                cmInsert.Parameters.Add("@TransactionLocationToID", SqlDbType.BigInt).Value = lngTransactionLocationToID
                cmInsert.Parameters.Add("@TransactionLocationFromID", SqlDbType.BigInt).Value = lngTransactionLocationFromID
                cmInsert.Parameters.Add("@AssetID", SqlDbType.BigInt).Value = lngAssetID
                cmInsert.Parameters.Add("@UserID", SqlDbType.BigInt).Value = lngUserID
                cmInsert.Parameters.Add("@ReasonID", SqlDbType.BigInt).Value = lngReasonID
                cmInsert.Parameters.Add("@TransactionComments", SqlDbType.NVarChar).Value = strTransactionComments
                cmInsert.Parameters.Add("@TransactionTypeID", SqlDbType.BigInt).Value = lngTransactionTypeID
                cmInsert.Parameters.Add("@TransactionPO", SqlDbType.NVarChar).Value = strTransactionPO
                cmInsert.Parameters.Add("@TransactionInvoice", SqlDbType.NVarChar).Value = strTransactionInvoice
                cmInsert.Parameters.Add("@TransactionAssignedTo", SqlDbType.Int).Value = intTransactionAssignedTo
                cmInsert.Parameters.Add("@TransactionCost", SqlDbType.Int).Value = intTransactionCost
                cmInsert.Parameters.Add("@TransactionAssignedType", SqlDbType.NVarChar).Value = strTransactionAssignedType
                cmInsert.Parameters.Add("@ContactID", SqlDbType.BigInt).Value = lngContactID
                cmInsert.Parameters.Add("@TransactionIsCurrent", SqlDbType.Bit).Value = blnTransactionIsCurrent
                ' As elsewhere, an empty flag becomes DBNull.Value so NULL is stored.
                If blnTransactionIsCost Is Nothing Then
                    cmInsert.Parameters.Add("@TransactionIsCost", SqlDbType.Bit).Value = DBNull.Value
                Else
                    cmInsert.Parameters.Add("@TransactionIsCost", SqlDbType.Bit).Value = blnTransactionIsCost
                End If
                If blnTransactionIsUpdated Is Nothing Then
                    cmInsert.Parameters.Add("@TransactionIsUpdated", SqlDbType.Bit).Value = DBNull.Value
                Else
                    cmInsert.Parameters.Add("@TransactionIsUpdated", SqlDbType.Bit).Value = blnTransactionIsUpdated
                End If
                ' Runs inside stTransaction, so the new row is visible to later commands in the
                ' same transaction but not committed yet.
                cmInsert.ExecuteNonQuery()
            End Using

            ' Get identity.
            Using cmIdentity As New SqlCommand("SELECT @@Identity", scConnection, stTransaction)
                ' The identity command also carries stTransaction; without it SqlClient would
                ' refuse to run the command on this connection while the transaction is pending.
                lngIdentity = CLng(cmIdentity.ExecuteScalar())
            End Using

        Catch exThread As System.Threading.ThreadAbortException
            ' Thread aborts pass through without wrapping.
            Throw

        Catch ex As Exception
            ' No commit or rollback happens here; after this exception the caller still owns
            ' stTransaction and must end it.
            Throw New ApplicationException("clseaTransaction.Insert: Error inserting record to table """ & "eaTransaction" & """: " & ex.Message, ex)

        End Try

        ' Returns the identity read in the same transaction. That value is only final once the
        ' caller commits.
        Return lngIdentity
    End Function

    ''' <summary>
    ''' Inserts a record into the <c>eaTransaction</c> table.
    ''' </summary>
    ''' <param name="scConnection">SqlConnection object.</param>
    ''' <param name="stTransaction">SqlTransaction object.</param>
    ''' <param name="lngTransactionID">Value of <c>TransactionID</c> column.</param>
    ''' <param name="dtTransactionDate">Value of <c>TransactionDate</c> column.</param>
    ''' <param name="lngTransactionLocationToID">Value of <c>TransactionLocationToID</c> column.</param>
    ''' <param name="lngTransactionLocationFromID">Value of <c>TransactionLocationFromID</c> column.</param>
    ''' <param name="lngAssetID">Value of <c>AssetID</c> column.</param>
    ''' <param name="lngUserID">Value of <c>UserID</c> column.</param>
    ''' <param name="lngReasonID">Value of <c>ReasonID</c> column.</param>
    ''' <param name="strTransactionComments">Value of <c>TransactionComments</c> column.</param>
    ''' <param name="lngTransactionTypeID">Value of <c>TransactionTypeID</c> column.</param>
    ''' <param name="strTransactionPO">Value of <c>TransactionPO</c> column.</param>
    ''' <param name="strTransactionInvoice">Value of <c>TransactionInvoice</c> column.</param>
    ''' <param name="intTransactionAssignedTo">Value of <c>TransactionAssignedTo</c> column.</param>
    ''' <param name="intTransactionCost">Value of <c>TransactionCost</c> column.</param>
    ''' <param name="strTransactionAssignedType">Value of <c>TransactionAssignedType</c> column.</param>
    ''' <param name="lngContactID">Value of <c>ContactID</c> column.</param>
    ''' <param name="blnTransactionIsCurrent">Value of <c>TransactionIsCurrent</c> column.</param>
    ''' <param name="blnTransactionIsCost">Value of <c>TransactionIsCost</c> column.</param>
    ''' <param name="blnTransactionIsUpdated">Value of <c>TransactionIsUpdated</c> column.</param>
    ''' <exception cref="ApplicationException">Insert fails.</exception>
    Friend Shared Sub Insert _
       ( _
           ByVal scConnection As SqlConnection, _
           ByVal stTransaction As SqlTransaction, _
           ByVal lngTransactionID As Long, _
           ByVal dtTransactionDate As Date, _
           ByVal lngTransactionLocationToID As Long, _
           ByVal lngTransactionLocationFromID As Long, _
           ByVal lngAssetID As Long, _
           ByVal lngUserID As Long, _
           ByVal lngReasonID As Long, _
           ByVal strTransactionComments As String, _
           ByVal lngTransactionTypeID As Long, _
           ByVal strTransactionPO As String, _
           ByVal strTransactionInvoice As String, _
           ByVal intTransactionAssignedTo As Integer, _
           ByVal intTransactionCost As Integer, _
           ByVal strTransactionAssignedType As String, _
           ByVal lngContactID As Long, _
           ByVal blnTransactionIsCurrent As Boolean, _
           ByVal blnTransactionIsCost As System.Nullable(Of Boolean), _
           ByVal blnTransactionIsUpdated As System.Nullable(Of Boolean) _
       )

        ' Inserts a caller-keyed row inside the caller's SqlTransaction on the caller's
        ' connection. Commit, rollback and closing all stay with the caller.
        Dim sqlQuery As String

        Try

            ' No SET IDENTITY_INSERT is issued here, so it must already be ON for eaTransaction in
            ' scConnection's session, for example set by an earlier command sent with
            ' stTransaction, before the explicit TransactionID is accepted.
            sqlQuery = "INSERT INTO [eaTransaction] " & _
                       "([TransactionID], [TransactionDate], [TransactionLocationToID], [TransactionLocationFromID], [AssetID], [UserID], [ReasonID], [TransactionComments], [TransactionTypeID], [TransactionPO], [TransactionInvoice], [TransactionAssignedTo], [TransactionCost], [TransactionAssignedType], [ContactID], [TransactionIsCurrent], [TransactionIsCost], [TransactionIsUpdated]) " & _
                       "VALUES (@TransactionID, @TransactionDate, @TransactionLocationToID, @TransactionLocationFromID, @AssetID, @UserID, @ReasonID, @TransactionComments, @TransactionTypeID, @TransactionPO, @TransactionInvoice, @TransactionAssignedTo, @TransactionCost, @TransactionAssignedType, @ContactID, @TransactionIsCurrent, @TransactionIsCost, @TransactionIsUpdated)"

            ' Insert record.
            Using cmInsert As New SqlCommand(sqlQuery, scConnection, stTransaction)
                ' The key is written as given and becomes permanent only when the caller commits
                ' stTransaction.
                cmInsert.Parameters.Add("@TransactionID", SqlDbType.BigInt).Value = lngTransactionID
                cmInsert.Parameters.Add("@TransactionDate", SqlDbType.DateTime).Value = dtTransactionDate
                cmInsert.Parameters.Add("@TransactionLocationToID", SqlDbType.BigInt).Value = lngTransactionLocationToID
                cmInsert.Parameters.Add("@TransactionLocationFromID", SqlDbType.BigInt).Value = lngTransactionLocationFromID
                cmInsert.Parameters.Add("@AssetID", SqlDbType.BigInt).Value = lngAssetID
                cmInsert.Parameters.Add("@UserID", SqlDbType.BigInt).Value = lngUserID
                cmInsert.Parameters.Add("@ReasonID", SqlDbType.BigInt).Value = lngReasonID
                cmInsert.Parameters.Add("@TransactionComments", SqlDbType.NVarChar).Value = strTransactionComments
                cmInsert.Parameters.Add("@TransactionTypeID", SqlDbType.BigInt).Value = lngTransactionTypeID
                cmInsert.Parameters.Add("@TransactionPO", SqlDbType.NVarChar).Value = strTransactionPO
                cmInsert.Parameters.Add("@TransactionInvoice", SqlDbType.NVarChar).Value = strTransactionInvoice
                cmInsert.Parameters.Add("@TransactionAssignedTo", SqlDbType.Int).Value = intTransactionAssignedTo
                cmInsert.Parameters.Add("@TransactionCost", SqlDbType.Int).Value = intTransactionCost
                cmInsert.Parameters.Add("@TransactionAssignedType", SqlDbType.NVarChar).Value = strTransactionAssignedType
                cmInsert.Parameters.Add("@ContactID", SqlDbType.BigInt).Value = lngContactID
                cmInsert.Parameters.Add("@TransactionIsCurrent", SqlDbType.Bit).Value = blnTransactionIsCurrent
                ' Empty nullable flags again become DBNull.Value so they store NULL instead of
                ' leaving the parameter unsent.
                If blnTransactionIsCost Is Nothing Then
                    cmInsert.Parameters.Add("@TransactionIsCost", SqlDbType.Bit).Value = DBNull.Value
                Else
                    cmInsert.Parameters.Add("@TransactionIsCost", SqlDbType.Bit).Value = blnTransactionIsCost
                End If
                If blnTransactionIsUpdated Is Nothing Then
                    cmInsert.Parameters.Add("@TransactionIsUpdated", SqlDbType.Bit).Value = DBNull.Value
                Else
                    cmInsert.Parameters.Add("@TransactionIsUpdated", SqlDbType.Bit).Value = blnTransactionIsUpdated
                End If
                ' A failure here does not roll back stTransaction; the pending transaction stays
                ' for the caller to end.
                cmInsert.ExecuteNonQuery()
            End Using

        Catch exThread As System.Threading.ThreadAbortException
            ' Thread aborts propagate unchanged, ahead of the general handler.
            Throw

        Catch ex As Exception
            ' The same message text as the other overloads, with the server's own error kept as
            ' InnerException for callers that need to tell failures apart.
            Throw New ApplicationException("clseaTransaction.Insert: Error inserting record to table """ & "eaTransaction" & """: " & ex.Message, ex)

        End Try

    End Sub

#End Region

#End Region

End Class

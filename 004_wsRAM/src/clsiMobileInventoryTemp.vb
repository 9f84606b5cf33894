' Reads and writes rows of the iMobileInventoryTemp table, whose eight columns are identified by
' TempID. Each kind of work comes in up to three forms: one that opens and closes its own
' connection from gConnectionString, one that runs on a SqlConnection the caller opened and keeps,
' and one that also enlists the caller's SqlTransaction. Nothing here begins, commits or rolls
' back a transaction; the caller does that. Filtered reads build their WHERE clause from the
' SqlParameter names, so "@TempQty" both names the column and binds its value, and the Like forms
' compare string values with LIKE. Results come back as a first DataRow (or Nothing), a DataTable,
' or a DataSet holding one table named iMobileInventoryTemp. Two helpers repeat the filtering in
' memory on a DataTable already loaded. Every method rethrows failures as an ApplicationException
' whose message starts with the class name and keeps the original as InnerException, while thread
' aborts pass through unwrapped.
Imports System.Data.SqlClient

''' <summary>
''' <para>Data access logic for the "iMobileInventoryTemp" table.</para>
''' </summary>
Friend NotInheritable Class clsiMobileInventoryTemp

#Region " Insert Methods "

#Region " Insert - Auto Increment "

   ''' <summary>
   ''' <para>Insert a new record into the table iMobileInventoryTemp.</para>
   ''' </summary>
   ''' <param name="decContactID"></param>
   ''' <param name="strTempAssetNo"></param>
   ''' <param name="dtTempScannedDate"></param>
   ''' <param name="intTempQty"></param>
   ''' <param name="strTempSite"></param>
   ''' <param name="strTempLocation"></param>
   ''' <param name="blnTempIsCheckIn"></param>
   ''' <returns>The new Autonumber ID.</returns>
   Friend Shared Function Insert( _
                                 ByVal decContactID As System.Decimal, _
                                 ByVal strTempAssetNo As System.String, _
                                 ByVal dtTempScannedDate As System.DateTime, _
                                 ByVal intTempQty As System.Int32, _
                                 ByVal strTempSite As System.String, _
                                 ByVal strTempLocation As System.String, _
                                 ByVal blnTempIsCheckIn As System.Nullable(Of System.Boolean) _
                    ) As System.Decimal
      ' Runs two commands on one connection that it opens itself: first the INSERT, then SELECT
      ' @@Identity to read the TempID the server generated for the new row. Both commands must
      ' share cnDB, because @@Identity belongs to the session that made the insert, and a second
      ' pooled connection would report that session's own last value instead. The Decimal returned
      ' is the key that callers pass to the TempID overloads of Update, Delete and the single-row
      ' reads.
      Try
         Dim strInsertSQL As String = "INSERT INTO [iMobileInventoryTemp] ([ContactID], [TempAssetNo], [TempScannedDate], [TempQty], [TempSite], [TempLocation], [TempIsCheckIn]) VALUES (@ContactID, @TempAssetNo, @TempScannedDate, @TempQty, @TempSite, @TempLocation, @TempIsCheckIn)"
         Using cnDB As New SqlConnection(gConnectionString)
            ' The connection is opened explicitly because ExecuteNonQuery, unlike
            ' SqlDataAdapter.Fill, does not open a closed connection by itself. It then stays open
            ' across both the insert and the identity query, which is what keeps the two on the
            ' same session.
            cnDB.Open()
            Using cmdDB As New SqlCommand(strInsertSQL, cnDB)
               ' Every column gets a parameter with an explicit SqlDbType, so the server sees
               ' decimal, varchar, datetime, int and bit as declared rather than types inferred
               ' from the .NET values. Only TempIsCheckIn receives a NULL mapping below; the three
               ' string arguments are bound exactly as passed in.
               cmdDB.Parameters.Add("@ContactID", SqlDbType.Decimal).Value = decContactID
               cmdDB.Parameters.Add("@TempAssetNo", SqlDbType.VarChar).Value = strTempAssetNo
               cmdDB.Parameters.Add("@TempScannedDate", SqlDbType.DateTime).Value = dtTempScannedDate
               cmdDB.Parameters.Add("@TempQty", SqlDbType.Int).Value = intTempQty
               cmdDB.Parameters.Add("@TempSite", SqlDbType.VarChar).Value = strTempSite
               cmdDB.Parameters.Add("@TempLocation", SqlDbType.VarChar).Value = strTempLocation
               ' A Nullable(Of Boolean) without a value becomes DBNull.Value, because SqlClient
               ' treats a parameter whose Value is Nothing as not supplied rather than as SQL
               ' NULL. When a value is present, the boxed Boolean is sent as a bit, 1 for True and
               ' 0 for False.
               If blnTempIsCheckIn.HasValue = False Then
                  cmdDB.Parameters.Add("@TempIsCheckIn", SqlDbType.Bit).Value = DBNull.Value
               Else
                  cmdDB.Parameters.Add("@TempIsCheckIn", SqlDbType.Bit).Value = blnTempIsCheckIn
               End If

               cmdDB.ExecuteNonQuery()
            End Using

            ' @@Identity returns the last identity value created on this connection in any scope,
            ' including any triggers the insert fires. That is why it runs directly after the
            ' INSERT, with no other statement in between.
            Using _
                  cmdDB As New SqlCommand("SELECT @@Identity", _
                                          cnDB)
               ' @@Identity is typed numeric(38,0), so ExecuteScalar yields a boxed Decimal
               ' whatever integer type TempID has, and CType unboxes it. If the session has
               ' produced no identity value, the scalar is DBNull, the conversion throws, and the
               ' caller receives the wrapped ApplicationException instead of an ID.
               Insert = CType(cmdDB.ExecuteScalar, System.Decimal)
            End Using
            cnDB.Close()
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         ' A ThreadAbortException is rethrown with its own type so the handler below does not fold
         ' it into an ApplicationException. The runtime would raise it again at the end of the
         ' catch block in any case; catching it first keeps that behaviour plain and leaves its
         ' stack trace unchanged.
         Throw
      Catch ex As Exception
         ' Any other failure, from opening the connection to converting the identity, is rewrapped
         ' with a message naming the class, the method and the table. The original is kept as
         ' InnerException, so the SQL Server error number and text stay available to whoever logs
         ' or inspects it.
         Throw New ApplicationException("clsiMobileInventoryTemp.Insert: Error inserting record to table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Function

#End Region

#Region " Insert - With ID "

   ''' <summary>
   ''' <para>Insert a new record into the table iMobileInventoryTemp.</para>
   ''' </summary>
   ''' <param name="decTempID"></param>
   ''' <param name="decContactID"></param>
   ''' <param name="strTempAssetNo"></param>
   ''' <param name="dtTempScannedDate"></param>
   ''' <param name="intTempQty"></param>
   ''' <param name="strTempSite"></param>
   ''' <param name="strTempLocation"></param>
   ''' <param name="blnTempIsCheckIn"></param>
   Friend Shared Sub Insert( _
                            ByVal decTempID As System.Decimal, _
                            ByVal decContactID As System.Decimal, _
                            ByVal strTempAssetNo As System.String, _
                            ByVal dtTempScannedDate As System.DateTime, _
                            ByVal intTempQty As System.Int32, _
                            ByVal strTempSite As System.String, _
                            ByVal strTempLocation As System.String, _
                            ByVal blnTempIsCheckIn As System.Nullable(Of System.Boolean) _
                   )
      Try
         ' One batch turns IDENTITY_INSERT on for the table, inserts the row with the caller's
         ' decTempID, and turns it off again, so an explicit value can be written into the
         ' identity column. All three statements go in a single command and so run on one session.
         ' SQL Server allows IDENTITY_INSERT to be on for only one table per session at a time.
         Dim strInsertSQL As String = "SET IDENTITY_INSERT [iMobileInventoryTemp] ON; INSERT INTO [iMobileInventoryTemp] ([TempID], [ContactID], [TempAssetNo], [TempScannedDate], [TempQty], [TempSite], [TempLocation], [TempIsCheckIn]) VALUES (@TempID, @ContactID, @TempAssetNo, @TempScannedDate, @TempQty, @TempSite, @TempLocation, @TempIsCheckIn); SET IDENTITY_INSERT [iMobileInventoryTemp] OFF"
         Using cnDB As New SqlConnection(gConnectionString)
            cnDB.Open()
            Using cmdDB As New SqlCommand(strInsertSQL, cnDB)
               ' No identity is read back here: the caller supplied the key, so this overload is a
               ' Sub and the @@Identity step of the auto-increment form is left out. decTempID is
               ' bound as a decimal, the same type that form returns.
               cmdDB.Parameters.Add("@TempID", SqlDbType.Decimal).Value = decTempID
               cmdDB.Parameters.Add("@ContactID", SqlDbType.Decimal).Value = decContactID
               cmdDB.Parameters.Add("@TempAssetNo", SqlDbType.VarChar).Value = strTempAssetNo
               cmdDB.Parameters.Add("@TempScannedDate", SqlDbType.DateTime).Value = dtTempScannedDate
               cmdDB.Parameters.Add("@TempQty", SqlDbType.Int).Value = intTempQty
               cmdDB.Parameters.Add("@TempSite", SqlDbType.VarChar).Value = strTempSite
               cmdDB.Parameters.Add("@TempLocation", SqlDbType.VarChar).Value = strTempLocation
               If blnTempIsCheckIn.HasValue = False Then
                  cmdDB.Parameters.Add("@TempIsCheckIn", SqlDbType.Bit).Value = DBNull.Value
               Else
                  cmdDB.Parameters.Add("@TempIsCheckIn", SqlDbType.Bit).Value = blnTempIsCheckIn
               End If

               cmdDB.ExecuteNonQuery()
            End Using
            cnDB.Close()
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.Insert: Error inserting record to table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Sub

#End Region

#End Region

#Region " Insert Methods - With Connection "

#Region " Insert - Auto Increment "

   ''' <summary>
   ''' <para>Insert a new record into the table iMobileInventoryTemp.</para>
   ''' </summary>
   ''' <param name="decContactID"></param>
   ''' <param name="strTempAssetNo"></param>
   ''' <param name="dtTempScannedDate"></param>
   ''' <param name="intTempQty"></param>
   ''' <param name="strTempSite"></param>
   ''' <param name="strTempLocation"></param>
   ''' <param name="blnTempIsCheckIn"></param>
   ''' <returns>The new Autonumber ID.</returns>
   Friend Shared Function Insert( _
                                 ByVal scConnection As SqlConnection, _
                                 ByVal decContactID As System.Decimal, _
                                 ByVal strTempAssetNo As System.String, _
                                 ByVal dtTempScannedDate As System.DateTime, _
                                 ByVal intTempQty As System.Int32, _
                                 ByVal strTempSite As System.String, _
                                 ByVal strTempLocation As System.String, _
                                 ByVal blnTempIsCheckIn As System.Nullable(Of System.Boolean) _
                    ) As System.Decimal
      ' Runs on a connection the caller owns and must already have opened, because ExecuteNonQuery
      ' does not open one. Nothing here closes or disposes scConnection, so several calls can
      ' share it and the caller disposes it afterwards. The INSERT and the identity query both use
      ' this one connection, which is what lets the second command see the value generated by the
      ' first.
      Try
         Dim strInsertSQL As String = "INSERT INTO [iMobileInventoryTemp] ([ContactID], [TempAssetNo], [TempScannedDate], [TempQty], [TempSite], [TempLocation], [TempIsCheckIn]) VALUES (@ContactID, @TempAssetNo, @TempScannedDate, @TempQty, @TempSite, @TempLocation, @TempIsCheckIn)"
         Using cmdDB As New SqlCommand(strInsertSQL, scConnection)
            cmdDB.Parameters.Add("@ContactID", SqlDbType.Decimal).Value = decContactID
            cmdDB.Parameters.Add("@TempAssetNo", SqlDbType.VarChar).Value = strTempAssetNo
            cmdDB.Parameters.Add("@TempScannedDate", SqlDbType.DateTime).Value = dtTempScannedDate
            cmdDB.Parameters.Add("@TempQty", SqlDbType.Int).Value = intTempQty
            cmdDB.Parameters.Add("@TempSite", SqlDbType.VarChar).Value = strTempSite
            cmdDB.Parameters.Add("@TempLocation", SqlDbType.VarChar).Value = strTempLocation
            If blnTempIsCheckIn.HasValue = False Then
               cmdDB.Parameters.Add("@TempIsCheckIn", SqlDbType.Bit).Value = DBNull.Value
            Else
               cmdDB.Parameters.Add("@TempIsCheckIn", SqlDbType.Bit).Value = blnTempIsCheckIn
            End If
            cmdDB.ExecuteNonQuery()
         End Using

         ' The identity query runs on scConnection straight after the INSERT. @@Identity reports
         ' the latest identity generated anywhere on that session, so the value read here is the
         ' one from the insert just executed, together with anything that insert itself caused.
         Using _
               cmdDB As New SqlCommand("SELECT @@Identity", _
                                       scConnection)
            Insert = CType(cmdDB.ExecuteScalar, System.Decimal)
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.Insert: Error inserting record to table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Function

#End Region

#Region " Insert - With ID "

   ''' <summary>
   ''' <para>Insert a new record into the table iMobileInventoryTemp.</para>
   ''' </summary>
   ''' <param name="decTempID"></param>
   ''' <param name="decContactID"></param>
   ''' <param name="strTempAssetNo"></param>
   ''' <param name="dtTempScannedDate"></param>
   ''' <param name="intTempQty"></param>
   ''' <param name="strTempSite"></param>
   ''' <param name="strTempLocation"></param>
   ''' <param name="blnTempIsCheckIn"></param>
   Friend Shared Sub Insert( _
                            ByVal scConnection As SqlConnection, _
                            ByVal decTempID As System.Decimal, _
                            ByVal decContactID As System.Decimal, _
                            ByVal strTempAssetNo As System.String, _
                            ByVal dtTempScannedDate As System.DateTime, _
                            ByVal intTempQty As System.Int32, _
                            ByVal strTempSite As System.String, _
                            ByVal strTempLocation As System.String, _
                            ByVal blnTempIsCheckIn As System.Nullable(Of System.Boolean) _
                   )
      ' Writes the caller's decTempID straight into the TempID column on the caller's open
      ' connection. Unlike the overload that opens its own connection, this statement sends no SET
      ' IDENTITY_INSERT. When TempID is an identity column, the caller must therefore run SET
      ' IDENTITY_INSERT [iMobileInventoryTemp] ON on this session before calling, and turn it off
      ' again afterwards.
      Try
         Dim strInsertSQL As String = "INSERT INTO [iMobileInventoryTemp] ([TempID], [ContactID], [TempAssetNo], [TempScannedDate], [TempQty], [TempSite], [TempLocation], [TempIsCheckIn]) VALUES (@TempID, @ContactID, @TempAssetNo, @TempScannedDate, @TempQty, @TempSite, @TempLocation, @TempIsCheckIn)"
         Using cmdDB As New SqlCommand(strInsertSQL, scConnection)
            cmdDB.Parameters.Add("@TempID", SqlDbType.Decimal).Value = decTempID
            cmdDB.Parameters.Add("@ContactID", SqlDbType.Decimal).Value = decContactID
            cmdDB.Parameters.Add("@TempAssetNo", SqlDbType.VarChar).Value = strTempAssetNo
            cmdDB.Parameters.Add("@TempScannedDate", SqlDbType.DateTime).Value = dtTempScannedDate
            cmdDB.Parameters.Add("@TempQty", SqlDbType.Int).Value = intTempQty
            cmdDB.Parameters.Add("@TempSite", SqlDbType.VarChar).Value = strTempSite
            cmdDB.Parameters.Add("@TempLocation", SqlDbType.VarChar).Value = strTempLocation
            If blnTempIsCheckIn.HasValue = False Then
               cmdDB.Parameters.Add("@TempIsCheckIn", SqlDbType.Bit).Value = DBNull.Value
            Else
               cmdDB.Parameters.Add("@TempIsCheckIn", SqlDbType.Bit).Value = blnTempIsCheckIn
            End If
            cmdDB.ExecuteNonQuery()
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.Insert: Error inserting record to table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Sub

#End Region

#End Region

#Region " Insert Methods - With Transaction "

#Region " Insert - Auto Increment "

   ''' <summary>
   ''' <para>Insert a new record into the table iMobileInventoryTemp.</para>
   ''' </summary>
   ''' <param name="decContactID"></param>
   ''' <param name="strTempAssetNo"></param>
   ''' <param name="dtTempScannedDate"></param>
   ''' <param name="intTempQty"></param>
   ''' <param name="strTempSite"></param>
   ''' <param name="strTempLocation"></param>
   ''' <param name="blnTempIsCheckIn"></param>
   ''' <returns>The new Autonumber ID.</returns>
   Friend Shared Function Insert( _
                                 ByVal scConnection As SqlConnection, _
                                 ByVal stTransaction As SqlTransaction, _
                                 ByVal decContactID As System.Decimal, _
                                 ByVal strTempAssetNo As System.String, _
                                 ByVal dtTempScannedDate As System.DateTime, _
                                 ByVal intTempQty As System.Int32, _
                                 ByVal strTempSite As System.String, _
                                 ByVal strTempLocation As System.String, _
                                 ByVal blnTempIsCheckIn As System.Nullable(Of System.Boolean) _
                    ) As System.Decimal
      ' Same two-step insert as the connection overload, but both commands are enlisted in
      ' stTransaction. SqlClient refuses any command on a connection with a pending local
      ' transaction unless the command carries that transaction. The new row is visible only
      ' inside the transaction until the caller commits, and a rollback removes it even though an
      ' ID has already been returned.
      Try
         Dim strInsertSQL As String = "INSERT INTO [iMobileInventoryTemp] ([ContactID], [TempAssetNo], [TempScannedDate], [TempQty], [TempSite], [TempLocation], [TempIsCheckIn]) VALUES (@ContactID, @TempAssetNo, @TempScannedDate, @TempQty, @TempSite, @TempLocation, @TempIsCheckIn)"
         Using cmdDB As New SqlCommand(strInsertSQL, scConnection, stTransaction)
            cmdDB.Parameters.Add("@ContactID", SqlDbType.Decimal).Value = decContactID
            cmdDB.Parameters.Add("@TempAssetNo", SqlDbType.VarChar).Value = strTempAssetNo
            cmdDB.Parameters.Add("@TempScannedDate", SqlDbType.DateTime).Value = dtTempScannedDate
            cmdDB.Parameters.Add("@TempQty", SqlDbType.Int).Value = intTempQty
            cmdDB.Parameters.Add("@TempSite", SqlDbType.VarChar).Value = strTempSite
            cmdDB.Parameters.Add("@TempLocation", SqlDbType.VarChar).Value = strTempLocation
            If blnTempIsCheckIn.HasValue = False Then
               cmdDB.Parameters.Add("@TempIsCheckIn", SqlDbType.Bit).Value = DBNull.Value
            Else
               cmdDB.Parameters.Add("@TempIsCheckIn", SqlDbType.Bit).Value = blnTempIsCheckIn
            End If
            cmdDB.ExecuteNonQuery()
         End Using

         ' The identity query joins the same transaction as the INSERT; passing stTransaction is
         ' what allows it to run on this connection at all. A rolled-back insert still uses up its
         ' identity value, so a later insert will not be given the number returned here.
         Using _
               cmdDB As New SqlCommand("SELECT @@Identity", _
                                       scConnection, _
                                       stTransaction)
            Insert = CType(cmdDB.ExecuteScalar, System.Decimal)
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.Insert: Error inserting record to table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Function

#End Region

#Region " Insert - With ID "

   ''' <summary>
   ''' <para>Insert a new record into the table iMobileInventoryTemp.</para>
   ''' </summary>
   ''' <param name="decTempID"></param>
   ''' <param name="decContactID"></param>
   ''' <param name="strTempAssetNo"></param>
   ''' <param name="dtTempScannedDate"></param>
   ''' <param name="intTempQty"></param>
   ''' <param name="strTempSite"></param>
   ''' <param name="strTempLocation"></param>
   ''' <param name="blnTempIsCheckIn"></param>
   Friend Shared Sub Insert( _
                            ByVal scConnection As SqlConnection, _
                            ByVal stTransaction As SqlTransaction, _
                            ByVal decTempID As System.Decimal, _
                            ByVal decContactID As System.Decimal, _
                            ByVal strTempAssetNo As System.String, _
                            ByVal dtTempScannedDate As System.DateTime, _
                            ByVal intTempQty As System.Int32, _
                            ByVal strTempSite As System.String, _
                            ByVal strTempLocation As System.String, _
                            ByVal blnTempIsCheckIn As System.Nullable(Of System.Boolean) _
                   )
      ' Inserts an explicit TempID inside the caller's transaction. As in the connection overload,
      ' no IDENTITY_INSERT switch is sent, so when TempID is an identity column the caller sets it
      ' ON on this session first. The row commits or rolls back with stTransaction, which this
      ' method never ends.
      Try
         Dim strInsertSQL As String = "INSERT INTO [iMobileInventoryTemp] ([TempID], [ContactID], [TempAssetNo], [TempScannedDate], [TempQty], [TempSite], [TempLocation], [TempIsCheckIn]) VALUES (@TempID, @ContactID, @TempAssetNo, @TempScannedDate, @TempQty, @TempSite, @TempLocation, @TempIsCheckIn)"
         Using cmdDB As New SqlCommand(strInsertSQL, scConnection, stTransaction)
            cmdDB.Parameters.Add("@TempID", SqlDbType.Decimal).Value = decTempID
            cmdDB.Parameters.Add("@ContactID", SqlDbType.Decimal).Value = decContactID
            cmdDB.Parameters.Add("@TempAssetNo", SqlDbType.VarChar).Value = strTempAssetNo
            cmdDB.Parameters.Add("@TempScannedDate", SqlDbType.DateTime).Value = dtTempScannedDate
            cmdDB.Parameters.Add("@TempQty", SqlDbType.Int).Value = intTempQty
            cmdDB.Parameters.Add("@TempSite", SqlDbType.VarChar).Value = strTempSite
            cmdDB.Parameters.Add("@TempLocation", SqlDbType.VarChar).Value = strTempLocation
            If blnTempIsCheckIn.HasValue = False Then
               cmdDB.Parameters.Add("@TempIsCheckIn", SqlDbType.Bit).Value = DBNull.Value
            Else
               cmdDB.Parameters.Add("@TempIsCheckIn", SqlDbType.Bit).Value = blnTempIsCheckIn
            End If
            cmdDB.ExecuteNonQuery()
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.Insert: Error inserting record to table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Sub

#End Region

#End Region

#Region " Update Methods "

   ''' <summary>
   ''' <para>Update an existing record in the iMobileInventoryTemp table.</para>
   ''' </summary>
   Friend Shared Sub Update( _
                           ByVal decTempID As System.Decimal, _
                           ByVal decContactID As System.Decimal, _
                           ByVal strTempAssetNo As System.String, _
                           ByVal dtTempScannedDate As System.DateTime, _
                           ByVal intTempQty As System.Int32, _
                           ByVal strTempSite As System.String, _
                           ByVal strTempLocation As System.String, _
                           ByVal blnTempIsCheckIn As System.Nullable(Of System.Boolean) _
                  )
      ' Overwrites all seven non-key columns of the row whose TempID equals decTempID, on a
      ' connection opened for the call. The affected-row count from ExecuteNonQuery is discarded,
      ' so an unknown decTempID changes nothing and raises no error. To change only TempQty, a
      ' caller must first read the other values back, or use the ParamArray overload below, which
      ' sets only the named columns.
      Try
         Dim strUpdateSQL As String = "UPDATE [iMobileInventoryTemp] SET [ContactID] = @ContactID, [TempAssetNo] = @TempAssetNo, [TempScannedDate] = @TempScannedDate, [TempQty] = @TempQty, [TempSite] = @TempSite, [TempLocation] = @TempLocation, [TempIsCheckIn] = @TempIsCheckIn WHERE [TempID] = @TempID"
         Using cnDB As New SqlConnection(gConnectionString)
            cnDB.Open()
            Using cmdDB As New SqlCommand(strUpdateSQL, cnDB)
               cmdDB.Parameters.Add("@TempID", SqlDbType.Decimal).Value = decTempID
               cmdDB.Parameters.Add("@ContactID", SqlDbType.Decimal).Value = decContactID
               cmdDB.Parameters.Add("@TempAssetNo", SqlDbType.VarChar).Value = strTempAssetNo
               cmdDB.Parameters.Add("@TempScannedDate", SqlDbType.DateTime).Value = dtTempScannedDate
               cmdDB.Parameters.Add("@TempQty", SqlDbType.Int).Value = intTempQty
               cmdDB.Parameters.Add("@TempSite", SqlDbType.VarChar).Value = strTempSite
               cmdDB.Parameters.Add("@TempLocation", SqlDbType.VarChar).Value = strTempLocation
               ' As in the inserts, a missing check-in flag is stored as SQL NULL through
               ' DBNull.Value. Passing a Nullable with no value therefore clears TempIsCheckIn on
               ' the row rather than leaving the old value unchanged.
               If blnTempIsCheckIn.HasValue = False Then
                  cmdDB.Parameters.Add("@TempIsCheckIn", SqlDbType.Bit).Value = DBNull.Value
               Else
                  cmdDB.Parameters.Add("@TempIsCheckIn", SqlDbType.Bit).Value = blnTempIsCheckIn
               End If
               cmdDB.ExecuteNonQuery()
            End Using
            cnDB.Close()
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.Update: Error updating record in table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Sub

   ''' <summary>
   ''' <para>Update an existing record in the iMobileInventoryTemp table.</para>
   ''' </summary>
   ''' <param name="aspParams">Args should be in the form @ColumnName as param name and column value as param value.</param>
   Friend Shared Sub Update( _
                           ByVal decTempID As Decimal, _
                           ByVal ParamArray aspParams() As SqlParameter _
                  )
      Dim strUpdateSQL As String
      Dim listSetClauses As New List(Of String)
      ' Builds a partial UPDATE in which each SqlParameter names the column it sets. With @TempQty
      ' = 5 and @TempSite = 'B2', the loop yields "[TempQty] = @TempQty" and "[TempSite] =
      ' @TempSite", giving UPDATE [iMobileInventoryTemp] SET [TempQty] = @TempQty, [TempSite] =
      ' @TempSite WHERE [TempID] = @TempID. The same parameter objects then supply the values.
      Try
         For Each spParam As SqlParameter In aspParams
            ' A name without the leading '@' is rejected before any SQL is sent, since it could
            ' not serve as both column name and placeholder. The exception is raised inside the
            ' Try, so the caller receives it wrapped a second time by the general handler, with
            ' this message appended to the outer one.
            If spParam.ParameterName.StartsWith("@") = False Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            Else
               ' TrimStart strips the '@' prefix to get the bracketed column name, and that column
               ' must exist in the table or the server rejects the statement. Passing the same
               ' name twice lists that column twice in SET, which SQL Server also refuses.
               listSetClauses.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
            End If
         Next
         ' At least one parameter is required. With an empty array the join is empty, so the text
         ' reads SET followed directly by WHERE, and the server rejects it as a syntax error,
         ' which reaches the caller as the wrapped ApplicationException.
         strUpdateSQL = "UPDATE [iMobileInventoryTemp] SET " & String.Join(", ", listSetClauses.ToArray) & " WHERE [TempID] = @TempID"
         Using cnDB As New SqlConnection(gConnectionString)
            cnDB.Open()
            Using cmdDB As New SqlCommand(strUpdateSQL, cnDB)
               ' The key is bound separately as a decimal @TempID, so the SET list is made only
               ' from aspParams and the WHERE always targets the single TempID given.
               cmdDB.Parameters.Add("@TempID", SqlDbType.Decimal).Value = decTempID
               ' AddRange attaches the caller's SqlParameter objects themselves, not copies. A
               ' SqlParameter can belong to only one parameter collection, so every call needs
               ' fresh instances rather than ones already used by an earlier command.
               cmdDB.Parameters.AddRange(aspParams)
               cmdDB.ExecuteNonQuery()
            End Using
            cnDB.Close()
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.Update: Error updating record in table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Sub

#End Region

#Region " Update - With Connection "

   ''' <summary>
   ''' <para>Update an existing record in the iMobileInventoryTemp table.</para>
   ''' </summary>
   Friend Shared Sub Update( _
                           ByVal scConnection As SqlConnection, _
                           ByVal decTempID As System.Decimal, _
                           ByVal decContactID As System.Decimal, _
                           ByVal strTempAssetNo As System.String, _
                           ByVal dtTempScannedDate As System.DateTime, _
                           ByVal intTempQty As System.Int32, _
                           ByVal strTempSite As System.String, _
                           ByVal strTempLocation As System.String, _
                           ByVal blnTempIsCheckIn As System.Nullable(Of System.Boolean) _
                  )
      ' Same full-row overwrite as the connection-less overload, but run on the caller's
      ' connection, which must already be open because ExecuteNonQuery does not open it. The
      ' connection stays open for the caller's next command. No transaction is attached, so this
      ' overload cannot run on a connection that has a pending SqlTransaction.
      Try
         Dim strUpdateSQL As String = "UPDATE [iMobileInventoryTemp] SET [ContactID] = @ContactID, [TempAssetNo] = @TempAssetNo, [TempScannedDate] = @TempScannedDate, [TempQty] = @TempQty, [TempSite] = @TempSite, [TempLocation] = @TempLocation, [TempIsCheckIn] = @TempIsCheckIn WHERE [TempID] = @TempID"
         Using cmdDB As New SqlCommand(strUpdateSQL, _
                                       scConnection)
            cmdDB.Parameters.Add("@TempID", SqlDbType.Decimal).Value = decTempID
            cmdDB.Parameters.Add("@ContactID", SqlDbType.Decimal).Value = decContactID
            cmdDB.Parameters.Add("@TempAssetNo", SqlDbType.VarChar).Value = strTempAssetNo
            cmdDB.Parameters.Add("@TempScannedDate", SqlDbType.DateTime).Value = dtTempScannedDate
            cmdDB.Parameters.Add("@TempQty", SqlDbType.Int).Value = intTempQty
            cmdDB.Parameters.Add("@TempSite", SqlDbType.VarChar).Value = strTempSite
            cmdDB.Parameters.Add("@TempLocation", SqlDbType.VarChar).Value = strTempLocation
            If blnTempIsCheckIn.HasValue = False Then
               cmdDB.Parameters.Add("@TempIsCheckIn", SqlDbType.Bit).Value = DBNull.Value
            Else
               cmdDB.Parameters.Add("@TempIsCheckIn", SqlDbType.Bit).Value = blnTempIsCheckIn
            End If
            cmdDB.ExecuteNonQuery()
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.Update: Error updating record in table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Sub

   ''' <summary>
   ''' <para>Update an existing record in the iMobileInventoryTemp table.</para>
   ''' </summary>
   ''' <param name="aspParams">Args should be in the form @ColumnName as param name and column value as param value.</param>
   Friend Shared Sub Update( _
                           ByVal scConnection As SqlConnection, _
                           ByVal decTempID As Decimal, _
                           ByVal ParamArray aspParams() As SqlParameter _
                  )
      Dim strUpdateSQL As String
      Dim listSetClauses As New List(Of String)
      ' Partial update on the caller's open connection. The SET list is built from the parameter
      ' names exactly as in the connection-less ParamArray overload, then executed without opening
      ' or closing anything. Passing only @TempIsCheckIn with DBNull.Value, for example, produces
      ' SET [TempIsCheckIn] = @TempIsCheckIn and stores NULL in that one column.
      Try
         For Each spParam As SqlParameter In aspParams
            If spParam.ParameterName.StartsWith("@") = False Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            Else
               listSetClauses.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
            End If
         Next
         strUpdateSQL = "UPDATE [iMobileInventoryTemp] SET " & String.Join(", ", listSetClauses.ToArray) & " WHERE [TempID] = @TempID"
         Using cmdDB As New SqlCommand(strUpdateSQL, scConnection)
            cmdDB.Parameters.Add("@TempID", SqlDbType.Decimal).Value = decTempID
            ' The caller's parameters are added after @TempID with whatever SqlDbType, size and
            ' value the caller gave them. This method looks only at their names and never inspects
            ' or converts the values.
            cmdDB.Parameters.AddRange(aspParams)
            cmdDB.ExecuteNonQuery()
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.Update: Error updating record in table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Sub

#End Region

#Region " Update - With Transaction "

   ''' <summary>
   ''' <para>Update an existing record in the iMobileInventoryTemp table.</para>
   ''' </summary>
   Friend Shared Sub Update( _
                           ByVal scConnection As SqlConnection, _
                           ByVal stTransaction As SqlTransaction, _
                           ByVal decTempID As System.Decimal, _
                           ByVal decContactID As System.Decimal, _
                           ByVal strTempAssetNo As System.String, _
                           ByVal dtTempScannedDate As System.DateTime, _
                           ByVal intTempQty As System.Int32, _
                           ByVal strTempSite As System.String, _
                           ByVal strTempLocation As System.String, _
                           ByVal blnTempIsCheckIn As System.Nullable(Of System.Boolean) _
                  )
      ' Full-row overwrite inside the caller's transaction. The change is undone if the caller
      ' rolls back, and it becomes permanent only when the caller commits. scConnection must be
      ' the connection that stTransaction was started on, because SqlClient refuses a command
      ' whose transaction belongs to another connection.
      Try
         Dim strUpdateSQL As String = "UPDATE [iMobileInventoryTemp] SET [ContactID] = @ContactID, [TempAssetNo] = @TempAssetNo, [TempScannedDate] = @TempScannedDate, [TempQty] = @TempQty, [TempSite] = @TempSite, [TempLocation] = @TempLocation, [TempIsCheckIn] = @TempIsCheckIn WHERE [TempID] = @TempID"
         Using cmdDB As New SqlCommand(strUpdateSQL, _
                                       scConnection, _
                                       stTransaction)
            cmdDB.Parameters.Add("@TempID", SqlDbType.Decimal).Value = decTempID
            cmdDB.Parameters.Add("@ContactID", SqlDbType.Decimal).Value = decContactID
            cmdDB.Parameters.Add("@TempAssetNo", SqlDbType.VarChar).Value = strTempAssetNo
            cmdDB.Parameters.Add("@TempScannedDate", SqlDbType.DateTime).Value = dtTempScannedDate
            cmdDB.Parameters.Add("@TempQty", SqlDbType.Int).Value = intTempQty
            cmdDB.Parameters.Add("@TempSite", SqlDbType.VarChar).Value = strTempSite
            cmdDB.Parameters.Add("@TempLocation", SqlDbType.VarChar).Value = strTempLocation
            If blnTempIsCheckIn.HasValue = False Then
               cmdDB.Parameters.Add("@TempIsCheckIn", SqlDbType.Bit).Value = DBNull.Value
            Else
               cmdDB.Parameters.Add("@TempIsCheckIn", SqlDbType.Bit).Value = blnTempIsCheckIn
            End If
            cmdDB.ExecuteNonQuery()
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.Update: Error updating record in table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Sub

   ''' <summary>
   ''' <para>Update an existing record in the iMobileInventoryTemp table.</para>
   ''' </summary>
   ''' <param name="aspParams">Args should be in the form @ColumnName as param name and column value as param value.</param>
   Friend Shared Sub Update( _
                           ByVal scConnection As SqlConnection, _
                           ByVal stTransaction As SqlTransaction, _
                           ByVal decTempID As Decimal, _
                           ByVal ParamArray aspParams() As SqlParameter _
                  )
      Dim strUpdateSQL As String
      Dim listSetClauses As New List(Of String)
      ' Partial update enlisted in stTransaction. The name check and SET assembly repeat the other
      ' ParamArray overloads, so @TempLocation = 'Dock' alone sets just that column for the given
      ' TempID and leaves the other six untouched, as part of the caller's unit of work.
      Try
         For Each spParam As SqlParameter In aspParams
            If spParam.ParameterName.StartsWith("@") = False Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            Else
               listSetClauses.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
            End If
         Next
         ' The statement is built only after every parameter name has passed the '@' check. A bad
         ' name therefore aborts before the command is created, and nothing is sent on the
         ' transaction's connection.
         strUpdateSQL = "UPDATE [iMobileInventoryTemp] SET " & String.Join(", ", listSetClauses.ToArray) & " WHERE [TempID] = @TempID"
         Using cmdDB As New SqlCommand(strUpdateSQL, scConnection, stTransaction)
            cmdDB.Parameters.Add("@TempID", SqlDbType.Decimal).Value = decTempID
            cmdDB.Parameters.AddRange(aspParams)
            cmdDB.ExecuteNonQuery()
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.Update: Error updating record in table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Sub

#End Region

#Region " Get a DataRow Methods "

   ''' <summary>
   ''' Return the first row from the table.
   ''' </summary>
   ''' <returns>A datarow object.</returns>
   Friend Shared Function GetDataRow() _
                    As System.Data.DataRow
      ' Starts as Nothing so that an empty table yields Nothing rather than a row. Callers must
      ' test for Nothing before reading fields from the result.
      GetDataRow = Nothing
      Try
         ' Reads every row of the table into a local DataTable and hands back only the first. The
         ' SELECT has no ORDER BY, so "first" is whatever order the server returns rather than a
         ' defined one, and the whole table is still transferred before the other rows are
         ' dropped.
         Dim strSelectSQL As String = "SELECT [TempID], [ContactID], [TempAssetNo], [TempScannedDate], [TempQty], [TempSite], [TempLocation], [TempIsCheckIn] FROM [iMobileInventoryTemp]"
         Using cnDB As New SqlConnection(gConnectionString)
            cnDB.Open()
            Using cmdDB As New SqlCommand(strSelectSQL, cnDB)
               ' SqlDataAdapter.Fill runs the query and creates the table's columns from the
               ' result schema, so the DataTable needs no columns defined beforehand. The table is
               ' named after the database table, so a row's Table.TableName reads
               ' iMobileInventoryTemp.
               Using adDB As New SqlDataAdapter(cmdDB)
                  Using dtTable As New System.Data.DataTable("iMobileInventoryTemp")
                     adDB.Fill(dtTable)
                     If dtTable.Rows.Count > 0 Then
                        GetDataRow = dtTable.Rows(0)
                     End If
                  End Using
               End Using
            End Using
            cnDB.Close()
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.GetDataRow: Error retrieving data from table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Function

   ''' <summary>
   ''' <para>Return the first row from the table.</para>
   ''' </summary>
   ''' <param name="aspParams">Args should be in the form @ColumnName as param name and column value as param value.</param>
   ''' <returns>A datarow object.</returns>
   Friend Shared Function GetDataRow( _
                             ByVal ParamArray aspParams() As SqlParameter _
                    ) As System.Data.DataRow
      GetDataRow = Nothing
      ' Returns the first row that matches every supplied column value. Each parameter such as
      ' @ContactID becomes "[ContactID] = @ContactID", the clauses are joined with AND, and the
      ' parameters are then bound to the command. So @ContactID = 7 with @TempSite = 'A' selects
      ' rows having both ContactID 7 and TempSite A.
      Try
         Dim strSelectSQL As String
         Dim listWhereClauses As New List(Of String)
         strSelectSQL = "SELECT [TempID], [ContactID], [TempAssetNo], [TempScannedDate], [TempQty], [TempSite], [TempLocation], [TempIsCheckIn] FROM [iMobileInventoryTemp]"
         For Each spParam As SqlParameter In aspParams
            If spParam.ParameterName.StartsWith("@") = False Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            Else
               ' Trim removes '@' from both ends of the name to get the bare column, which is then
               ' bracketed. The bracketed name must match a column of the table, or the server
               ' rejects the query.
               listWhereClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            End If
         Next
         ' With no parameters no WHERE clause is added, so the query reads the whole table and the
         ' call behaves like the parameterless GetDataRow.
         If listWhereClauses.Count > 0 Then
            strSelectSQL &= " WHERE " & Join(listWhereClauses.ToArray, " AND ")
         End If
         Using cnDB As New SqlConnection(gConnectionString)
            cnDB.Open()
            Using cmdDB As New SqlCommand(strSelectSQL, cnDB)
               ' Values are compared with = exactly as bound. Under the default ANSI null
               ' handling, comparing a column to a DBNull value is never true, so a row with NULL
               ' in that column cannot be found through this overload.
               cmdDB.Parameters.AddRange(aspParams)
               Using adDB As New SqlDataAdapter(cmdDB)
                  Using dtTable As New System.Data.DataTable("iMobileInventoryTemp")
                     adDB.Fill(dtTable)
                     If dtTable.Rows.Count > 0 Then
                        GetDataRow = dtTable.Rows(0)
                     End If
                  End Using
               End Using
            End Using
            cnDB.Close()
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.GetDataRow: Error retrieving data from table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Function

   ''' <summary>
   ''' <para>Return the first row from the table.</para>
   ''' </summary>
   ''' <param name="aspParams">Args should be in the form @ColumnName as param name and column value as param value.</param>
   ''' <returns>A datarow object.</returns>
   Friend Shared Function GetDataRowLike( _
                          ByVal ParamArray aspParams() As SqlParameter _
                   ) As System.Data.DataRow
      GetDataRowLike = Nothing
      ' Same lookup as GetDataRow with parameters, except that string values are compared with
      ' LIKE, so the caller supplies any wildcards. @TempAssetNo = 'AB%' matches asset numbers
      ' starting with AB, and '%12' those ending in 12. Without a wildcard, LIKE compares the
      ' whole value much as = does. Values of other types, such as a Decimal ContactID, still use
      ' =.
      Try
         Dim strSelectSQL As String
         Dim listWhereClauses As New List(Of String)
         strSelectSQL = "SELECT [TempID], [ContactID], [TempAssetNo], [TempScannedDate], [TempQty], [TempSite], [TempLocation], [TempIsCheckIn] FROM [iMobileInventoryTemp]"
         For Each spParam As SqlParameter In aspParams
            If spParam.ParameterName.StartsWith("@") = False Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            Else
               ' The test looks at the .NET type of Value, not at the parameter's SqlDbType. A
               ' parameter whose Value is a String therefore always gets LIKE, whatever SqlDbType
               ' it declares.
               If TypeOf spParam.Value Is String Then
                  listWhereClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
               Else
                  listWhereClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
               End If
            End If
         Next
         If listWhereClauses.Count > 0 Then
            strSelectSQL &= " WHERE " & Join(listWhereClauses.ToArray, " AND ")
         End If
         Using cnDB As New SqlConnection(gConnectionString)
            cnDB.Open()
            Using cmdDB As New SqlCommand(strSelectSQL, cnDB)
               cmdDB.Parameters.AddRange(aspParams)
               Using adDB As New SqlDataAdapter(cmdDB)
                  Using dtTable As New System.Data.DataTable("iMobileInventoryTemp")
                     adDB.Fill(dtTable)
                     If dtTable.Rows.Count > 0 Then
                        GetDataRowLike = dtTable.Rows(0)
                     End If
                  End Using
               End Using
            End Using
            cnDB.Close()
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.GetDataRow: Error retrieving data from table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Function

   ''' <summary>
   ''' <para>Return the selected row from the table.</para>
   ''' </summary>
   ''' <param name="decTempID"></param>
   ''' <returns>A datarow object.</returns>
   Friend Shared Function GetDataRow( _
                             ByVal decTempID As System.Decimal _
                    ) As System.Data.DataRow
      GetDataRow = Nothing
      ' Fetches the row whose TempID equals decTempID, or Nothing when no row has that key.
      ' AddWithValue infers the parameter type from the Decimal argument, so @TempID is sent as an
      ' SQL decimal whose precision and scale are taken from the value.
      Try
         Dim strSelectSQL As String = "SELECT [TempID], [ContactID], [TempAssetNo], [TempScannedDate], [TempQty], [TempSite], [TempLocation], [TempIsCheckIn] FROM [iMobileInventoryTemp] WHERE [TempID] = @TempID"
         Using cnDB As New SqlConnection(gConnectionString)
            cnDB.Open()
            Using cmdDB As New SqlCommand(strSelectSQL, cnDB)
               cmdDB.Parameters.AddWithValue("@TempID", decTempID)
               Using adDB As New SqlDataAdapter(cmdDB)
                  Using dtTable As New System.Data.DataTable("iMobileInventoryTemp")
                     adDB.Fill(dtTable)
                     ' Only the first row returned is kept; a miss leaves the Nothing assigned at
                     ' the start of the function.
                     If dtTable.Rows.Count > 0 Then
                        GetDataRow = dtTable.Rows(0)
                     End If
                  End Using
               End Using
            End Using
            cnDB.Close()
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.GetDataRow: Error retrieving data from table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Function

#End Region

#Region " Get a DataTable "

   ''' <summary>
   ''' <para>Return a datatable of all rows.</para>
   ''' </summary>
   ''' <returns>A datatable.</returns>
   Friend Shared Function GetDataTable() _
                    As System.Data.DataTable
      ' Returns every row in a DataTable named iMobileInventoryTemp. If Fill throws, the new table
      ' is dropped and the caller gets the wrapped ApplicationException rather than a partial
      ' result. An empty table still comes back with its columns but no rows, so a successful call
      ' never returns Nothing.
      Try
         Dim strSelectSQL As String = "SELECT [TempID], [ContactID], [TempAssetNo], [TempScannedDate], [TempQty], [TempSite], [TempLocation], [TempIsCheckIn] FROM [iMobileInventoryTemp]"
         Using cnDB As New SqlConnection(gConnectionString)
            cnDB.Open()
            Using cmdDB As New SqlCommand(strSelectSQL, cnDB)
               Using adDB As New SqlDataAdapter(cmdDB)
                  ' The DataTable is not placed in a Using block here, unlike in the DataRow
                  ' methods, because it is the value handed back; the caller owns it from this
                  ' point on.
                  GetDataTable = New System.Data.DataTable("iMobileInventoryTemp")
                  adDB.Fill(GetDataTable)
               End Using
            End Using
            cnDB.Close()
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.GetDataTable: Error retrieving data from table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Function

   ''' <summary>
   ''' <para>Return a datatable of all rows.</para>
   ''' </summary>
   ''' <returns>A datatable.</returns>
   Friend Shared Function GetDataTableSort(ByVal strOrderBy As String) _
                    As System.Data.DataTable
      Try
         ' strOrderBy is placed into the statement as given, so it must be a valid ORDER BY list
         ' over this table's columns, such as "[TempScannedDate] DESC, [TempID]". An empty string
         ' leaves out the ORDER BY.
         Dim strSelectSQL As String = "SELECT [TempID], [ContactID], [TempAssetNo], [TempScannedDate], [TempQty], [TempSite], [TempLocation], [TempIsCheckIn] FROM [iMobileInventoryTemp]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)
         Using cnDB As New SqlConnection(gConnectionString)
            cnDB.Open()
            Using cmdDB As New SqlCommand(strSelectSQL, cnDB)
               Using adDB As New SqlDataAdapter(cmdDB)
                  ' Fill appends rows in the order the server sends them, so when an ORDER BY was
                  ' added the table's row index follows the sort without needing a DataView.
                  GetDataTableSort = New System.Data.DataTable("iMobileInventoryTemp")
                  adDB.Fill(GetDataTableSort)
               End Using
            End Using
            cnDB.Close()
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.GetDataTable: Error retrieving data from table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Function

   ''' <summary>
   ''' <para>Return a datatable using the given sql where clause.</para>
   ''' </summary>
   ''' <param name="aspParams">Args should be in the form @ColumnName as param name and column value as param value.</param>
   ''' <returns>A datatable.</returns>
   Friend Shared Function GetDataTable( _
                             ByVal ParamArray aspParams() As SqlParameter _
                    ) As System.Data.DataTable
      ' Returns every row, not only the first, whose columns equal the given parameter values,
      ' combined with AND. For @TempSite = 'North' and @TempIsCheckIn = True the statement becomes
      ' SELECT ... WHERE [TempSite] = @TempSite AND [TempIsCheckIn] = @TempIsCheckIn. With no
      ' parameters, the whole table is returned.
      Try
         Dim strSelectSQL As String
         Dim listWhereClauses As New List(Of String)
         strSelectSQL = "SELECT [TempID], [ContactID], [TempAssetNo], [TempScannedDate], [TempQty], [TempSite], [TempLocation], [TempIsCheckIn] FROM [iMobileInventoryTemp]"
         For Each spParam As SqlParameter In aspParams
            If spParam.ParameterName.StartsWith("@") = False Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            Else
               listWhereClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            End If
         Next
         If listWhereClauses.Count > 0 Then
            strSelectSQL &= " WHERE " & Join(listWhereClauses.ToArray, " AND ")
         End If
         Using cnDB As New SqlConnection(gConnectionString)
            cnDB.Open()
            Using cmdDB As New SqlCommand(strSelectSQL, cnDB)
               ' Binding the caller's parameter objects ties them to this command's collection.
               ' The same instances cannot be passed again to a later call, since a SqlParameter
               ' can join only one collection.
               cmdDB.Parameters.AddRange(aspParams)
               Using adDB As New SqlDataAdapter(cmdDB)
                  GetDataTable = New System.Data.DataTable("iMobileInventoryTemp")
                  adDB.Fill(GetDataTable)
               End Using
            End Using
            cnDB.Close()
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.GetDataTable: Error retrieving data from table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Function

   ''' <summary>
   ''' <para>Return a datatable using the given sql where clause.</para>
   ''' </summary>
   ''' <param name="aspParams">Args should be in the form @ColumnName as param name and column value as param value.</param>
   ''' <returns>A datatable.</returns>
   Friend Shared Function GetDataTableSort( _
                             ByVal strOrderBy As String, _
                             ByVal ParamArray aspParams() As SqlParameter _
                    ) As System.Data.DataTable
      ' Filtered read like GetDataTable with parameters, plus an optional sort. strOrderBy is
      ' appended as written and must be a valid ORDER BY list, such as "[TempScannedDate] DESC".
      ' Nothing or whitespace leaves the row order to the server.
      Try
         Dim strSelectSQL As String
         Dim listWhereClauses As New List(Of String)
         strSelectSQL = "SELECT [TempID], [ContactID], [TempAssetNo], [TempScannedDate], [TempQty], [TempSite], [TempLocation], [TempIsCheckIn] FROM [iMobileInventoryTemp]"
         For Each spParam As SqlParameter In aspParams
            If spParam.ParameterName.StartsWith("@") = False Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            Else
               listWhereClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            End If
         Next
         If listWhereClauses.Count > 0 Then
            strSelectSQL &= " WHERE " & Join(listWhereClauses.ToArray, " AND ")
         End If
         ' The ORDER BY is appended after the WHERE clause because SQL requires that order. For
         ' @ContactID = 3 and "[TempQty]", the text ends WHERE [ContactID] = @ContactID ORDER BY
         ' [TempQty].
         If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSelectSQL &= " ORDER BY " & strOrderBy
         Using cnDB As New SqlConnection(gConnectionString)
            cnDB.Open()
            Using cmdDB As New SqlCommand(strSelectSQL, cnDB)
               cmdDB.Parameters.AddRange(aspParams)
               Using adDB As New SqlDataAdapter(cmdDB)
                  GetDataTableSort = New System.Data.DataTable("iMobileInventoryTemp")
                  adDB.Fill(GetDataTableSort)
               End Using
            End Using
            cnDB.Close()
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.GetDataTable: Error retrieving data from table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Function

   ''' <summary>
   ''' <para>Return a datatable using the given sql where clause.</para>
   ''' </summary>
   ''' <param name="aspParams">Args should be in the form @ColumnName as param name and column value as param value.</param>
   ''' <returns>A datatable.</returns>
   Friend Shared Function GetDataTableLike( _
                             ByVal ParamArray aspParams() As SqlParameter _
                    ) As System.Data.DataTable
      ' Returns all matching rows, using LIKE for string values and = for the rest. @TempLocation
      ' = 'Bay_' matches Bay1 through Bay9 and any other four-character value starting with Bay,
      ' because '_' matches exactly one character. A literal '%' or '_' in the search text must be
      ' placed in brackets, as in '[%]'.
      Try
         Dim strSelectSQL As String
         Dim listWhereClauses As New List(Of String)
         strSelectSQL = "SELECT [TempID], [ContactID], [TempAssetNo], [TempScannedDate], [TempQty], [TempSite], [TempLocation], [TempIsCheckIn] FROM [iMobileInventoryTemp]"
         For Each spParam As SqlParameter In aspParams
            If spParam.ParameterName.StartsWith("@") = False Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            Else
               If TypeOf spParam.Value Is String Then
                  listWhereClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
               Else
                  listWhereClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
               End If
            End If
         Next
         If listWhereClauses.Count > 0 Then
            strSelectSQL &= " WHERE " & Join(listWhereClauses.ToArray, " AND ")
         End If
         Using cnDB As New SqlConnection(gConnectionString)
            cnDB.Open()
            Using cmdDB As New SqlCommand(strSelectSQL, cnDB)
               cmdDB.Parameters.AddRange(aspParams)
               Using adDB As New SqlDataAdapter(cmdDB)
                  GetDataTableLike = New System.Data.DataTable("iMobileInventoryTemp")
                  adDB.Fill(GetDataTableLike)
               End Using
            End Using
            cnDB.Close()
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.GetDataTable: Error retrieving data from table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Function

   ''' <summary>
   ''' <para>Return a datatable using the given sql where clause.</para>
   ''' </summary>
   ''' <param name="aspParams">Args should be in the form @ColumnName as param name and column value as param value.</param>
   ''' <returns>A datatable.</returns>
   Friend Shared Function GetDataTableLikeSort( _
                             ByVal strOrderBy As String, _
                             ByVal ParamArray aspParams() As SqlParameter _
                    ) As System.Data.DataTable
      ' LIKE filtering plus an optional sort. With @TempAssetNo = 'X%' and strOrderBy
      ' "[TempScannedDate]", the statement ends WHERE [TempAssetNo] LIKE @TempAssetNo ORDER BY
      ' [TempScannedDate], returning every asset number that begins with X, earliest scan first.
      Try
         Dim strSelectSQL As String
         Dim listWhereClauses As New List(Of String)
         strSelectSQL = "SELECT [TempID], [ContactID], [TempAssetNo], [TempScannedDate], [TempQty], [TempSite], [TempLocation], [TempIsCheckIn] FROM [iMobileInventoryTemp]"
         For Each spParam As SqlParameter In aspParams
            If spParam.ParameterName.StartsWith("@") = False Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            Else
               If TypeOf spParam.Value Is String Then
                  listWhereClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
               Else
                  listWhereClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
               End If
            End If
         Next
         If listWhereClauses.Count > 0 Then
            strSelectSQL &= " WHERE " & Join(listWhereClauses.ToArray, " AND ")
         End If
         If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSelectSQL &= " ORDER BY " & strOrderBy
         Using cnDB As New SqlConnection(gConnectionString)
            cnDB.Open()
            Using cmdDB As New SqlCommand(strSelectSQL, cnDB)
               cmdDB.Parameters.AddRange(aspParams)
               Using adDB As New SqlDataAdapter(cmdDB)
                  GetDataTableLikeSort = New System.Data.DataTable("iMobileInventoryTemp")
                  adDB.Fill(GetDataTableLikeSort)
               End Using
            End Using
            cnDB.Close()
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.GetDataTable: Error retrieving data from table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Function

   ''' <summary>
   ''' <para>Return a datatable containing the selected row.</para>
   ''' </summary>
   ''' <param name="decTempID"></param>
   ''' <returns>A datatable.</returns>
   Friend Shared Function GetDataTable( _
                             ByVal decTempID As System.Decimal _
                    ) As System.Data.DataTable
      ' Returns a DataTable holding the row whose TempID equals decTempID, or an empty table with
      ' the full column schema when there is none. Callers check Rows.Count here, unlike the
      ' DataRow overload, where they test for Nothing.
      Try
         Dim strSelectSQL As String = "SELECT [TempID], [ContactID], [TempAssetNo], [TempScannedDate], [TempQty], [TempSite], [TempLocation], [TempIsCheckIn] FROM [iMobileInventoryTemp] WHERE [TempID] = @TempID"
         Using cnDB As New SqlConnection(gConnectionString)
            cnDB.Open()
            Using cmdDB As New SqlCommand(strSelectSQL, cnDB)
               cmdDB.Parameters.AddWithValue("@TempID", decTempID)
               Using adDB As New SqlDataAdapter(cmdDB)
                  GetDataTable = New System.Data.DataTable("iMobileInventoryTemp")
                  adDB.Fill(GetDataTable)
               End Using
            End Using
            cnDB.Close()
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.GetDataTable: Error retrieving data from table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Function

   ''' <summary>
   ''' <para>Return a datatable containing the selected row.</para>
   ''' </summary>
   ''' <param name="decTempID"></param>
   ''' <returns>A datatable.</returns>
   Friend Shared Function GetDataTableSort( _
                             ByVal strOrderBy As String, _
                             ByVal decTempID As System.Decimal _
                    ) As System.Data.DataTable
      ' Single-key read with an optional ORDER BY appended after the WHERE. The sort affects the
      ' result only if more than one row carries the same TempID. A blank strOrderBy gives the
      ' same statement as GetDataTable with a TempID.
      Try
         Dim strSelectSQL As String = "SELECT [TempID], [ContactID], [TempAssetNo], [TempScannedDate], [TempQty], [TempSite], [TempLocation], [TempIsCheckIn] FROM [iMobileInventoryTemp] WHERE [TempID] = @TempID" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)
         Using cnDB As New SqlConnection(gConnectionString)
            cnDB.Open()
            Using cmdDB As New SqlCommand(strSelectSQL, cnDB)
               cmdDB.Parameters.AddWithValue("@TempID", decTempID)
               Using adDB As New SqlDataAdapter(cmdDB)
                  GetDataTableSort = New System.Data.DataTable("iMobileInventoryTemp")
                  adDB.Fill(GetDataTableSort)
               End Using
            End Using
            cnDB.Close()
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.GetDataTable: Error retrieving data from table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Function

#End Region

#Region " Get a DataSet "

   ''' <summary>
   ''' Return all records from the table in a dataset.
   ''' </summary>
   ''' <returns>A dataset.</returns>
   Friend Shared Function GetDataSet() _
                    As System.Data.DataSet
      ' Returns the whole table inside a new DataSet. Fill with a table name creates a DataTable
      ' called iMobileInventoryTemp in the set, so callers can read it as
      ' ds.Tables("iMobileInventoryTemp") or as Tables(0), since it is the only table added.
      Try
         Dim strSelectSQL As String = "SELECT [TempID], [ContactID], [TempAssetNo], [TempScannedDate], [TempQty], [TempSite], [TempLocation], [TempIsCheckIn] FROM [iMobileInventoryTemp]"
         Using cnDB As New SqlConnection(gConnectionString)
            cnDB.Open()
            Using cmdDB As New SqlCommand(strSelectSQL, cnDB)
               Using adDB As New SqlDataAdapter(cmdDB)
                  GetDataSet = New System.Data.DataSet
                  adDB.Fill(GetDataSet, "iMobileInventoryTemp")
               End Using
            End Using
            cnDB.Close()
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.GetDataSet: Error retrieving data from table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Function

   ''' <summary>
   ''' Return all records from the table in a dataset.
   ''' </summary>
   ''' <returns>A dataset.</returns>
   Friend Shared Function GetDataSetSort(ByVal strOrderBy As String) _
               As System.Data.DataSet
      Try
         ' strOrderBy must be a valid ORDER BY list; an empty value leaves out the ORDER BY.
         Dim strSelectSQL As String = "SELECT [TempID], [ContactID], [TempAssetNo], [TempScannedDate], [TempQty], [TempSite], [TempLocation], [TempIsCheckIn] FROM [iMobileInventoryTemp]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)
         Using cnDB As New SqlConnection(gConnectionString)
            cnDB.Open()
            Using cmdDB As New SqlCommand(strSelectSQL, cnDB)
               Using adDB As New SqlDataAdapter(cmdDB)
                  GetDataSetSort = New System.Data.DataSet
                  ' A new DataSet is created on every call, so results from separate calls never
                  ' merge. Fill adds the rows in the order the ORDER BY delivers them, and that is
                  ' the order of Tables(0).Rows.
                  adDB.Fill(GetDataSetSort, "iMobileInventoryTemp")
               End Using
            End Using
            cnDB.Close()
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.GetDataSet: Error retrieving data from table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Function

   ''' <summary>
   ''' <para>Return a dataset using the given sql where clause.</para>
   ''' </summary>
   ''' <param name="aspParams">Args should be in the form @ColumnName as param name and column value as param value.</param>
   ''' <returns>A dataset.</returns>
   Friend Shared Function GetDataSet( _
                             ByVal ParamArray aspParams() As SqlParameter _
                    ) As System.Data.DataSet
      ' Equality filter returned as a DataSet. The WHERE clause is built from the parameter names
      ' exactly as in GetDataTable with parameters, and the rows land in a table named
      ' iMobileInventoryTemp inside a new DataSet. An empty parameter list returns every row.
      Try
         Dim strSelectSQL As String
         Dim listWhereClauses As New List(Of String)
         strSelectSQL = "SELECT [TempID], [ContactID], [TempAssetNo], [TempScannedDate], [TempQty], [TempSite], [TempLocation], [TempIsCheckIn] FROM [iMobileInventoryTemp]"
         For Each spParam As SqlParameter In aspParams
            If spParam.ParameterName.StartsWith("@") = False Then
               ' Only the '@' prefix is checked here. A name like '@Foo' passes this test and then
               ' fails at the server, because the table has no [Foo] column, surfacing to the
               ' caller as the wrapped exception.
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            Else
               listWhereClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            End If
         Next
         If listWhereClauses.Count > 0 Then
            strSelectSQL &= " WHERE " & Join(listWhereClauses.ToArray, " AND ")
         End If
         Using cnDB As New SqlConnection(gConnectionString)
            cnDB.Open()
            Using cmdDB As New SqlCommand(strSelectSQL, cnDB)
               cmdDB.Parameters.AddRange(aspParams)
               Using adDB As New SqlDataAdapter(cmdDB)
                  GetDataSet = New System.Data.DataSet
                  adDB.Fill(GetDataSet, "iMobileInventoryTemp")
               End Using
            End Using
            cnDB.Close()
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.GetDataSet: Error retrieving data from table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Function

   ''' <summary>
   ''' <para>Return a dataset using the given sql where clause.</para>
   ''' </summary>
   ''' <param name="aspParams">Args should be in the form @ColumnName as param name and column value as param value.</param>
   ''' <returns>A dataset.</returns>
   Friend Shared Function GetDataSetSort( _
                             ByVal strOrderBy As String, _
                             ByVal ParamArray aspParams() As SqlParameter _
                    ) As System.Data.DataSet
      ' Equality filter plus an optional ORDER BY, returned in a DataSet. With @ContactID = 12 and
      ' "[TempLocation], [TempID]", the rows for contact 12 come back ordered by location and then
      ' by TempID.
      Try
         Dim strSelectSQL As String
         Dim listWhereClauses As New List(Of String)
         strSelectSQL = "SELECT [TempID], [ContactID], [TempAssetNo], [TempScannedDate], [TempQty], [TempSite], [TempLocation], [TempIsCheckIn] FROM [iMobileInventoryTemp]"
         For Each spParam As SqlParameter In aspParams
            If spParam.ParameterName.StartsWith("@") = False Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            Else
               listWhereClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            End If
         Next
         If listWhereClauses.Count > 0 Then
            strSelectSQL &= " WHERE " & Join(listWhereClauses.ToArray, " AND ")
         End If
         If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSelectSQL &= " ORDER BY " & strOrderBy
         Using cnDB As New SqlConnection(gConnectionString)
            cnDB.Open()
            Using cmdDB As New SqlCommand(strSelectSQL, cnDB)
               cmdDB.Parameters.AddRange(aspParams)
               Using adDB As New SqlDataAdapter(cmdDB)
                  GetDataSetSort = New System.Data.DataSet
                  adDB.Fill(GetDataSetSort, "iMobileInventoryTemp")
               End Using
            End Using
            cnDB.Close()
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.GetDataSet: Error retrieving data from table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Function

   ''' <summary>
   ''' <para>Return a dataset using the given sql where clause.</para>
   ''' </summary>
   ''' <param name="aspParams">Args should be in the form @ColumnName as param name and column value as param value.</param>
   ''' <returns>A dataset.</returns>
   Friend Shared Function GetDataSetLike( _
                             ByVal ParamArray aspParams() As SqlParameter _
                    ) As System.Data.DataSet
      ' LIKE-or-equality filter returned as a DataSet. The choice is made per parameter, so
      ' @TempSite = 'N%' together with @TempQty = 0 yields WHERE [TempSite] LIKE @TempSite AND
      ' [TempQty] = @TempQty.
      Try
         Dim strSelectSQL As String
         Dim listWhereClauses As New List(Of String)
         strSelectSQL = "SELECT [TempID], [ContactID], [TempAssetNo], [TempScannedDate], [TempQty], [TempSite], [TempLocation], [TempIsCheckIn] FROM [iMobileInventoryTemp]"
         For Each spParam As SqlParameter In aspParams
            If spParam.ParameterName.StartsWith("@") = False Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            Else
               If TypeOf spParam.Value Is String Then
                  listWhereClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
               Else
                  listWhereClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
               End If
            End If
         Next
         If listWhereClauses.Count > 0 Then
            strSelectSQL &= " WHERE " & Join(listWhereClauses.ToArray, " AND ")
         End If
         Using cnDB As New SqlConnection(gConnectionString)
            cnDB.Open()
            Using cmdDB As New SqlCommand(strSelectSQL, cnDB)
               cmdDB.Parameters.AddRange(aspParams)
               Using adDB As New SqlDataAdapter(cmdDB)
                  GetDataSetLike = New System.Data.DataSet
                  adDB.Fill(GetDataSetLike, "iMobileInventoryTemp")
               End Using
            End Using
            cnDB.Close()
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.GetDataSet: Error retrieving data from table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Function

   ''' <summary>
   ''' <para>Return a dataset using the given sql where clause.</para>
   ''' </summary>
   ''' <param name="aspParams">Args should be in the form @ColumnName as param name and column value as param value.</param>
   ''' <returns>A dataset.</returns>
   Friend Shared Function GetDataSetLikeSort( _
                             ByVal strOrderBy As String, _
                             ByVal ParamArray aspParams() As SqlParameter _
                    ) As System.Data.DataSet
      ' LIKE-or-equality filter with an optional sort, returned as a DataSet. The WHERE is built
      ' first and the ORDER BY appended after it. Both parts are optional, so no parameters and a
      ' blank strOrderBy reduce this to GetDataSet with no arguments.
      Try
         Dim strSelectSQL As String
         Dim listWhereClauses As New List(Of String)
         strSelectSQL = "SELECT [TempID], [ContactID], [TempAssetNo], [TempScannedDate], [TempQty], [TempSite], [TempLocation], [TempIsCheckIn] FROM [iMobileInventoryTemp]"
         For Each spParam As SqlParameter In aspParams
            If spParam.ParameterName.StartsWith("@") = False Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            Else
               If TypeOf spParam.Value Is String Then
                  listWhereClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
               Else
                  listWhereClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
               End If
            End If
         Next
         If listWhereClauses.Count > 0 Then
            strSelectSQL &= " WHERE " & Join(listWhereClauses.ToArray, " AND ")
         End If
         If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSelectSQL &= " ORDER BY " & strOrderBy
         Using cnDB As New SqlConnection(gConnectionString)
            cnDB.Open()
            Using cmdDB As New SqlCommand(strSelectSQL, cnDB)
               cmdDB.Parameters.AddRange(aspParams)
               Using adDB As New SqlDataAdapter(cmdDB)
                  GetDataSetLikeSort = New System.Data.DataSet
                  adDB.Fill(GetDataSetLikeSort, "iMobileInventoryTemp")
               End Using
            End Using
            cnDB.Close()
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.GetDataSet: Error retrieving data from table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Function

   ''' <summary>
   ''' <para>Return a dataset containing the selected row.</para>
   ''' </summary>
   ''' <param name="decTempID"></param>
   ''' <returns>A dataset.</returns>
   Friend Shared Function GetDataSet( _
                             ByVal decTempID As System.Decimal _
                    ) As System.Data.DataSet
      ' Returns a DataSet whose single table holds the row for decTempID, or no rows when the key
      ' is absent. The table and its columns exist either way, so Tables(0) is present after any
      ' call that returns.
      Try
         Dim strSelectSQL As String = "SELECT [TempID], [ContactID], [TempAssetNo], [TempScannedDate], [TempQty], [TempSite], [TempLocation], [TempIsCheckIn] FROM [iMobileInventoryTemp] WHERE [TempID] = @TempID"
         Using cnDB As New SqlConnection(gConnectionString)
            cnDB.Open()
            Using cmdDB As New SqlCommand(strSelectSQL, cnDB)
               cmdDB.Parameters.AddWithValue("@TempID", decTempID)
               Using adDB As New SqlDataAdapter(cmdDB)
                  GetDataSet = New System.Data.DataSet
                  adDB.Fill(GetDataSet, "iMobileInventoryTemp")
               End Using
            End Using
            cnDB.Close()
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.GetDataSet: Error retrieving data from table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Function

   ''' <summary>
   ''' <para>Return a dataset containing the selected row.</para>
   ''' </summary>
   ''' <param name="decTempID"></param>
   ''' <returns>A dataset.</returns>
   Friend Shared Function GetDataSetSort( _
                             ByVal strOrderBy As String, _
                             ByVal decTempID As System.Decimal _
                    ) As System.Data.DataSet
      ' Key lookup with an optional ORDER BY, returned in a DataSet. Apart from the sort text, it
      ' runs the same statement as GetDataSet with a TempID.
      Try
         Dim strSelectSQL As String = "SELECT [TempID], [ContactID], [TempAssetNo], [TempScannedDate], [TempQty], [TempSite], [TempLocation], [TempIsCheckIn] FROM [iMobileInventoryTemp] WHERE [TempID] = @TempID" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)
         Using cnDB As New SqlConnection(gConnectionString)
            cnDB.Open()
            Using cmdDB As New SqlCommand(strSelectSQL, cnDB)
               cmdDB.Parameters.AddWithValue("@TempID", decTempID)
               Using adDB As New SqlDataAdapter(cmdDB)
                  GetDataSetSort = New System.Data.DataSet
                  adDB.Fill(GetDataSetSort, "iMobileInventoryTemp")
               End Using
            End Using
            cnDB.Close()
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.GetDataSet: Error retrieving data from table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Function

   ''' <summary>
   ''' <para>Return a dataset containing the selected row.</para>
   ''' </summary>
   ''' <param name="decTempID"></param>
   ''' <returns>A dataset.</returns>
   Friend Shared Function GetRecord( _
                             ByVal decTempID As System.Decimal _
                    ) As System.Data.DataSet
      ' Runs the same statement and fills the same DataSet shape as GetDataSet with a TempID; only
      ' the error message differs, naming GetRecord instead.
      Try
         Dim strSelectSQL As String = "SELECT [TempID], [ContactID], [TempAssetNo], [TempScannedDate], [TempQty], [TempSite], [TempLocation], [TempIsCheckIn] FROM [iMobileInventoryTemp] WHERE [TempID] = @TempID"
         Using cnDB As New SqlConnection(gConnectionString)
            cnDB.Open()
            Using cmdDB As New SqlCommand(strSelectSQL, cnDB)
               cmdDB.Parameters.AddWithValue("@TempID", decTempID)
               Using adDB As New SqlDataAdapter(cmdDB)
                  GetRecord = New System.Data.DataSet
                  adDB.Fill(GetRecord, "iMobileInventoryTemp")
               End Using
            End Using
            cnDB.Close()
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.GetRecord: Error retrieving data from table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Function

   ''' <summary>
   ''' <para>Return a dataset using the given sql where clause.</para>
   ''' </summary>
   ''' <param name="aspParams">Args should be in the form @ColumnName as param name and column value as param value.</param>
   ''' <returns>A dataset.</returns>
   Friend Shared Function GetRecord( _
                             ByVal ParamArray aspParams() As SqlParameter _
                    ) As System.Data.DataSet
      ' Same result as GetDataSet with parameters: AND-joined equality on each named column, every
      ' matching row returned in a DataSet table named iMobileInventoryTemp, and the whole table
      ' when no parameters are given.
      Try
         Dim strSelectSQL As String
         Dim listWhereClauses As New List(Of String)
         strSelectSQL = "SELECT [TempID], [ContactID], [TempAssetNo], [TempScannedDate], [TempQty], [TempSite], [TempLocation], [TempIsCheckIn] FROM [iMobileInventoryTemp]"
         For Each spParam As SqlParameter In aspParams
            If spParam.ParameterName.StartsWith("@") = False Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            Else
               listWhereClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            End If
         Next
         If listWhereClauses.Count > 0 Then
            strSelectSQL &= " WHERE " & Join(listWhereClauses.ToArray, " AND ")
         End If
         Using cnDB As New SqlConnection(gConnectionString)
            cnDB.Open()
            Using cmdDB As New SqlCommand(strSelectSQL, cnDB)
               cmdDB.Parameters.AddRange(aspParams)
               Using adDB As New SqlDataAdapter(cmdDB)
                  GetRecord = New System.Data.DataSet
                  adDB.Fill(GetRecord, "iMobileInventoryTemp")
               End Using
            End Using
            cnDB.Close()
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.GetRecord: Error retrieving data from table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Function

   ''' <summary>
   ''' <para>Return a dataset using the given sql where clause.</para>
   ''' </summary>
   ''' <param name="aspParams">Args should be in the form @ColumnName as param name and column value as param value.</param>
   ''' <returns>A dataset.</returns>
   Friend Shared Function GetRecordLike( _
                             ByVal ParamArray aspParams() As SqlParameter _
                    ) As System.Data.DataSet
      ' Same result as GetDataSetLike: string values are matched with LIKE, so the caller supplies
      ' the wildcards, and other values with =. Errors are reported under the GetRecord name.
      Try
         Dim strSelectSQL As String
         Dim listWhereClauses As New List(Of String)
         strSelectSQL = "SELECT [TempID], [ContactID], [TempAssetNo], [TempScannedDate], [TempQty], [TempSite], [TempLocation], [TempIsCheckIn] FROM [iMobileInventoryTemp]"
         For Each spParam As SqlParameter In aspParams
            If spParam.ParameterName.StartsWith("@") = False Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            Else
               If TypeOf spParam.Value Is String Then
                  listWhereClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
               Else
                  listWhereClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
               End If
            End If
         Next
         If listWhereClauses.Count > 0 Then
            strSelectSQL &= " WHERE " & Join(listWhereClauses.ToArray, " AND ")
         End If
         Using cnDB As New SqlConnection(gConnectionString)
            cnDB.Open()
            Using cmdDB As New SqlCommand(strSelectSQL, cnDB)
               cmdDB.Parameters.AddRange(aspParams)
               Using adDB As New SqlDataAdapter(cmdDB)
                  GetRecordLike = New System.Data.DataSet
                  adDB.Fill(GetRecordLike, "iMobileInventoryTemp")
               End Using
            End Using
            cnDB.Close()
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.GetRecord: Error retrieving data from table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Function

#End Region

#Region " Get a DataSet - With Connection "

   ''' <summary>
   ''' Return all records from the table in a dataset.
   ''' </summary>
   ''' <returns>A dataset.</returns>
   Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection) _
                    As System.Data.DataSet
      ' Reads the whole table on the caller's connection. SqlDataAdapter.Fill opens a closed
      ' connection itself and closes it again when done, but leaves an open one open, so this
      ' works in either state and never closes or disposes scConnection. No transaction may be
      ' pending on it, since this command carries none.
      Try
         Dim strSelectSQL As String = "SELECT [TempID], [ContactID], [TempAssetNo], [TempScannedDate], [TempQty], [TempSite], [TempLocation], [TempIsCheckIn] FROM [iMobileInventoryTemp]"
         Using cmdDB As New SqlCommand(strSelectSQL, scConnection)
            Using adDB As New SqlDataAdapter(cmdDB)
               GetDataSet = New System.Data.DataSet
               adDB.Fill(GetDataSet, "iMobileInventoryTemp")
            End Using
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.GetDataSet: Error retrieving data from table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Function

   ''' <summary>
   ''' Return all records from the table in a dataset.
   ''' </summary>
   ''' <returns>A dataset.</returns>
   Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) _
               As System.Data.DataSet
      ' Whole-table read with an optional ORDER BY on the caller's connection. Here strOrderBy
      ' comes before scConnection, whereas in the Insert, Update and Delete overloads the
      ' connection comes first. A blank strOrderBy gives the same statement as
      ' GetDataSet(scConnection).
      Try
         Dim strSelectSQL As String = "SELECT [TempID], [ContactID], [TempAssetNo], [TempScannedDate], [TempQty], [TempSite], [TempLocation], [TempIsCheckIn] FROM [iMobileInventoryTemp]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)
         Using cmdDB As New SqlCommand(strSelectSQL, scConnection)
            Using adDB As New SqlDataAdapter(cmdDB)
               GetDataSetSort = New System.Data.DataSet
               adDB.Fill(GetDataSetSort, "iMobileInventoryTemp")
            End Using
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.GetDataSet: Error retrieving data from table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Function

   ''' <summary>
   ''' <para>Return a dataset using the given sql where clause.</para>
   ''' </summary>
   ''' <param name="aspParams">Args should be in the form @ColumnName as param name and column value as param value.</param>
   ''' <returns>A dataset.</returns>
   Friend Shared Function GetDataSet( _
                             ByVal scConnection As SqlConnection, _
                             ByVal ParamArray aspParams() As SqlParameter _
                    ) As System.Data.DataSet
      ' Equality filter on the caller's connection. A call with only a connection binds to the
      ' single-argument GetDataSet above rather than to this ParamArray form, and both return the
      ' whole table.
      Try
         Dim strSelectSQL As String
         Dim listWhereClauses As New List(Of String)
         strSelectSQL = "SELECT [TempID], [ContactID], [TempAssetNo], [TempScannedDate], [TempQty], [TempSite], [TempLocation], [TempIsCheckIn] FROM [iMobileInventoryTemp]"
         For Each spParam As SqlParameter In aspParams
            If spParam.ParameterName.StartsWith("@") = False Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            Else
               listWhereClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            End If
         Next
         If listWhereClauses.Count > 0 Then
            strSelectSQL &= " WHERE " & Join(listWhereClauses.ToArray, " AND ")
         End If
         Using cmdDB As New SqlCommand(strSelectSQL, scConnection)
            cmdDB.Parameters.AddRange(aspParams)
            Using adDB As New SqlDataAdapter(cmdDB)
               GetDataSet = New System.Data.DataSet
               adDB.Fill(GetDataSet, "iMobileInventoryTemp")
            End Using
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.GetDataSet: Error retrieving data from table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Function

   ''' <summary>
   ''' <para>Return a dataset using the given sql where clause.</para>
   ''' </summary>
   ''' <param name="aspParams">Args should be in the form @ColumnName as param name and column value as param value.</param>
   ''' <returns>A dataset.</returns>
   Friend Shared Function GetDataSetSort( _
                             ByVal strOrderBy As String, _
                             ByVal scConnection As SqlConnection, _
                             ByVal ParamArray aspParams() As SqlParameter _
                    ) As System.Data.DataSet
      ' Filter plus optional sort on the caller's connection. For @TempIsCheckIn = False and
      ' "[TempScannedDate] DESC", the text ends WHERE [TempIsCheckIn] = @TempIsCheckIn ORDER BY
      ' [TempScannedDate] DESC, returning rows whose flag is 0 with the latest scans first; rows
      ' with NULL in the flag are not matched.
      Try
         Dim strSelectSQL As String
         Dim listWhereClauses As New List(Of String)
         strSelectSQL = "SELECT [TempID], [ContactID], [TempAssetNo], [TempScannedDate], [TempQty], [TempSite], [TempLocation], [TempIsCheckIn] FROM [iMobileInventoryTemp]"
         For Each spParam As SqlParameter In aspParams
            If spParam.ParameterName.StartsWith("@") = False Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            Else
               listWhereClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            End If
         Next
         If listWhereClauses.Count > 0 Then
            strSelectSQL &= " WHERE " & Join(listWhereClauses.ToArray, " AND ")
         End If
         If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSelectSQL &= " ORDER BY " & strOrderBy
         Using cmdDB As New SqlCommand(strSelectSQL, scConnection)
            cmdDB.Parameters.AddRange(aspParams)
            Using adDB As New SqlDataAdapter(cmdDB)
               GetDataSetSort = New System.Data.DataSet
               adDB.Fill(GetDataSetSort, "iMobileInventoryTemp")
            End Using
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.GetDataSet: Error retrieving data from table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Function

   ''' <summary>
   ''' <para>Return a dataset using the given sql where clause.</para>
   ''' </summary>
   ''' <param name="aspParams">Args should be in the form @ColumnName as param name and column value as param value.</param>
   ''' <returns>A dataset.</returns>
   Friend Shared Function GetDataSetLike( _
                             ByVal scConnection As SqlConnection, _
                             ByVal ParamArray aspParams() As SqlParameter _
                    ) As System.Data.DataSet
      ' LIKE-or-equality filter on the caller's connection, returned as a DataSet. The string test
      ' looks at the parameter's Value, so a parameter holding DBNull falls to the = branch and,
      ' under default null handling, matches no row.
      Try
         Dim strSelectSQL As String
         Dim listWhereClauses As New List(Of String)
         strSelectSQL = "SELECT [TempID], [ContactID], [TempAssetNo], [TempScannedDate], [TempQty], [TempSite], [TempLocation], [TempIsCheckIn] FROM [iMobileInventoryTemp]"
         For Each spParam As SqlParameter In aspParams
            If spParam.ParameterName.StartsWith("@") = False Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            Else
               If TypeOf spParam.Value Is String Then
                  listWhereClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
               Else
                  listWhereClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
               End If
            End If
         Next
         If listWhereClauses.Count > 0 Then
            strSelectSQL &= " WHERE " & Join(listWhereClauses.ToArray, " AND ")
         End If
         Using cmdDB As New SqlCommand(strSelectSQL, scConnection)
            cmdDB.Parameters.AddRange(aspParams)
            Using adDB As New SqlDataAdapter(cmdDB)
               GetDataSetLike = New System.Data.DataSet
               adDB.Fill(GetDataSetLike, "iMobileInventoryTemp")
            End Using
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.GetDataSet: Error retrieving data from table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Function

   ''' <summary>
   ''' <para>Return a dataset using the given sql where clause.</para>
   ''' </summary>
   ''' <param name="aspParams">Args should be in the form @ColumnName as param name and column value as param value.</param>
   ''' <returns>A dataset.</returns>
   Friend Shared Function GetDataSetLikeSort( _
                             ByVal strOrderBy As String, _
                             ByVal scConnection As SqlConnection, _
                             ByVal ParamArray aspParams() As SqlParameter _
                    ) As System.Data.DataSet
      ' LIKE filter with an optional sort on the caller's connection. The full statement text is
      ' built before the command exists, and the caller's parameters are attached only afterwards,
      ' so each placeholder in the text has exactly one bound parameter.
      Try
         Dim strSelectSQL As String
         Dim listWhereClauses As New List(Of String)
         strSelectSQL = "SELECT [TempID], [ContactID], [TempAssetNo], [TempScannedDate], [TempQty], [TempSite], [TempLocation], [TempIsCheckIn] FROM [iMobileInventoryTemp]"
         For Each spParam As SqlParameter In aspParams
            If spParam.ParameterName.StartsWith("@") = False Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            Else
               If TypeOf spParam.Value Is String Then
                  listWhereClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
               Else
                  listWhereClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
               End If
            End If
         Next
         If listWhereClauses.Count > 0 Then
            strSelectSQL &= " WHERE " & Join(listWhereClauses.ToArray, " AND ")
         End If
         If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSelectSQL &= " ORDER BY " & strOrderBy
         Using cmdDB As New SqlCommand(strSelectSQL, scConnection)
            cmdDB.Parameters.AddRange(aspParams)
            Using adDB As New SqlDataAdapter(cmdDB)
               GetDataSetLikeSort = New System.Data.DataSet
               adDB.Fill(GetDataSetLikeSort, "iMobileInventoryTemp")
            End Using
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.GetDataSet: Error retrieving data from table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Function

   ''' <summary>
   ''' <para>Return a dataset containing the selected row.</para>
   ''' </summary>
   ''' <param name="decTempID"></param>
   ''' <returns>A dataset.</returns>
   Friend Shared Function GetDataSet( _
                             ByVal scConnection As SqlConnection, _
                             ByVal decTempID As System.Decimal _
                    ) As System.Data.DataSet
      ' Key lookup on the caller's connection, returned in a DataSet. Fill leaves the connection
      ' in the state it found it, so a caller holding an open connection can run several such
      ' lookups without reopening.
      Try
         Dim strSelectSQL As String = "SELECT [TempID], [ContactID], [TempAssetNo], [TempScannedDate], [TempQty], [TempSite], [TempLocation], [TempIsCheckIn] FROM [iMobileInventoryTemp] WHERE [TempID] = @TempID"
         Using cmdDB As New SqlCommand(strSelectSQL, scConnection)
            cmdDB.Parameters.AddWithValue("@TempID", decTempID)
            Using adDB As New SqlDataAdapter(cmdDB)
               GetDataSet = New System.Data.DataSet
               adDB.Fill(GetDataSet, "iMobileInventoryTemp")
            End Using
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.GetDataSet: Error retrieving data from table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Function

   ''' <summary>
   ''' <para>Return a dataset containing the selected row.</para>
   ''' </summary>
   ''' <param name="decTempID"></param>
   ''' <returns>A dataset.</returns>
   Friend Shared Function GetDataSetSort( _
                             ByVal strOrderBy As String, _
                             ByVal scConnection As SqlConnection, _
                             ByVal decTempID As System.Decimal _
                    ) As System.Data.DataSet
      ' Key lookup with an optional ORDER BY on the caller's connection. With a blank strOrderBy
      ' the statement is the same as the one used by GetDataSet(scConnection, decTempID).
      Try
         Dim strSelectSQL As String = "SELECT [TempID], [ContactID], [TempAssetNo], [TempScannedDate], [TempQty], [TempSite], [TempLocation], [TempIsCheckIn] FROM [iMobileInventoryTemp] WHERE [TempID] = @TempID" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)
         Using cmdDB As New SqlCommand(strSelectSQL, scConnection)
            cmdDB.Parameters.AddWithValue("@TempID", decTempID)
            Using adDB As New SqlDataAdapter(cmdDB)
               GetDataSetSort = New System.Data.DataSet
               adDB.Fill(GetDataSetSort, "iMobileInventoryTemp")
            End Using
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.GetDataSet: Error retrieving data from table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Function

   ''' <summary>
   ''' <para>Return a dataset containing the selected row.</para>
   ''' </summary>
   ''' <param name="decTempID"></param>
   ''' <returns>A dataset.</returns>
   Friend Shared Function GetRecord( _
                             ByVal scConnection As SqlConnection, _
                             ByVal decTempID As System.Decimal _
                    ) As System.Data.DataSet
      ' Same SQL, and the same table name in the returned DataSet, as GetDataSet(scConnection,
      ' decTempID); only the error text names GetRecord.
      Try
         Dim strSelectSQL As String = "SELECT [TempID], [ContactID], [TempAssetNo], [TempScannedDate], [TempQty], [TempSite], [TempLocation], [TempIsCheckIn] FROM [iMobileInventoryTemp] WHERE [TempID] = @TempID"
         Using cmdDB As New SqlCommand(strSelectSQL, scConnection)
            cmdDB.Parameters.AddWithValue("@TempID", decTempID)
            Using adDB As New SqlDataAdapter(cmdDB)
               GetRecord = New System.Data.DataSet
               adDB.Fill(GetRecord, "iMobileInventoryTemp")
            End Using
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.GetRecord: Error retrieving data from table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Function

   ''' <summary>
   ''' <para>Return a dataset using the given sql where clause.</para>
   ''' </summary>
   ''' <param name="aspParams">Args should be in the form @ColumnName as param name and column value as param value.</param>
   ''' <returns>A dataset.</returns>
   Friend Shared Function GetRecord( _
                             ByVal scConnection As SqlConnection, _
                             ByVal ParamArray aspParams() As SqlParameter _
                    ) As System.Data.DataSet
      ' Equality filter on the caller's connection, producing the same DataSet as
      ' GetDataSet(scConnection, aspParams). A call with scConnection and a Decimal binds to the
      ' TempID overload above, because a Decimal is not a SqlParameter.
      Try
         Dim strSelectSQL As String
         Dim listWhereClauses As New List(Of String)
         strSelectSQL = "SELECT [TempID], [ContactID], [TempAssetNo], [TempScannedDate], [TempQty], [TempSite], [TempLocation], [TempIsCheckIn] FROM [iMobileInventoryTemp]"
         For Each spParam As SqlParameter In aspParams
            If spParam.ParameterName.StartsWith("@") = False Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            Else
               listWhereClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            End If
         Next
         If listWhereClauses.Count > 0 Then
            strSelectSQL &= " WHERE " & Join(listWhereClauses.ToArray, " AND ")
         End If
         Using cmdDB As New SqlCommand(strSelectSQL, scConnection)
            cmdDB.Parameters.AddRange(aspParams)
            Using adDB As New SqlDataAdapter(cmdDB)
               GetRecord = New System.Data.DataSet
               adDB.Fill(GetRecord, "iMobileInventoryTemp")
            End Using
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.GetRecord: Error retrieving data from table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Function

   ''' <summary>
   ''' <para>Return a dataset using the given sql where clause.</para>
   ''' </summary>
   ''' <param name="aspParams">Args should be in the form @ColumnName as param name and column value as param value.</param>
   ''' <returns>A dataset.</returns>
   Friend Shared Function GetRecordLike( _
                             ByVal scConnection As SqlConnection, _
                             ByVal ParamArray aspParams() As SqlParameter _
                    ) As System.Data.DataSet
      ' LIKE-or-equality filter on the caller's connection, giving the same DataSet as
      ' GetDataSetLike(scConnection, aspParams), with errors reported under the GetRecord name.
      Try
         Dim strSelectSQL As String
         Dim listWhereClauses As New List(Of String)
         strSelectSQL = "SELECT [TempID], [ContactID], [TempAssetNo], [TempScannedDate], [TempQty], [TempSite], [TempLocation], [TempIsCheckIn] FROM [iMobileInventoryTemp]"
         For Each spParam As SqlParameter In aspParams
            If spParam.ParameterName.StartsWith("@") = False Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            Else
               If TypeOf spParam.Value Is String Then
                  listWhereClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
               Else
                  listWhereClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
               End If
            End If
         Next
         If listWhereClauses.Count > 0 Then
            strSelectSQL &= " WHERE " & Join(listWhereClauses.ToArray, " AND ")
         End If
         Using cmdDB As New SqlCommand(strSelectSQL, scConnection)
            cmdDB.Parameters.AddRange(aspParams)
            Using adDB As New SqlDataAdapter(cmdDB)
               GetRecordLike = New System.Data.DataSet
               adDB.Fill(GetRecordLike, "iMobileInventoryTemp")
            End Using
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.GetRecord: Error retrieving data from table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Function

   ''' <summary>
   ''' Return the first row from the table.
   ''' </summary>
   ''' <returns>A datarow object.</returns>
   Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection) _
                    As System.Data.DataRow
      ' Returns Nothing for an empty table; otherwise, the first row of an unordered read of the
      ' whole table on the caller's connection. Because no ORDER BY is sent, repeated calls on a
      ' table with several rows need not return the same one.
      GetDataRow = Nothing
      Try
         Dim strSelectSQL As String = "SELECT [TempID], [ContactID], [TempAssetNo], [TempScannedDate], [TempQty], [TempSite], [TempLocation], [TempIsCheckIn] FROM [iMobileInventoryTemp]"
         Using cmdDB As New SqlCommand(strSelectSQL, scConnection)
            Using adDB As New SqlDataAdapter(cmdDB)
               Using dtTable As New System.Data.DataTable("iMobileInventoryTemp")
                  adDB.Fill(dtTable)
                  If dtTable.Rows.Count > 0 Then
                     GetDataRow = dtTable.Rows(0)
                  End If
               End Using
            End Using
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.GetDataRow: Error retrieving data from table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Function

   ''' <summary>
   ''' <para>Return the first row from the table.</para>
   ''' </summary>
   ''' <param name="aspParams">Args should be in the form @ColumnName as param name and column value as param value.</param>
   ''' <returns>A datarow object.</returns>
   Friend Shared Function GetDataRow( _
                             ByVal scConnection As SqlConnection, _
                             ByVal ParamArray aspParams() As SqlParameter _
                    ) As System.Data.DataRow
      ' Returns the first row matching all the supplied column values on the caller's connection,
      ' or Nothing. When several rows match, which comes first depends on the order the server
      ' returns them, so a caller who needs one specific row filters on TempID.
      GetDataRow = Nothing
      Try
         Dim strSelectSQL As String
         Dim listWhereClauses As New List(Of String)
         strSelectSQL = "SELECT [TempID], [ContactID], [TempAssetNo], [TempScannedDate], [TempQty], [TempSite], [TempLocation], [TempIsCheckIn] FROM [iMobileInventoryTemp]"
         For Each spParam As SqlParameter In aspParams
            If spParam.ParameterName.StartsWith("@") = False Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            Else
               listWhereClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            End If
         Next
         If listWhereClauses.Count > 0 Then
            strSelectSQL &= " WHERE " & Join(listWhereClauses.ToArray, " AND ")
         End If
         Using cmdDB As New SqlCommand(strSelectSQL, scConnection)
            cmdDB.Parameters.AddRange(aspParams)
            Using adDB As New SqlDataAdapter(cmdDB)
               Using dtTable As New System.Data.DataTable("iMobileInventoryTemp")
                  adDB.Fill(dtTable)
                  If dtTable.Rows.Count > 0 Then
                     GetDataRow = dtTable.Rows(0)
                  End If
               End Using
            End Using
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.GetDataRow: Error retrieving data from table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Function

   ''' <summary>
   ''' <para>Return the first row from the table.</para>
   ''' </summary>
   ''' <param name="aspParams">Args should be in the form @ColumnName as param name and column value as param value.</param>
   ''' <returns>A datarow object.</returns>
   Friend Shared Function GetDataRowLike( _
                            ByVal scConnection As SqlConnection, _
                            ByVal ParamArray aspParams() As SqlParameter _
                   ) As System.Data.DataRow
      ' Returns the first row matching LIKE for string values and = for the others, read on the
      ' caller's connection, or Nothing when none match. A pattern of '%' alone matches every
      ' non-NULL value of that column.
      GetDataRowLike = Nothing
      Try
         Dim strSelectSQL As String
         Dim listWhereClauses As New List(Of String)
         strSelectSQL = "SELECT [TempID], [ContactID], [TempAssetNo], [TempScannedDate], [TempQty], [TempSite], [TempLocation], [TempIsCheckIn] FROM [iMobileInventoryTemp]"
         For Each spParam As SqlParameter In aspParams
            If spParam.ParameterName.StartsWith("@") = False Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            Else
               If TypeOf spParam.Value Is String Then
                  listWhereClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
               Else
                  listWhereClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
               End If
            End If
         Next
         If listWhereClauses.Count > 0 Then
            strSelectSQL &= " WHERE " & Join(listWhereClauses.ToArray, " AND ")
         End If
         Using cmdDB As New SqlCommand(strSelectSQL, scConnection)
            cmdDB.Parameters.AddRange(aspParams)
            Using adDB As New SqlDataAdapter(cmdDB)
               Using dtTable As New System.Data.DataTable("iMobileInventoryTemp")
                  adDB.Fill(dtTable)
                  If dtTable.Rows.Count > 0 Then
                     GetDataRowLike = dtTable.Rows(0)
                  End If
               End Using
            End Using
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.GetDataRow: Error retrieving data from table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Function

   ''' <summary>
   ''' <para>Return the selected row from the table.</para>
   ''' </summary>
   ''' <param name="decTempID"></param>
   ''' <returns>A datarow object.</returns>
   Friend Shared Function GetDataRow( _
                             ByVal scConnection As SqlConnection, _
                             ByVal decTempID As System.Decimal _
                    ) As System.Data.DataRow
      ' Returns a single row by key on the caller's connection, or Nothing. Passing the Decimal
      ' returned by Insert(scConnection, ...) reads back the row just inserted on the same
      ' connection.
      GetDataRow = Nothing
      Try
         Dim strSelectSQL As String = "SELECT [TempID], [ContactID], [TempAssetNo], [TempScannedDate], [TempQty], [TempSite], [TempLocation], [TempIsCheckIn] FROM [iMobileInventoryTemp] WHERE [TempID] = @TempID"
         Using cmdDB As New SqlCommand(strSelectSQL, scConnection)
            cmdDB.Parameters.AddWithValue("@TempID", decTempID)
            Using adDB As New SqlDataAdapter(cmdDB)
               Using dtTable As New System.Data.DataTable("iMobileInventoryTemp")
                  adDB.Fill(dtTable)
                  If dtTable.Rows.Count > 0 Then
                     GetDataRow = dtTable.Rows(0)
                  End If
               End Using
            End Using
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.GetDataRow: Error retrieving data from table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Function

   ''' <summary>
   ''' <para>Return a datatable of all rows.</para>
   ''' </summary>
   ''' <returns>A datatable.</returns>
   Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection) _
                    As System.Data.DataTable
      ' Returns the whole table as a DataTable on the caller's connection. Fill opens and closes
      ' scConnection only if it was closed on entry, so an open connection is left open for the
      ' caller.
      Try
         Dim strSelectSQL As String = "SELECT [TempID], [ContactID], [TempAssetNo], [TempScannedDate], [TempQty], [TempSite], [TempLocation], [TempIsCheckIn] FROM [iMobileInventoryTemp]"
         Using cmdDB As New SqlCommand(strSelectSQL, scConnection)
            Using adDB As New SqlDataAdapter(cmdDB)
               GetDataTable = New System.Data.DataTable("iMobileInventoryTemp")
               adDB.Fill(GetDataTable)
            End Using
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.GetDataTable: Error retrieving data from table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Function

   ''' <summary>
   ''' <para>Return a datatable of all rows.</para>
   ''' </summary>
   ''' <returns>A datatable.</returns>
   Friend Shared Function GetDataTableSort( _
                             ByVal strOrderBy As String, _
                             ByVal scConnection As SqlConnection _
                             ) As System.Data.DataTable
      ' Whole table with an optional ORDER BY on the caller's connection. The sort text is sent as
      ' written, so a column name that does not exist makes the server reject the statement, and
      ' the caller gets the wrapped exception.
      Try
         Dim strSelectSQL As String = "SELECT [TempID], [ContactID], [TempAssetNo], [TempScannedDate], [TempQty], [TempSite], [TempLocation], [TempIsCheckIn] FROM [iMobileInventoryTemp]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)
         Using cmdDB As New SqlCommand(strSelectSQL, scConnection)
            Using adDB As New SqlDataAdapter(cmdDB)
               GetDataTableSort = New System.Data.DataTable("iMobileInventoryTemp")
               adDB.Fill(GetDataTableSort)
            End Using
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.GetDataTable: Error retrieving data from table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Function

   ''' <summary>
   ''' <para>Return a datatable using the given sql where clause.</para>
   ''' </summary>
   ''' <param name="aspParams">Args should be in the form @ColumnName as param name and column value as param value.</param>
   ''' <returns>A datatable.</returns>
   Friend Shared Function GetDataTable( _
                             ByVal scConnection As SqlConnection, _
                             ByVal ParamArray aspParams() As SqlParameter _
                    ) As System.Data.DataTable
      ' Returns every row equal on all the supplied columns, read on the caller's connection, as a
      ' DataTable. Parameter names map one to one onto columns, so @TempQty must hold a value the
      ' server can compare with an int column, such as an Int32.
      Try
         Dim strSelectSQL As String
         Dim listWhereClauses As New List(Of String)
         strSelectSQL = "SELECT [TempID], [ContactID], [TempAssetNo], [TempScannedDate], [TempQty], [TempSite], [TempLocation], [TempIsCheckIn] FROM [iMobileInventoryTemp]"
         For Each spParam As SqlParameter In aspParams
            If spParam.ParameterName.StartsWith("@") = False Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            Else
               listWhereClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            End If
         Next
         If listWhereClauses.Count > 0 Then
            strSelectSQL &= " WHERE " & Join(listWhereClauses.ToArray, " AND ")
         End If
         Using cmdDB As New SqlCommand(strSelectSQL, scConnection)
            cmdDB.Parameters.AddRange(aspParams)
            Using adDB As New SqlDataAdapter(cmdDB)
               GetDataTable = New System.Data.DataTable("iMobileInventoryTemp")
               adDB.Fill(GetDataTable)
            End Using
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.GetDataTable: Error retrieving data from table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Function

   ''' <summary>
   ''' <para>Return a datatable using the given sql where clause.</para>
   ''' </summary>
   ''' <param name="aspParams">Args should be in the form @ColumnName as param name and column value as param value.</param>
   ''' <returns>A datatable.</returns>
   Friend Shared Function GetDataTableSort( _
                             ByVal strOrderBy As String, _
                             ByVal scConnection As SqlConnection, _
                             ByVal ParamArray aspParams() As SqlParameter _
                    ) As System.Data.DataTable
      ' Equality filter with an optional ORDER BY on the caller's connection, returned as a
      ' DataTable. When both the parameters and the sort are omitted, the statement is the bare
      ' SELECT of all eight columns, the same as GetDataTable(scConnection).
      Try
         Dim strSelectSQL As String
         Dim listWhereClauses As New List(Of String)
         strSelectSQL = "SELECT [TempID], [ContactID], [TempAssetNo], [TempScannedDate], [TempQty], [TempSite], [TempLocation], [TempIsCheckIn] FROM [iMobileInventoryTemp]"
         For Each spParam As SqlParameter In aspParams
            If spParam.ParameterName.StartsWith("@") = False Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            Else
               listWhereClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            End If
         Next
         If listWhereClauses.Count > 0 Then
            strSelectSQL &= " WHERE " & Join(listWhereClauses.ToArray, " AND ")
         End If
         If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSelectSQL &= " ORDER BY " & strOrderBy
         Using cmdDB As New SqlCommand(strSelectSQL, scConnection)
            cmdDB.Parameters.AddRange(aspParams)
            Using adDB As New SqlDataAdapter(cmdDB)
               GetDataTableSort = New System.Data.DataTable("iMobileInventoryTemp")
               adDB.Fill(GetDataTableSort)
            End Using
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.GetDataTable: Error retrieving data from table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Function

   ''' <summary>
   ''' <para>Return a datatable using the given sql where clause.</para>
   ''' </summary>
   ''' <param name="aspParams">Args should be in the form @ColumnName as param name and column value as param value.</param>
   ''' <returns>A datatable.</returns>
   Friend Shared Function GetDataTableLike( _
                             ByVal scConnection As SqlConnection, _
                             ByVal ParamArray aspParams() As SqlParameter _
                    ) As System.Data.DataTable
      ' LIKE-or-equality filter on the caller's connection, as a DataTable. Matching happens on
      ' the server, so whether 'ab%' also matches 'AB1' depends on the column's collation, not on
      ' this code.
      Try
         Dim strSelectSQL As String
         Dim listWhereClauses As New List(Of String)
         strSelectSQL = "SELECT [TempID], [ContactID], [TempAssetNo], [TempScannedDate], [TempQty], [TempSite], [TempLocation], [TempIsCheckIn] FROM [iMobileInventoryTemp]"
         For Each spParam As SqlParameter In aspParams
            If spParam.ParameterName.StartsWith("@") = False Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            Else
               If TypeOf spParam.Value Is String Then
                  listWhereClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
               Else
                  listWhereClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
               End If
            End If
         Next
         If listWhereClauses.Count > 0 Then
            strSelectSQL &= " WHERE " & Join(listWhereClauses.ToArray, " AND ")
         End If
         Using cmdDB As New SqlCommand(strSelectSQL, scConnection)
            cmdDB.Parameters.AddRange(aspParams)
            Using adDB As New SqlDataAdapter(cmdDB)
               GetDataTableLike = New System.Data.DataTable("iMobileInventoryTemp")
               adDB.Fill(GetDataTableLike)
            End Using
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.GetDataTable: Error retrieving data from table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Function

   ''' <summary>
   ''' <para>Return a datatable using the given sql where clause.</para>
   ''' </summary>
   ''' <param name="aspParams">Args should be in the form @ColumnName as param name and column value as param value.</param>
   ''' <returns>A datatable.</returns>
   Friend Shared Function GetDataTableLikeSort( _
                             ByVal strOrderBy As String, _
                             ByVal scConnection As SqlConnection, _
                             ByVal ParamArray aspParams() As SqlParameter _
                    ) As System.Data.DataTable
      ' LIKE filter plus an optional sort on the caller's connection. With @TempAssetNo = '%7' and
      ' "[TempAssetNo]", every asset number ending in 7 comes back, ordered by asset number.
      Try
         Dim strSelectSQL As String
         Dim listWhereClauses As New List(Of String)
         strSelectSQL = "SELECT [TempID], [ContactID], [TempAssetNo], [TempScannedDate], [TempQty], [TempSite], [TempLocation], [TempIsCheckIn] FROM [iMobileInventoryTemp]"
         For Each spParam As SqlParameter In aspParams
            If spParam.ParameterName.StartsWith("@") = False Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            Else
               If TypeOf spParam.Value Is String Then
                  listWhereClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
               Else
                  listWhereClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
               End If
            End If
         Next
         If listWhereClauses.Count > 0 Then
            strSelectSQL &= " WHERE " & Join(listWhereClauses.ToArray, " AND ")
         End If
         If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSelectSQL &= " ORDER BY " & strOrderBy
         Using cmdDB As New SqlCommand(strSelectSQL, scConnection)
            cmdDB.Parameters.AddRange(aspParams)
            Using adDB As New SqlDataAdapter(cmdDB)
               GetDataTableLikeSort = New System.Data.DataTable("iMobileInventoryTemp")
               adDB.Fill(GetDataTableLikeSort)
            End Using
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.GetDataTable: Error retrieving data from table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Function

   ''' <summary>
   ''' <para>Return a datatable containing the selected row.</para>
   ''' </summary>
   ''' <param name="decTempID"></param>
   ''' <returns>A datatable.</returns>
   Friend Shared Function GetDataTable( _
                             ByVal scConnection As SqlConnection, _
                             ByVal decTempID As System.Decimal _
                    ) As System.Data.DataTable
      ' Key lookup on the caller's connection as a DataTable. An absent key gives zero rows rather
      ' than Nothing, and no transaction may be pending on scConnection because the command
      ' carries none.
      Try
         Dim strSelectSQL As String = "SELECT [TempID], [ContactID], [TempAssetNo], [TempScannedDate], [TempQty], [TempSite], [TempLocation], [TempIsCheckIn] FROM [iMobileInventoryTemp] WHERE [TempID] = @TempID"
         Using cmdDB As New SqlCommand(strSelectSQL, scConnection)
            cmdDB.Parameters.AddWithValue("@TempID", decTempID)
            Using adDB As New SqlDataAdapter(cmdDB)
               GetDataTable = New System.Data.DataTable("iMobileInventoryTemp")
               adDB.Fill(GetDataTable)
            End Using
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.GetDataTable: Error retrieving data from table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Function

   ''' <summary>
   ''' <para>Return a datatable containing the selected row.</para>
   ''' </summary>
   ''' <param name="decTempID"></param>
   ''' <returns>A datatable.</returns>
   Friend Shared Function GetDataTableSort( _
                             ByVal strOrderBy As String, _
                             ByVal scConnection As SqlConnection, _
                             ByVal decTempID As System.Decimal _
                    ) As System.Data.DataTable
      ' Key lookup with an optional ORDER BY on the caller's connection. The sort text follows the
      ' WHERE and, with a single key, matters only if several rows share that TempID.
      Try
         Dim strSelectSQL As String = "SELECT [TempID], [ContactID], [TempAssetNo], [TempScannedDate], [TempQty], [TempSite], [TempLocation], [TempIsCheckIn] FROM [iMobileInventoryTemp] WHERE [TempID] = @TempID" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)
         Using cmdDB As New SqlCommand(strSelectSQL, scConnection)
            cmdDB.Parameters.AddWithValue("@TempID", decTempID)
            Using adDB As New SqlDataAdapter(cmdDB)
               GetDataTableSort = New System.Data.DataTable("iMobileInventoryTemp")
               adDB.Fill(GetDataTableSort)
            End Using
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.GetDataTable: Error retrieving data from table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Function

#End Region

#Region " Get a DataSet - With Transaction "

   ''' <summary>
   ''' Return all records from the table in a dataset.
   ''' </summary>
   ''' <returns>A dataset.</returns>
   Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) _
                    As System.Data.DataSet
      ' Whole-table read inside the caller's transaction. Reading through stTransaction shows the
      ' transaction's own uncommitted inserts, updates and deletes, which a read on another
      ' connection would not see. The command must carry the transaction, because SqlClient
      ' refuses commands without it on a connection that has one pending.
      Try
         Dim strSelectSQL As String = "SELECT [TempID], [ContactID], [TempAssetNo], [TempScannedDate], [TempQty], [TempSite], [TempLocation], [TempIsCheckIn] FROM [iMobileInventoryTemp]"
         Using cmdDB As New SqlCommand(strSelectSQL, scConnection, stTransaction)
            Using adDB As New SqlDataAdapter(cmdDB)
               GetDataSet = New System.Data.DataSet
               adDB.Fill(GetDataSet, "iMobileInventoryTemp")
            End Using
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.GetDataSet: Error retrieving data from table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Function

   ''' <summary>
   ''' Return all records from the table in a dataset.
   ''' </summary>
   ''' <returns>A dataset.</returns>
   Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) _
               As System.Data.DataSet
      ' Whole-table read with an optional ORDER BY inside the caller's transaction. Rows this
      ' transaction has just inserted appear among the committed ones at their sorted positions;
      ' after a rollback, a repeated call would no longer include them.
      Try
         Dim strSelectSQL As String = "SELECT [TempID], [ContactID], [TempAssetNo], [TempScannedDate], [TempQty], [TempSite], [TempLocation], [TempIsCheckIn] FROM [iMobileInventoryTemp]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)
         Using cmdDB As New SqlCommand(strSelectSQL, scConnection, stTransaction)
            Using adDB As New SqlDataAdapter(cmdDB)
               GetDataSetSort = New System.Data.DataSet
               adDB.Fill(GetDataSetSort, "iMobileInventoryTemp")
            End Using
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.GetDataSet: Error retrieving data from table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Function

   ''' <summary>
   ''' <para>Return a dataset using the given sql where clause.</para>
   ''' </summary>
   ''' <param name="aspParams">Args should be in the form @ColumnName as param name and column value as param value.</param>
   ''' <returns>A dataset.</returns>
   Friend Shared Function GetDataSet( _
                             ByVal scConnection As SqlConnection, _
                             ByVal stTransaction As SqlTransaction, _
                             ByVal ParamArray aspParams() As SqlParameter _
                    ) As System.Data.DataSet
      ' Equality filter inside the caller's transaction, returned as a DataSet. Because the read
      ' runs inside stTransaction, locks held by the transaction's own earlier writes do not block
      ' it, whereas a separate connection reading the same rows could have to wait for them.
      Try
         Dim strSelectSQL As String
         Dim listWhereClauses As New List(Of String)
         strSelectSQL = "SELECT [TempID], [ContactID], [TempAssetNo], [TempScannedDate], [TempQty], [TempSite], [TempLocation], [TempIsCheckIn] FROM [iMobileInventoryTemp]"
         For Each spParam As SqlParameter In aspParams
            If spParam.ParameterName.StartsWith("@") = False Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            Else
               listWhereClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            End If
         Next
         If listWhereClauses.Count > 0 Then
            strSelectSQL &= " WHERE " & Join(listWhereClauses.ToArray, " AND ")
         End If
         Using cmdDB As New SqlCommand(strSelectSQL, scConnection, stTransaction)
            cmdDB.Parameters.AddRange(aspParams)
            Using adDB As New SqlDataAdapter(cmdDB)
               GetDataSet = New System.Data.DataSet
               adDB.Fill(GetDataSet, "iMobileInventoryTemp")
            End Using
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.GetDataSet: Error retrieving data from table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Function

   ''' <summary>
   ''' <para>Return a dataset using the given sql where clause.</para>
   ''' </summary>
   ''' <param name="aspParams">Args should be in the form @ColumnName as param name and column value as param value.</param>
   ''' <returns>A dataset.</returns>
   Friend Shared Function GetDataSetSort( _
                             ByVal strOrderBy As String, _
                             ByVal scConnection As SqlConnection, _
                             ByVal stTransaction As SqlTransaction, _
                             ByVal ParamArray aspParams() As SqlParameter _
                    ) As System.Data.DataSet
      ' Equality filter and optional sort inside the transaction. For @ContactID = 4 and
      ' "[TempScannedDate]", the text ends WHERE [ContactID] = @ContactID ORDER BY
      ' [TempScannedDate]. Both parts are built before the command is created with the connection
      ' and transaction.
      Try
         Dim strSelectSQL As String
         Dim listWhereClauses As New List(Of String)
         strSelectSQL = "SELECT [TempID], [ContactID], [TempAssetNo], [TempScannedDate], [TempQty], [TempSite], [TempLocation], [TempIsCheckIn] FROM [iMobileInventoryTemp]"
         For Each spParam As SqlParameter In aspParams
            If spParam.ParameterName.StartsWith("@") = False Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            Else
               listWhereClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            End If
         Next
         If listWhereClauses.Count > 0 Then
            strSelectSQL &= " WHERE " & Join(listWhereClauses.ToArray, " AND ")
         End If
         If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSelectSQL &= " ORDER BY " & strOrderBy
         Using cmdDB As New SqlCommand(strSelectSQL, scConnection, stTransaction)
            cmdDB.Parameters.AddRange(aspParams)
            Using adDB As New SqlDataAdapter(cmdDB)
               GetDataSetSort = New System.Data.DataSet
               adDB.Fill(GetDataSetSort, "iMobileInventoryTemp")
            End Using
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.GetDataSet: Error retrieving data from table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Function

   ''' <summary>
   ''' <para>Return a dataset using the given sql where clause.</para>
   ''' </summary>
   ''' <param name="aspParams">Args should be in the form @ColumnName as param name and column value as param value.</param>
   ''' <returns>A dataset.</returns>
   Friend Shared Function GetDataSetLike( _
                             ByVal scConnection As SqlConnection, _
                             ByVal stTransaction As SqlTransaction, _
                             ByVal ParamArray aspParams() As SqlParameter _
                    ) As System.Data.DataSet
      ' LIKE-or-equality filter inside the transaction. The returned DataSet is a disconnected
      ' copy, so editing its rows writes nothing back; changes go through the Update overloads
      ' with the same scConnection and stTransaction.
      Try
         Dim strSelectSQL As String
         Dim listWhereClauses As New List(Of String)
         strSelectSQL = "SELECT [TempID], [ContactID], [TempAssetNo], [TempScannedDate], [TempQty], [TempSite], [TempLocation], [TempIsCheckIn] FROM [iMobileInventoryTemp]"
         For Each spParam As SqlParameter In aspParams
            If spParam.ParameterName.StartsWith("@") = False Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            Else
               If TypeOf spParam.Value Is String Then
                  listWhereClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
               Else
                  listWhereClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
               End If
            End If
         Next
         If listWhereClauses.Count > 0 Then
            strSelectSQL &= " WHERE " & Join(listWhereClauses.ToArray, " AND ")
         End If
         Using cmdDB As New SqlCommand(strSelectSQL, scConnection, stTransaction)
            cmdDB.Parameters.AddRange(aspParams)
            Using adDB As New SqlDataAdapter(cmdDB)
               GetDataSetLike = New System.Data.DataSet
               adDB.Fill(GetDataSetLike, "iMobileInventoryTemp")
            End Using
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.GetDataSet: Error retrieving data from table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Function

   ''' <summary>
   ''' <para>Return a dataset using the given sql where clause.</para>
   ''' </summary>
   ''' <param name="aspParams">Args should be in the form @ColumnName as param name and column value as param value.</param>
   ''' <returns>A dataset.</returns>
   Friend Shared Function GetDataSetLikeSort( _
                             ByVal strOrderBy As String, _
                             ByVal scConnection As SqlConnection, _
                             ByVal stTransaction As SqlTransaction, _
                             ByVal ParamArray aspParams() As SqlParameter _
                    ) As System.Data.DataSet
      ' LIKE filter plus an optional sort inside the transaction. Apart from the enlisted
      ' transaction, the statement text is identical to that of GetDataSetLikeSort(strOrderBy,
      ' scConnection, aspParams).
      Try
         Dim strSelectSQL As String
         Dim listWhereClauses As New List(Of String)
         strSelectSQL = "SELECT [TempID], [ContactID], [TempAssetNo], [TempScannedDate], [TempQty], [TempSite], [TempLocation], [TempIsCheckIn] FROM [iMobileInventoryTemp]"
         For Each spParam As SqlParameter In aspParams
            If spParam.ParameterName.StartsWith("@") = False Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            Else
               If TypeOf spParam.Value Is String Then
                  listWhereClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
               Else
                  listWhereClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
               End If
            End If
         Next
         If listWhereClauses.Count > 0 Then
            strSelectSQL &= " WHERE " & Join(listWhereClauses.ToArray, " AND ")
         End If
         If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSelectSQL &= " ORDER BY " & strOrderBy
         Using cmdDB As New SqlCommand(strSelectSQL, scConnection, stTransaction)
            cmdDB.Parameters.AddRange(aspParams)
            Using adDB As New SqlDataAdapter(cmdDB)
               GetDataSetLikeSort = New System.Data.DataSet
               adDB.Fill(GetDataSetLikeSort, "iMobileInventoryTemp")
            End Using
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.GetDataSet: Error retrieving data from table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Function

   ''' <summary>
   ''' <para>Return a dataset containing the selected row.</para>
   ''' </summary>
   ''' <param name="decTempID"></param>
   ''' <returns>A dataset.</returns>
   Friend Shared Function GetDataSet( _
                             ByVal scConnection As SqlConnection, _
                             ByVal stTransaction As SqlTransaction, _
                             ByVal decTempID As System.Decimal _
                    ) As System.Data.DataSet
      ' Key lookup inside the transaction, returned as a DataSet. A row inserted earlier in this
      ' transaction by either transactional Insert overload is found here before the commit.
      Try
         Dim strSelectSQL As String = "SELECT [TempID], [ContactID], [TempAssetNo], [TempScannedDate], [TempQty], [TempSite], [TempLocation], [TempIsCheckIn] FROM [iMobileInventoryTemp] WHERE [TempID] = @TempID"
         Using cmdDB As New SqlCommand(strSelectSQL, scConnection, stTransaction)
            cmdDB.Parameters.AddWithValue("@TempID", decTempID)
            Using adDB As New SqlDataAdapter(cmdDB)
               GetDataSet = New System.Data.DataSet
               adDB.Fill(GetDataSet, "iMobileInventoryTemp")
            End Using
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.GetDataSet: Error retrieving data from table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Function

   ''' <summary>
   ''' <para>Return a dataset containing the selected row.</para>
   ''' </summary>
   ''' <param name="decTempID"></param>
   ''' <returns>A dataset.</returns>
   Friend Shared Function GetRecord( _
                             ByVal scConnection As SqlConnection, _
                             ByVal stTransaction As SqlTransaction, _
                             ByVal decTempID As System.Decimal _
                    ) As System.Data.DataSet
      ' Same statement and DataSet shape as GetDataSet(scConnection, stTransaction, decTempID),
      ' differing only in the method name used in the error text.
      Try
         Dim strSelectSQL As String = "SELECT [TempID], [ContactID], [TempAssetNo], [TempScannedDate], [TempQty], [TempSite], [TempLocation], [TempIsCheckIn] FROM [iMobileInventoryTemp] WHERE [TempID] = @TempID"
         Using cmdDB As New SqlCommand(strSelectSQL, scConnection, stTransaction)
            cmdDB.Parameters.AddWithValue("@TempID", decTempID)
            Using adDB As New SqlDataAdapter(cmdDB)
               GetRecord = New System.Data.DataSet
               adDB.Fill(GetRecord, "iMobileInventoryTemp")
            End Using
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.GetRecord: Error retrieving data from table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Function

   ''' <summary>
   ''' <para>Return a dataset using the given sql where clause.</para>
   ''' </summary>
   ''' <param name="aspParams">Args should be in the form @ColumnName as param name and column value as param value.</param>
   ''' <returns>A dataset.</returns>
   Friend Shared Function GetRecord( _
                             ByVal scConnection As SqlConnection, _
                             ByVal stTransaction As SqlTransaction, _
                             ByVal ParamArray aspParams() As SqlParameter _
                    ) As System.Data.DataSet
      ' Equality filter inside the transaction, with the same result as GetDataSet(scConnection,
      ' stTransaction, aspParams). The name check throws before the command exists, so an invalid
      ' name never sends anything on the transaction's connection.
      Try
         Dim strSelectSQL As String
         Dim listWhereClauses As New List(Of String)
         strSelectSQL = "SELECT [TempID], [ContactID], [TempAssetNo], [TempScannedDate], [TempQty], [TempSite], [TempLocation], [TempIsCheckIn] FROM [iMobileInventoryTemp]"
         For Each spParam As SqlParameter In aspParams
            If spParam.ParameterName.StartsWith("@") = False Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            Else
               listWhereClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            End If
         Next
         If listWhereClauses.Count > 0 Then
            strSelectSQL &= " WHERE " & Join(listWhereClauses.ToArray, " AND ")
         End If
         Using cmdDB As New SqlCommand(strSelectSQL, scConnection, stTransaction)
            cmdDB.Parameters.AddRange(aspParams)
            Using adDB As New SqlDataAdapter(cmdDB)
               GetRecord = New System.Data.DataSet
               adDB.Fill(GetRecord, "iMobileInventoryTemp")
            End Using
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.GetRecord: Error retrieving data from table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Function

   ''' <summary>
   ''' <para>Return a dataset using the given sql where clause.</para>
   ''' </summary>
   ''' <param name="aspParams">Args should be in the form @ColumnName as param name and column value as param value.</param>
   ''' <returns>A dataset.</returns>
   Friend Shared Function GetRecordLike( _
                             ByVal scConnection As SqlConnection, _
                             ByVal stTransaction As SqlTransaction, _
                             ByVal ParamArray aspParams() As SqlParameter _
                    ) As System.Data.DataSet
      ' LIKE-or-equality filter inside the transaction, the same as GetDataSetLike with a
      ' transaction; errors carry the GetRecord name.
      Try
         Dim strSelectSQL As String
         Dim listWhereClauses As New List(Of String)
         strSelectSQL = "SELECT [TempID], [ContactID], [TempAssetNo], [TempScannedDate], [TempQty], [TempSite], [TempLocation], [TempIsCheckIn] FROM [iMobileInventoryTemp]"
         For Each spParam As SqlParameter In aspParams
            If spParam.ParameterName.StartsWith("@") = False Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            Else
               If TypeOf spParam.Value Is String Then
                  listWhereClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
               Else
                  listWhereClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
               End If
            End If
         Next
         If listWhereClauses.Count > 0 Then
            strSelectSQL &= " WHERE " & Join(listWhereClauses.ToArray, " AND ")
         End If
         Using cmdDB As New SqlCommand(strSelectSQL, scConnection, stTransaction)
            cmdDB.Parameters.AddRange(aspParams)
            Using adDB As New SqlDataAdapter(cmdDB)
               GetRecordLike = New System.Data.DataSet
               adDB.Fill(GetRecordLike, "iMobileInventoryTemp")
            End Using
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.GetRecord: Error retrieving data from table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Function

   ''' <summary>
   ''' Return the first row from the table.
   ''' </summary>
   ''' <returns>A datarow object.</returns>
   Friend Shared Function GetDataRow( _
                                     ByVal scConnection As SqlConnection, _
                                     ByVal stTransaction As SqlTransaction _
                              ) As System.Data.DataRow
      ' Returns the first row of an unordered whole-table read inside the transaction, or Nothing
      ' when the table is empty as this transaction sees it, which takes account of its own
      ' uncommitted deletes.
      GetDataRow = Nothing
      Try
         Dim strSelectSQL As String = "SELECT [TempID], [ContactID], [TempAssetNo], [TempScannedDate], [TempQty], [TempSite], [TempLocation], [TempIsCheckIn] FROM [iMobileInventoryTemp]"
         Using cmdDB As New SqlCommand(strSelectSQL, scConnection, stTransaction)
            Using adDB As New SqlDataAdapter(cmdDB)
               Using dtTable As New System.Data.DataTable("iMobileInventoryTemp")
                  adDB.Fill(dtTable)
                  If dtTable.Rows.Count > 0 Then
                     GetDataRow = dtTable.Rows(0)
                  End If
               End Using
            End Using
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.GetDataRow: Error retrieving data from table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Function

   ''' <summary>
   ''' <para>Return the first row from the table.</para>
   ''' </summary>
   ''' <param name="aspParams">Args should be in the form @ColumnName as param name and column value as param value.</param>
   ''' <returns>A datarow object.</returns>
   Friend Shared Function GetDataRow( _
                                     ByVal scConnection As SqlConnection, _
                                     ByVal stTransaction As SqlTransaction, _
                                     ByVal ParamArray aspParams() As SqlParameter _
                            ) As System.Data.DataRow
      ' Returns the first row equal on all supplied columns, read inside the transaction, or
      ' Nothing when none match. With @TempAssetNo = 'X1' alone the query is WHERE [TempAssetNo] =
      ' @TempAssetNo, and only the first matching row is kept.
      GetDataRow = Nothing
      Try
         Dim strSelectSQL As String
         Dim listWhereClauses As New List(Of String)
         strSelectSQL = "SELECT [TempID], [ContactID], [TempAssetNo], [TempScannedDate], [TempQty], [TempSite], [TempLocation], [TempIsCheckIn] FROM [iMobileInventoryTemp]"
         For Each spParam As SqlParameter In aspParams
            If spParam.ParameterName.StartsWith("@") = False Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            Else
               listWhereClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            End If
         Next
         If listWhereClauses.Count > 0 Then
            strSelectSQL &= " WHERE " & Join(listWhereClauses.ToArray, " AND ")
         End If
         Using cmdDB As New SqlCommand(strSelectSQL, scConnection, stTransaction)
            cmdDB.Parameters.AddRange(aspParams)
            Using adDB As New SqlDataAdapter(cmdDB)
               Using dtTable As New System.Data.DataTable("iMobileInventoryTemp")
                  adDB.Fill(dtTable)
                  If dtTable.Rows.Count > 0 Then
                     GetDataRow = dtTable.Rows(0)
                  End If
               End Using
            End Using
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.GetDataRow: Error retrieving data from table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Function

   ''' <summary>
   ''' <para>Return the first row from the table.</para>
   ''' </summary>
   ''' <param name="aspParams">Args should be in the form @ColumnName as param name and column value as param value.</param>
   ''' <returns>A datarow object.</returns>
   Friend Shared Function GetDataRowLike( _
                                     ByVal scConnection As SqlConnection, _
                                     ByVal stTransaction As SqlTransaction, _
                                     ByVal ParamArray aspParams() As SqlParameter _
                            ) As System.Data.DataRow
      ' Returns the first row matching LIKE for strings and = for other values, read inside the
      ' transaction. A string with no wildcard still goes through LIKE, so characters such as '_'
      ' or '[' in it act as pattern symbols rather than literal text.
      GetDataRowLike = Nothing
      Try
         Dim strSelectSQL As String
         Dim listWhereClauses As New List(Of String)
         strSelectSQL = "SELECT [TempID], [ContactID], [TempAssetNo], [TempScannedDate], [TempQty], [TempSite], [TempLocation], [TempIsCheckIn] FROM [iMobileInventoryTemp]"
         For Each spParam As SqlParameter In aspParams
            If spParam.ParameterName.StartsWith("@") = False Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            Else
               If TypeOf spParam.Value Is String Then
                  listWhereClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
               Else
                  listWhereClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
               End If
            End If
         Next
         If listWhereClauses.Count > 0 Then
            strSelectSQL &= " WHERE " & Join(listWhereClauses.ToArray, " AND ")
         End If
         Using cmdDB As New SqlCommand(strSelectSQL, scConnection, stTransaction)
            cmdDB.Parameters.AddRange(aspParams)
            Using adDB As New SqlDataAdapter(cmdDB)
               Using dtTable As New System.Data.DataTable("iMobileInventoryTemp")
                  adDB.Fill(dtTable)
                  If dtTable.Rows.Count > 0 Then
                     GetDataRowLike = dtTable.Rows(0)
                  End If
               End Using
            End Using
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.GetDataRow: Error retrieving data from table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Function

   ''' <summary>
   ''' <para>Return the selected row from the table.</para>
   ''' </summary>
   ''' <param name="decTempID"></param>
   ''' <returns>A datarow object.</returns>
   Friend Shared Function GetDataRow( _
                             ByVal scConnection As SqlConnection, _
                             ByVal stTransaction As SqlTransaction, _
                             ByVal decTempID As System.Decimal _
                    ) As System.Data.DataRow
      ' Key lookup inside the transaction, returning the row or Nothing. Given the Decimal from
      ' Insert(scConnection, stTransaction, ...), it reads back that row before the caller
      ' commits.
      GetDataRow = Nothing
      Try
         Dim strSelectSQL As String = "SELECT [TempID], [ContactID], [TempAssetNo], [TempScannedDate], [TempQty], [TempSite], [TempLocation], [TempIsCheckIn] FROM [iMobileInventoryTemp] WHERE [TempID] = @TempID"
         Using cmdDB As New SqlCommand(strSelectSQL, scConnection, stTransaction)
            cmdDB.Parameters.AddWithValue("@TempID", decTempID)
            Using adDB As New SqlDataAdapter(cmdDB)
               Using dtTable As New System.Data.DataTable("iMobileInventoryTemp")
                  adDB.Fill(dtTable)
                  If dtTable.Rows.Count > 0 Then
                     GetDataRow = dtTable.Rows(0)
                  End If
               End Using
            End Using
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.GetDataRow: Error retrieving data from table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Function

   ''' <summary>
   ''' <para>Return a datatable of all rows.</para>
   ''' </summary>
   ''' <returns>A datatable.</returns>
   Friend Shared Function GetDataTable( _
                                     ByVal scConnection As SqlConnection, _
                                     ByVal stTransaction As SqlTransaction _
                              ) As System.Data.DataTable
      ' Returns the whole table as a DataTable inside the transaction. An empty result still
      ' carries all eight selected columns, so callers can read the schema even when Rows.Count is
      ' 0.
      Try
         Dim strSelectSQL As String = "SELECT [TempID], [ContactID], [TempAssetNo], [TempScannedDate], [TempQty], [TempSite], [TempLocation], [TempIsCheckIn] FROM [iMobileInventoryTemp]"
         Using cmdDB As New SqlCommand(strSelectSQL, scConnection, stTransaction)
            Using adDB As New SqlDataAdapter(cmdDB)
               GetDataTable = New System.Data.DataTable("iMobileInventoryTemp")
               adDB.Fill(GetDataTable)
            End Using
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.GetDataTable: Error retrieving data from table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Function

   ''' <summary>
   ''' <para>Return a datatable of all rows.</para>
   ''' </summary>
   ''' <returns>A datatable.</returns>
   Friend Shared Function GetDataTableSort( _
                             ByVal strOrderBy As String, _
                             ByVal scConnection As SqlConnection, _
                             ByVal stTransaction As SqlTransaction _
                             ) As System.Data.DataTable
      ' Whole table with an optional ORDER BY inside the transaction. The sort is applied on the
      ' server; the returned DataTable keeps no sort of its own, so rows the caller adds later are
      ' appended at the end.
      Try
         Dim strSelectSQL As String = "SELECT [TempID], [ContactID], [TempAssetNo], [TempScannedDate], [TempQty], [TempSite], [TempLocation], [TempIsCheckIn] FROM [iMobileInventoryTemp]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)
         Using cmdDB As New SqlCommand(strSelectSQL, scConnection, stTransaction)
            Using adDB As New SqlDataAdapter(cmdDB)
               GetDataTableSort = New System.Data.DataTable("iMobileInventoryTemp")
               adDB.Fill(GetDataTableSort)
            End Using
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.GetDataTable: Error retrieving data from table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Function

   ''' <summary>
   ''' <para>Return a datatable using the given sql where clause.</para>
   ''' </summary>
   ''' <param name="aspParams">Args should be in the form @ColumnName as param name and column value as param value.</param>
   ''' <returns>A datatable.</returns>
   Friend Shared Function GetDataTable( _
                             ByVal scConnection As SqlConnection, _
                             ByVal stTransaction As SqlTransaction, _
                             ByVal ParamArray aspParams() As SqlParameter _
                    ) As System.Data.DataTable
      ' Equality filter inside the transaction, as a DataTable. The conditions are ANDed, so each
      ' added parameter can only narrow the result: @ContactID = 9 alone may return many rows,
      ' while adding @TempSite = 'S' keeps only those that are also at site S.
      Try
         Dim strSelectSQL As String
         Dim listWhereClauses As New List(Of String)
         strSelectSQL = "SELECT [TempID], [ContactID], [TempAssetNo], [TempScannedDate], [TempQty], [TempSite], [TempLocation], [TempIsCheckIn] FROM [iMobileInventoryTemp]"
         For Each spParam As SqlParameter In aspParams
            If spParam.ParameterName.StartsWith("@") = False Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            Else
               listWhereClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            End If
         Next
         If listWhereClauses.Count > 0 Then
            strSelectSQL &= " WHERE " & Join(listWhereClauses.ToArray, " AND ")
         End If
         Using cmdDB As New SqlCommand(strSelectSQL, scConnection, stTransaction)
            cmdDB.Parameters.AddRange(aspParams)
            Using adDB As New SqlDataAdapter(cmdDB)
               GetDataTable = New System.Data.DataTable("iMobileInventoryTemp")
               adDB.Fill(GetDataTable)
            End Using
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.GetDataTable: Error retrieving data from table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Function

   ''' <summary>
   ''' <para>Return a datatable using the given sql where clause.</para>
   ''' </summary>
   ''' <param name="aspParams">Args should be in the form @ColumnName as param name and column value as param value.</param>
   ''' <returns>A datatable.</returns>
   Friend Shared Function GetDataTableSort( _
                             ByVal strOrderBy As String, _
                             ByVal scConnection As SqlConnection, _
                             ByVal stTransaction As SqlTransaction, _
                             ByVal ParamArray aspParams() As SqlParameter _
                    ) As System.Data.DataTable
      ' Equality filter with an optional sort inside the transaction. With a blank strOrderBy it
      ' is identical to GetDataTable(scConnection, stTransaction, aspParams).
      Try
         Dim strSelectSQL As String
         Dim listWhereClauses As New List(Of String)
         strSelectSQL = "SELECT [TempID], [ContactID], [TempAssetNo], [TempScannedDate], [TempQty], [TempSite], [TempLocation], [TempIsCheckIn] FROM [iMobileInventoryTemp]"
         For Each spParam As SqlParameter In aspParams
            If spParam.ParameterName.StartsWith("@") = False Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            Else
               listWhereClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            End If
         Next
         If listWhereClauses.Count > 0 Then
            strSelectSQL &= " WHERE " & Join(listWhereClauses.ToArray, " AND ")
         End If
         If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSelectSQL &= " ORDER BY " & strOrderBy
         Using cmdDB As New SqlCommand(strSelectSQL, scConnection, stTransaction)
            cmdDB.Parameters.AddRange(aspParams)
            Using adDB As New SqlDataAdapter(cmdDB)
               GetDataTableSort = New System.Data.DataTable("iMobileInventoryTemp")
               adDB.Fill(GetDataTableSort)
            End Using
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.GetDataTable: Error retrieving data from table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Function

   ''' <summary>
   ''' <para>Return a datatable using the given sql where clause.</para>
   ''' </summary>
   ''' <param name="aspParams">Args should be in the form @ColumnName as param name and column value as param value.</param>
   ''' <returns>A datatable.</returns>
   Friend Shared Function GetDataTableLike( _
                             ByVal scConnection As SqlConnection, _
                             ByVal stTransaction As SqlTransaction, _
                             ByVal ParamArray aspParams() As SqlParameter _
                    ) As System.Data.DataTable
      ' LIKE-or-equality filter inside the transaction, as a DataTable. Matching is done by the
      ' server, so case and accent sensitivity follow the column's collation rather than anything
      ' in this code.
      Try
         Dim strSelectSQL As String
         Dim listWhereClauses As New List(Of String)
         strSelectSQL = "SELECT [TempID], [ContactID], [TempAssetNo], [TempScannedDate], [TempQty], [TempSite], [TempLocation], [TempIsCheckIn] FROM [iMobileInventoryTemp]"
         For Each spParam As SqlParameter In aspParams
            If spParam.ParameterName.StartsWith("@") = False Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            Else
               If TypeOf spParam.Value Is String Then
                  listWhereClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
               Else
                  listWhereClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
               End If
            End If
         Next
         If listWhereClauses.Count > 0 Then
            strSelectSQL &= " WHERE " & Join(listWhereClauses.ToArray, " AND ")
         End If
         Using cmdDB As New SqlCommand(strSelectSQL, scConnection, stTransaction)
            cmdDB.Parameters.AddRange(aspParams)
            Using adDB As New SqlDataAdapter(cmdDB)
               GetDataTableLike = New System.Data.DataTable("iMobileInventoryTemp")
               adDB.Fill(GetDataTableLike)
            End Using
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.GetDataTable: Error retrieving data from table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Function

   ''' <summary>
   ''' <para>Return a datatable using the given sql where clause.</para>
   ''' </summary>
   ''' <param name="aspParams">Args should be in the form @ColumnName as param name and column value as param value.</param>
   ''' <returns>A datatable.</returns>
   Friend Shared Function GetDataTableLikeSort( _
                             ByVal strOrderBy As String, _
                             ByVal scConnection As SqlConnection, _
                             ByVal stTransaction As SqlTransaction, _
                             ByVal ParamArray aspParams() As SqlParameter _
                    ) As System.Data.DataTable
      ' LIKE filter with an optional sort inside the transaction. For @TempLocation = 'R%' and
      ' "[TempLocation]", the rows whose location starts with R come back in location order.
      Try
         Dim strSelectSQL As String
         Dim listWhereClauses As New List(Of String)
         strSelectSQL = "SELECT [TempID], [ContactID], [TempAssetNo], [TempScannedDate], [TempQty], [TempSite], [TempLocation], [TempIsCheckIn] FROM [iMobileInventoryTemp]"
         For Each spParam As SqlParameter In aspParams
            If spParam.ParameterName.StartsWith("@") = False Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            Else
               If TypeOf spParam.Value Is String Then
                  listWhereClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
               Else
                  listWhereClauses.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
               End If
            End If
         Next
         If listWhereClauses.Count > 0 Then
            strSelectSQL &= " WHERE " & Join(listWhereClauses.ToArray, " AND ")
         End If
         If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSelectSQL &= " ORDER BY " & strOrderBy
         Using cmdDB As New SqlCommand(strSelectSQL, scConnection, stTransaction)
            cmdDB.Parameters.AddRange(aspParams)
            Using adDB As New SqlDataAdapter(cmdDB)
               GetDataTableLikeSort = New System.Data.DataTable("iMobileInventoryTemp")
               adDB.Fill(GetDataTableLikeSort)
            End Using
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.GetDataTable: Error retrieving data from table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Function

   ''' <summary>
   ''' <para>Return a datatable containing the selected row.</para>
   ''' </summary>
   ''' <param name="decTempID"></param>
   ''' <returns>A datatable.</returns>
   Friend Shared Function GetDataTable( _
                             ByVal scConnection As SqlConnection, _
                             ByVal stTransaction As SqlTransaction, _
                             ByVal decTempID As System.Decimal _
                    ) As System.Data.DataTable
      ' Key lookup inside the transaction as a DataTable. Rows.Count is 0 when the key is absent
      ' as far as this transaction can see, including a row it has itself deleted but not yet
      ' committed.
      Try
         Dim strSelectSQL As String = "SELECT [TempID], [ContactID], [TempAssetNo], [TempScannedDate], [TempQty], [TempSite], [TempLocation], [TempIsCheckIn] FROM [iMobileInventoryTemp] WHERE [TempID] = @TempID"
         Using cmdDB As New SqlCommand(strSelectSQL, scConnection, stTransaction)
            cmdDB.Parameters.AddWithValue("@TempID", decTempID)
            Using adDB As New SqlDataAdapter(cmdDB)
               GetDataTable = New System.Data.DataTable("iMobileInventoryTemp")
               adDB.Fill(GetDataTable)
            End Using
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.GetDataTable: Error retrieving data from table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Function

   ''' <summary>
   ''' <para>Return a datatable containing the selected row.</para>
   ''' </summary>
   ''' <param name="decTempID"></param>
   ''' <returns>A datatable.</returns>
   Friend Shared Function GetDataTableSort( _
                             ByVal strOrderBy As String, _
                             ByVal scConnection As SqlConnection, _
                             ByVal stTransaction As SqlTransaction, _
                             ByVal decTempID As System.Decimal _
                    ) As System.Data.DataTable
      ' Key lookup with an optional ORDER BY inside the transaction; otherwise the same statement
      ' as GetDataTable(scConnection, stTransaction, decTempID).
      Try
         Dim strSelectSQL As String = "SELECT [TempID], [ContactID], [TempAssetNo], [TempScannedDate], [TempQty], [TempSite], [TempLocation], [TempIsCheckIn] FROM [iMobileInventoryTemp] WHERE [TempID] = @TempID" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)
         Using cmdDB As New SqlCommand(strSelectSQL, scConnection, stTransaction)
            cmdDB.Parameters.AddWithValue("@TempID", decTempID)
            Using adDB As New SqlDataAdapter(cmdDB)
               GetDataTableSort = New System.Data.DataTable("iMobileInventoryTemp")
               adDB.Fill(GetDataTableSort)
            End Using
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.GetDataTable: Error retrieving data from table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Function

#End Region

#Region " Delete Methods "

   ''' <summary>
   ''' Delete a record from the table.
   ''' </summary>
   ''' <param name="decTempID"></param>
   Friend Shared Sub Delete( _
                           ByVal decTempID As System.Decimal _
                  )
      ' Deletes the row whose TempID equals decTempID, on a connection opened for the call. The
      ' affected-row count is ignored, so an unknown key deletes nothing and raises no error.
      Try
         Dim strDeleteSQL As String = "DELETE FROM [iMobileInventoryTemp] WHERE [TempID] = @TempID"
         Using cnDB As New SqlConnection(gConnectionString)
            cnDB.Open()
            Using cmdDB As New SqlCommand(strDeleteSQL, cnDB)
               cmdDB.Parameters.AddWithValue("@TempID", decTempID)
               cmdDB.ExecuteNonQuery()
            End Using
            cnDB.Close()
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.Delete: Error deleting data from table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Sub

   ''' <summary>
   ''' Delete a record from the table.
   ''' </summary>
   ''' <param name="decTempID"></param>
   Friend Shared Sub Delete( _
                           ByVal scConnection As SqlConnection, _
                           ByVal decTempID As System.Decimal _
                  )
      ' Delete on the caller's open connection with no transaction attached, so the deletion takes
      ' effect as soon as the statement completes. The connection must already be open, because
      ' ExecuteNonQuery does not open it, and it is left open afterwards.
      Try
         Dim strDeleteSQL As String = "DELETE FROM [iMobileInventoryTemp] WHERE [TempID] = @TempID"
         Using cmdDB As New SqlCommand(strDeleteSQL, scConnection)
            cmdDB.Parameters.AddWithValue("@TempID", decTempID)
            cmdDB.ExecuteNonQuery()
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.Delete: Error deleting data from table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Sub

   ''' <summary>
   ''' Delete a record from the table.
   ''' </summary>
   ''' <param name="decTempID"></param>
   Friend Shared Sub Delete( _
                           ByVal scConnection As SqlConnection, _
                           ByVal stTransaction As SqlTransaction, _
                           ByVal decTempID As System.Decimal _
                  )
      ' Delete inside the caller's transaction. Later reads through the same stTransaction no
      ' longer see the row, while a rollback restores it; the deletion becomes permanent only when
      ' the caller commits.
      Try
         Dim strDeleteSQL As String = "DELETE FROM [iMobileInventoryTemp] WHERE [TempID] = @TempID"
         Using cmdDB As New SqlCommand(strDeleteSQL, scConnection, stTransaction)
            cmdDB.Parameters.AddWithValue("@TempID", decTempID)
            cmdDB.ExecuteNonQuery()
         End Using
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.Delete: Error deleting data from table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Sub

#End Region

#Region " Filter DataTable Methods "

   ''' <summary>
   ''' <para>Filter the given data table based on the given arguments.</para>
   ''' </summary>
   ''' <param name="dtTable">The datatable to filter.  Must have the same table structure as the iMobileInventoryTemp table.</param>
   ''' <param name="aspParams">Args should be in the form @ColumnName as param name and column value as param value.</param>
   ''' <returns>A data row containing the filtered record.</returns>
   ''' <remarks>Useful with local cache datatables to reduce database calls.</remarks>
   Friend Shared Function LookupDataRowFromTable( _
                              ByVal dtTable As DataTable, _
                              ByVal ParamArray aspParams() As SqlParameter _
                     ) As DataRow
      ' Collects one DataColumn filter expression per parameter. The expressions are evaluated by
      ' DataTable.Select in memory and are never sent to the server, so values are written into
      ' the expression text rather than bound as parameters.
      Dim listFilterClauses As New List(Of String)

      Try
         For Each spParam As SqlParameter In aspParams
            If spParam.ParameterName.StartsWith("@") = False Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            Else
               If TypeOf spParam.Value Is String Then
                  ' Strings are wrapped in single quotes with every embedded quote doubled, so
                  ' Dock'5 becomes 'Dock''5'. The column name is the parameter name minus its
                  ' first character, used without brackets, which works for this table's plain
                  ' column names.
                  listFilterClauses.Add(spParam.ParameterName.Substring(1) & " = '" & CStr(spParam.Value).Replace("'", "''") & "'")
               ElseIf TypeOf spParam.Value Is Boolean Then
                  ' Concatenating CBool into a string gives True or False, so the clause reads,
                  ' for example, TempIsCheckIn = 'True'. The expression engine converts that text
                  ' to the column's Boolean type when comparing.
                  listFilterClauses.Add(spParam.ParameterName.Substring(1) & " = '" & CBool(spParam.Value) & "'")
               ElseIf TypeOf spParam.Value Is Date Then
                  ' Dates are written as a #...# literal in a fixed month/day/year pattern with
                  ' the invariant culture, the form DataTable expressions read whatever the
                  ' current culture is. Milliseconds are included in the literal.
                  listFilterClauses.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat, spParam.ParameterName.Substring(1) & " = #{0:MM/dd/yyyy HH:mm:ss.fff}#", spParam.Value))
               ElseIf IsNumeric(spParam.Value) Then
                  ' Numbers are formatted with the invariant number format, so the decimal
                  ' separator is always '.': 12.5 gives TempQty = 12.5 even where the current
                  ' culture writes 12,5.
                  listFilterClauses.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.NumberFormat, spParam.ParameterName.Substring(1) & " = {0}", spParam.Value))
               Else
                  ' Any other value type ends here, including DBNull, for which IsNumeric returns
                  ' False, so NULL cannot be searched for through these lookups.
                  Throw New ApplicationException("Cannot select by data type '" & spParam.Value.GetType.ToString & "' on field [" & spParam.ParameterName.Substring(1) & "]")
               End If
            End If
         Next

         ' The clauses are joined with AND. An empty parameter list gives an empty filter, for
         ' which Select returns every row, so the result is then the table's first row.
         Dim rowData() As DataRow = dtTable.Select(String.Join(" AND ", listFilterClauses.ToArray))
         If rowData Is Nothing OrElse rowData.Length = 0 Then
            Return Nothing
         End If

         ' Only the first element of the match array is returned, and any further matches are
         ' ignored.
         Return rowData(0)
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.LookupDataRowFromTable: Error filtering data in table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Function

   ''' <summary>
   ''' <para>Filter the given data table based on the given arguments.</para>
   ''' </summary>
   ''' <param name="dtTable">The datatable to filter.  Must have the same table structure as the iMobileInventoryTemp table.</param>
   ''' <param name="aspParams">Args should be in the form @ColumnName as param name and column value as param value.</param>
   ''' <returns>A datatable copy of the data containing the filtered record.</returns>
   ''' <remarks>Useful with local cache datatables to reduce database calls.</remarks>
   Friend Shared Function LookupDataTableFromTable( _
                              ByVal dtTable As DataTable, _
                              ByVal ParamArray aspParams() As SqlParameter _
                     ) As DataTable
      ' Builds the filter the same way as LookupDataRowFromTable, but copies every match into a
      ' new table instead of returning a single row.
      Dim listFilterClauses As New List(Of String)

      Dim dtReturn As DataTable
      Dim rowResult As DataRow

      Try
         Dim spParam As SqlParameter
         ' Clone copies dtTable's columns and constraints without any rows, giving an empty table
         ' of the same shape that ImportRow can fill.
         dtReturn = dtTable.Clone

         For Each spParam In aspParams
            If spParam.ParameterName.StartsWith("@") = False Then
               Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
            Else
               If TypeOf spParam.Value Is String Then
                  listFilterClauses.Add(spParam.ParameterName.Substring(1) & " = '" & CStr(spParam.Value).Replace("'", "''") & "'")
               ElseIf TypeOf spParam.Value Is Boolean Then
                  listFilterClauses.Add(spParam.ParameterName.Substring(1) & " = '" & CBool(spParam.Value) & "'")
               ElseIf TypeOf spParam.Value Is Date Then
                  listFilterClauses.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat, spParam.ParameterName.Substring(1) & " = #{0:MM/dd/yyyy HH:mm:ss.fff}#", spParam.Value))
               ElseIf IsNumeric(spParam.Value) Then
                  listFilterClauses.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.NumberFormat, spParam.ParameterName.Substring(1) & " = {0}", spParam.Value))
               Else
                  Throw New ApplicationException("Cannot select by data type '" & spParam.Value.GetType.ToString & "' on field [" & spParam.ParameterName.Substring(1) & "]")
               End If
            End If
         Next

         ' With no parameters the filter is empty, so every row of dtTable is copied.
         Dim rowData() As DataRow = dtTable.Select(String.Join(" AND ", listFilterClauses.ToArray))
         If rowData IsNot Nothing Then
            For Each rowResult In rowData
               ' ImportRow copies each row's values and RowState into dtReturn, so edits to the
               ' returned table do not touch dtTable, and the source rows keep their own state.
               dtReturn.ImportRow(rowResult)
            Next
         End If

         ' No match yields an empty table with dtTable's columns, so a successful call never
         ' returns Nothing.
         Return dtReturn
      Catch threadEx As System.Threading.ThreadAbortException
         Throw
      Catch ex As Exception
         Throw New ApplicationException("clsiMobileInventoryTemp.LookupDataTableFromTable: Error filtering data in table ""iMobileInventoryTemp"": " & ex.Message, ex)
      End Try
   End Function

#End Region

End Class

' Wraps database access for assets, mobile-submitted assets, attachments, reasons, transaction
' types, transactions and discrepancy statuses in shared functions, all reaching SQL Server
' through gConnectionString. Lookups turn an asset number, description or number into an ID, and
' each has its own rule for no match (0 or -1) and for several matches (first or last row read).
' Dataset getters fill a typed data set through its paired adapter, log any failure and return
' whatever was built. Writes either run parameterised SQL directly or add, change or delete rows
' in a typed data set, call the adapter's Update and then Commit on a transaction object created
' beforehand. TrackDelete chains the pieces: it resolves a transaction type ID and a reason ID
' first, then hands both to TransactionInsert to write a row for the asset.
Imports System.Math
Imports System.Data.SqlClient
Imports Infragistics
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports ValtatiaCurrency
Imports ValtatiaDatabaseFunctions
Imports CrystalDecisions.CrystalReports.Engine
Imports Valtatia.SerialSync.Desktop


Partial Public Class clsDatabaseFunctions

    ''' <summary>
    ''' Loads the single asset row, sets AreaID and ZoneID, and lets the command builder generate
    ''' the UPDATE that writes them back. If no row matches, nothing is written and the result is
    ''' still True. Because the result is declared Long, True converts to -1. On any error the
    ''' connection is closed and the exception is rethrown, so callers see either -1 or an
    ''' exception.
    ''' </summary>
    Private Shared Function AssetAreaZoneUpdate(ByVal lngID As Long, ByVal lngAreaID As Long, ByVal lngZoneID As Long) As Long
        Dim cnn As New SqlClient.SqlConnection()
        Dim ds As New DataSet
        Dim da As SqlClient.SqlDataAdapter
        Dim blnOk As Boolean = True
        Dim strSQL As String

        Try

            ' lngID is a Long, so the concatenated text can only be a number, for example "...
            ' WHERE AssetID = 42". SqlCommandBuilder needs the selected columns to include the
            ' table's key to build its UPDATE, and SELECT * supplies every column.
            strSQL = "SELECT * FROM eaAsset WHERE AssetID = " & lngID
            cnn.ConnectionString = gConnectionString
            cnn.Open()

            da = New SqlClient.SqlDataAdapter(strSQL, cnn)
            ' The builder is never referenced again. Creating it attaches it to the adapter, which
            ' lets da.Update produce the UPDATE command.
            Dim cb As New SqlClient.SqlCommandBuilder(da)
            da.Fill(ds, "eaAsset")
            ' Fill named the table "eaAsset", so Tables(0) and Tables("eaAsset") are the same
            ' table here.
            If ds.Tables(0).Rows.Count > 0 Then
                ds.Tables("eaAsset").Rows(0).Item("AreaID") = lngAreaID
                ds.Tables("eaAsset").Rows(0).Item("ZoneID") = lngZoneID
                da.Update(ds, "eaAsset")
            End If
            blnOk = True
        Catch ex As Exception
            blnOk = False
            cnn.Close()
            Throw
        End Try

        cnn.Close()

        Return blnOk

    End Function

    ''' <summary>
    ''' Only SqlException is caught. It shows a message box and returns whatever lngID held at that
    ''' moment, normally 0. Any other exception type propagates to the caller with the connection
    ''' left as it was.
    ''' </summary>
    Public Shared Function AssetGetID(ByVal strAssetNo As String) As Long
        Dim cnn As SqlClient.SqlConnection
        Dim resultsReader As SqlClient.SqlDataReader
        Dim strQuery As String

        Dim lngID As Long
        lngID = 0

        Try
            cnn = New SqlClient.SqlConnection(gConnectionString)
            cnn.Open()
            ' The number is compared exactly, so % and _ in strAssetNo are ordinary characters.
            ' The first row read wins, and with no ORDER BY that row is not fixed. Returns 0 when
            ' nothing matches.
            strQuery = "SELECT AssetID FROM eaAsset WHERE (AssetNo = @AssetNo)"
            Dim cmdCount As New SqlClient.SqlCommand(strQuery, cnn)
            cmdCount.CommandType = CommandType.Text
            cmdCount.Parameters.AddWithValue("@AssetNo", strAssetNo)

            resultsReader = cmdCount.ExecuteReader()
            While resultsReader.Read()
                lngID = resultsReader(0)
                Exit While
            End While
            resultsReader.Close()
            cmdCount.Dispose()
            cnn.Close()
            cnn.Dispose()
        Catch oExcept As SqlException
            ' These checks are needed because the exception can occur before the reader, or even
            ' the connection, has been assigned.
            If resultsReader IsNot Nothing Then resultsReader.Close()
            If cnn IsNot Nothing Then cnn.Dispose()
            MessageBox.Show("Error CheckInventoryQty :" & oExcept.Message)
        End Try

        Return lngID

    End Function

    ''' <summary>
    ''' Only a single matching row yields an ID. Zero rows and also two or more rows sharing the
    ''' same AssetNo both give -1. When an exception is caught, a message box is shown and 0 is
    ''' returned, because lngID keeps its starting value.
    ''' </summary>
    Public Shared Function getAssetIDExact(ByVal strAssetNo As String) As Long
        ' Check href eaAsset for fieldvalue = strAsset and return asset ID if
        ' found.  Returns -1 if not found.

        Dim lngID As Long = 0
        Dim dsResults As DataSet
        Dim strSQL As String

        Try
            strSQL = "SELECT AssetID FROM eaAsset WHERE (AssetNo = @AssetNo)"
            ' The asset number travels as a parameter, so quotes in it cannot change the
            ' statement.
            dsResults = SQLHelper.ExecuteDataSet(gConnectionString, CommandType.Text, strSQL, New SqlClient.SqlParameter() {New SqlClient.SqlParameter("@AssetNo", strAssetNo)})
            If dsResults.Tables(0).Rows.Count = 1 Then
                lngID = dsResults.Tables(0).Rows(0).Item("AssetID")
            Else
                lngID = -1
            End If
        Catch ex As Exception
            MessageBox.Show("Error getAssetID " & ex.Message)
        Finally
            ' dsResults is still Nothing when ExecuteDataSet itself threw, and this check guards
            ' against that.
            If dsResults IsNot Nothing Then
                dsResults.Dispose()
            End If
        End Try

        Return lngID

    End Function

    ''' <summary>
    ''' Unlike getAssetIDExact, this takes the first row read when several assets share the number,
    ''' and it returns -1 only when none match. There is no Catch, so database errors propagate to
    ''' the caller. The Using block still disposes the connection when that happens.
    ''' </summary>
    Public Shared Function getAssetID(ByVal strAssetNo As String) As Long
        ' Check href eaAsset for fieldvalue = strAsset and return asset ID if
        ' found.  Returns -1 if not found.

        Dim lngID As Long = -1

        Dim strQuery As String = "SELECT AssetID FROM eaAsset WHERE (AssetNo = @AssetNo)"

        Using cnn As New SqlClient.SqlConnection(gConnectionString)
            Dim cmdCount As New SqlClient.SqlCommand(strQuery, cnn)
            cnn.Open()

            cmdCount.Parameters.AddWithValue("@AssetNo", strAssetNo).Value = strAssetNo
            Dim resultsReader As SqlClient.SqlDataReader = cmdCount.ExecuteReader()
            While resultsReader.Read()
                lngID = resultsReader(0)
                Exit While
            End While
            resultsReader.Close()
            cnn.Close()
        End Using
        Return lngID

    End Function


    ''' <summary>
    ''' Only the AssetIsDisposed flag changes. An ID that matches no row updates 0 rows and still
    ''' returns True. SQL errors propagate, and both Using blocks close the command and the
    ''' connection on the way out. Disposed assets drop out of CheckedOutCheckOverDue, which filters
    ''' on AssetIsDisposed = 0.
    ''' </summary>
    Public Shared Function AssetDispose(ByVal intAssetID As Long) As Boolean
        Dim strQuery As String = "UPDATE eaAsset SET AssetIsDisposed = 1 WHERE (AssetID = @AssetID)"

        Using cnn As New SqlConnection(gConnectionString)
            cnn.Open()

            Using cmd As New SqlCommand(strQuery, cnn)

                cmd.Parameters.AddWithValue("@AssetID", intAssetID)
                cmd.ExecuteNonQuery()

            End Using

            cnn.Close()

        End Using

        Return True

    End Function

    ''' <summary>
    ''' Reverses AssetDispose by clearing the flag. It follows the same rules: True is returned
    ''' whatever the affected row count, and errors propagate.
    ''' </summary>
    Public Shared Function AssetRecall(ByVal intAssetID As Long) As Boolean
        Dim strQuery As String = "UPDATE eaAsset SET AssetIsDisposed = 0 WHERE (AssetID = @AssetID)"

        Using cnn As New SqlConnection(gConnectionString)
            cnn.Open()

            Using cmd As New SqlCommand(strQuery, cnn)

                cmd.Parameters.AddWithValue("@AssetID", intAssetID)
                cmd.ExecuteNonQuery()

            End Using

            cnn.Close()

        End Using

        Return True

    End Function

    ' mobile devices
    Public Shared Function AssetMobileInsert(strAssetNo As String,
                                       strAssetTypeCode As String,
                                       strSiteCode As String,
                                       strLocationCode As String,
                                       strDescription As String,
                                       strSerialNo As String,
                                       strDepartmentCode As String) As Boolean

        ' The transaction object is created before the data set and adapter. The new row is added
        ' to the typed table, Update sends it to the database, and Commit runs only after Update
        ' succeeds. On failure the error is logged and False is returned. Commit is never reached
        ' on that path.
        Dim dt As New ZenlaRix.DeklaritTransaction
        Dim eaNewAssetDS As New ZenlaRix.eaMobileNewAssetDataSet
        Dim eaNewAssetDA As New ZenlaRix.eaMobileNewAssetDataAdapter

        Try
            eaNewAssetDS.eaMobileNewAsset.AddeaMobileNewAssetRow(strAssetNo, strAssetTypeCode, strSiteCode, strLocationCode, strDescription, strSerialNo, strDepartmentCode)
            eaNewAssetDA.Update(eaNewAssetDS)
            dt.Commit()

            Return True

        Catch ex As Exception
            LogError("Error " & ex.Message)
            Return False
        Finally
            ' The Finally block runs on both the success path and the failure path, after Return
            ' True or Return False has been chosen.
            eaNewAssetDS.Dispose()
            dt.Dispose()
        End Try

    End Function
    ''' <summary>
    ''' The result is Nothing if the data set could not be constructed. If Fill threw, the result is
    ''' an empty or partly filled data set. In both cases the error is only logged, so callers must
    ''' check the result before using its tables.
    ''' </summary>
    Public Shared Function AssetMobileGetDataset(ByVal strAssetNo As String) As DataSet

        Dim vwMobileAssetDS As DataSet

        Try
            vwMobileAssetDS = New ZenlaRix.vwMobileAssetDataSet()
            Dim vwMobileAssetDA As New ZenlaRix.vwMobileAssetDataAdapter()
            vwMobileAssetDA.Fill(vwMobileAssetDS, strAssetNo)
        Catch ex As Exception
            LogError("Error " & ex.Message)
        End Try

        Return vwMobileAssetDS

    End Function
    ''' <summary>
    ''' Fills the data set with the row for intMobileAssetID, marks the first row deleted and writes
    ''' the deletion before Commit. If no row is found, indexing row 0 throws, and the method
    ''' returns False. Unlike the insert, this method does not log the error.
    ''' </summary>
    Public Shared Function MobileAssetDelete(intMobileAssetID As Long) As Boolean
        Dim dt As New ZenlaRix.DeklaritTransaction
        Dim eaMobileNewAssetDS As New ZenlaRix.eaMobileNewAssetDataSet
        Dim eaMobileNewAssetDA As New ZenlaRix.eaMobileNewAssetDataAdapter

        Try
            eaMobileNewAssetDA.Fill(eaMobileNewAssetDS, intMobileAssetID)
            eaMobileNewAssetDS.eaMobileNewAsset(0).Delete()
            eaMobileNewAssetDA.Update(eaMobileNewAssetDS)
            dt.Commit()
            Return True
        Catch ex As Exception
            Return False
        Finally
            eaMobileNewAssetDS.Dispose()
            dt.Dispose()
        End Try

    End Function

    ' attachment
    Public Shared Function AssetAttachmentGetDataset(intForeignID As Long) As DataSet

        ' The rows are filtered by intForeignID through the adapter's Fill. As with the other
        ' getters, a failure is logged and Nothing, or a partly filled data set, is returned.
        Dim vwAssetAttachmentDS As DataSet

        Try
            vwAssetAttachmentDS = New ZenlaRix.vwAssetAttachmentDataSet
            Dim vwAssetAttachmentDA As New ZenlaRix.vwAssetAttachmentDataAdapter
            vwAssetAttachmentDA.Fill(vwAssetAttachmentDS, intForeignID)

        Catch ex As Exception
            LogError("Error " & ex.Message)
        End Try

        Return vwAssetAttachmentDS

    End Function

    Public Shared Function AssetAttachmentUpdate_1(intAttachmentID As Long,
                                                   strAttachmentFileName As String,
                                                   intAttachmentTypeID As Long,
                                                   intForeignID As Long) As Boolean


    End Function

    Public Shared Function AssetAttachmentUpdateFileName_1(intAttachmentID As Long, strAttachmentFileName As String) As Boolean


    End Function

    ' reason
    Public Shared Function ReasonsGetID(strReasonDescription As String) As Long
        Dim resultsReader As SqlClient.SqlDataReader
        Dim lngID As Long = 0
        Dim strQuery As String
        Dim cmdCount As SqlClient.SqlCommand

        Try

            ' The equality test runs in SQL Server under the column's collation, so case
            ' sensitivity and trailing-space handling follow the server rather than VB.
            strQuery = "SELECT ReasonID FROM eaReason WHERE (ReasonDescription = @ReasonDescription)"
            Using cnn As New SqlClient.SqlConnection(gConnectionString)
                cmdCount = New SqlClient.SqlCommand(strQuery, cnn)
                cnn.Open()

                cmdCount.Parameters.AddWithValue("@ReasonDescription", strReasonDescription).Value = strReasonDescription
                resultsReader = cmdCount.ExecuteReader()
                ' No Exit While here, so with several matches the last row read wins. 0 means
                ' no match or a logged error.
                While resultsReader.Read()
                    lngID = resultsReader(0)
                End While

                resultsReader.Close()
                cnn.Close()

            End Using

        Catch ex As Exception
            LogError("ReasonsGetID " & ex.Message)
        End Try

        Return lngID

    End Function

    ''' <summary>
    ''' GetReasonID calls this with an empty description and then scans every row that comes back
    ''' itself.
    ''' </summary>
    Public Shared Function ReasonsGetDataset(strReasonDescription As String) As DataSet

        Dim vwReasonDS As DataSet

        Try
            vwReasonDS = New ZenlaRix.vwReasonDataSet
            Dim vwReasonDA As New ZenlaRix.vwReasonDataAdapter
            vwReasonDA.Fill(vwReasonDS, strReasonDescription)
        Catch ex As Exception
            LogError("Error " & ex.Message)
        End Try

        Return vwReasonDS

    End Function

    Public Shared Function ReasonsInsert_1(strReasonDescription As String, intReasonNo As Long) As Boolean

    End Function

    Public Shared Function ReasonsUpdate_1(intReasonID As Long, strReasonDescription As String) As Boolean

    End Function

    Public Shared Function GetReasonDescription_1(intReasonID As Long) As String

    End Function

    ''' <summary>
    ''' Scans the reason rows in memory and keeps the ReasonID of the last row whose ReasonNo equals
    ''' intReasonNo. It returns 0 when nothing matches. If ReasonsGetDataset failed and returned
    ''' Nothing, reading Tables raises an exception, which is caught and logged, and 0 is returned.
    ''' </summary>
    Public Shared Function GetReasonID(intReasonNo As Long) As Long
        Dim lngReasonID As Long = 0
        Try
            Dim ReasonDS As DataSet = ReasonsGetDataset("")
            For Each myDataRow As DataRow In ReasonDS.Tables(0).Rows
                If intReasonNo = myDataRow.Item("ReasonNo") Then
                    lngReasonID = myDataRow.Item("ReasonID")
                End If
            Next
        Catch ex As Exception
            LogError("Error " & ex.Message)
        End Try

        Return lngReasonID
    End Function

    ''' <summary>
    ''' Matches descriptions in VB instead of in SQL, so the result can differ from ReasonsGetID for
    ''' the same text. For example, "Lost " with a trailing space equals "Lost" in SQL Server but
    ''' not in this comparison. When several rows match, the last one wins, and 0 means no match or
    ''' a logged error. TrackDelete resolves its reason through this overload.
    ''' </summary>
    Public Shared Function GetReasonID(strReasonDescription As String) As Long
        Dim lngReasonID As Long = 0
        Try
            Dim ReasonDS As DataSet = ReasonsGetDataset("")
            For Each myDataRow As DataRow In ReasonDS.Tables(0).Rows
                If strReasonDescription = myDataRow.Item("ReasonDescription") Then
                    lngReasonID = myDataRow.Item("ReasonID")
                End If
            Next
        Catch ex As Exception
            LogError("Error " & ex.Message)
        End Try

        Return lngReasonID
    End Function

    ' transactiontype
    Public Shared Function TransactionTypeID(strTypeDescription As String) As Long
        Dim cnn As New SqlClient.SqlConnection()
        Dim ds As New DataSet
        Dim resultsReader As SqlClient.SqlDataReader
        Dim cmdCount As SqlClient.SqlCommand
        Dim strQuery As String
        Dim lngID As Long
        lngID = 0
        Dim blnOk As Boolean = True

        Try

            ' The description must match exactly under the column's collation. The Using block
            ' closes cnnQuery even while the exception is being rethrown.
            strQuery = "SELECT TransactionTypeID FROM eaTransactionTypes WHERE (TransactionTypeDescription = @Type)"
            Using cnnQuery As New SqlConnection(gConnectionString)
                cmdCount = New SqlClient.SqlCommand(strQuery, cnnQuery)
                cnnQuery.Open()
                cmdCount.Parameters.AddWithValue("@Type", strTypeDescription).Value = strTypeDescription
                resultsReader = cmdCount.ExecuteReader()
                ' The last match wins. Errors are rethrown here, whereas the other lookups in
                ' this class log them.
                While resultsReader.Read()
                    lngID = resultsReader(0)
                End While

                resultsReader.Close()
            End Using

        Catch ex As Exception
            lngID = 0
            blnOk = False
            Throw
        End Try

        cnn.Close()

        Return lngID

    End Function

    ''' <summary>
    ''' Any exception from GetDataSetLike is logged, and the function then returns Nothing.
    ''' </summary>
    Public Shared Function TransactionTypeGetDataset_1(strTypeDescription As String) As DataSet

        Dim eaTransactionTypesDS As DataSet

        Try
            eaTransactionTypesDS = clseaTransactionTypes.GetDataSetLike(New SqlClient.SqlParameter() {
                                    New SqlClient.SqlParameter("@TransactionTypeDescription", strTypeDescription)
                                    })
        Catch ex As Exception
            LogError("Error " & ex.Message)
        End Try

        Return eaTransactionTypesDS

    End Function

    Public Shared Function TransactionTypeInsert_1(strTypeDescription As String, strTypeNo As String) As Boolean

    End Function

    Public Shared Function TransactionTypeUpdate_1(intTransactionTypeID As Long, strTransactionTypeDescription As String) As Boolean

    End Function

    ''' <summary>
    ''' Runs on the caller's connection, which must already be open, because ExecuteReader requires
    ''' that. It does not close the connection. Closing the reader before returning frees the
    ''' connection for the caller's next command. When no row matches, the result is 0, the default
    ''' value of a Long. When several rows match, the last one read wins. Errors propagate to the
    ''' caller.
    ''' </summary>
    Public Shared Function getTransactionTypeID(ByVal cnn As SqlClient.SqlConnection,
                                                ByVal intTransactionNo As Long) As Long

        Dim strSQL As String = "SELECT TransactionTypeID FROM eaTransactionTypes WHERE (TransactionTypeNo = @TransactionTypeNo)"
        Dim cmd As New SqlClient.SqlCommand(strSQL, cnn)
        cmd.Parameters.AddWithValue("@TransactionTypeNo", intTransactionNo).Value = intTransactionNo

        Dim resultsReader As SqlClient.SqlDataReader = cmd.ExecuteReader()

        Dim lngID As Long
        While resultsReader.Read()
            lngID = resultsReader("TransactionTypeID")
        End While
        resultsReader.Close()

        Return lngID

    End Function

    ''' <summary>
    ''' Does the same lookup as the connection overload, but opens and disposes its own connection.
    ''' TrackDelete uses this overload, passing 1 as the type number.
    ''' </summary>
    Public Shared Function getTransactionTypeID(ByVal intTransactionNo As Long) As Long

        Dim strSQL As String = "SELECT TransactionTypeID FROM eaTransactionTypes WHERE (TransactionTypeNo = @TransactionTypeNo)"
        Dim lngID As Long
        Dim resultsReader As SqlClient.SqlDataReader

        Using cnn As New SqlConnection(gConnectionString)
            Dim cmd As New SqlClient.SqlCommand(strSQL, cnn)

            cnn.Open()
            cmd.Parameters.AddWithValue("@TransactionTypeNo", intTransactionNo).Value = intTransactionNo
            resultsReader = cmd.ExecuteReader()
            While resultsReader.Read()
                lngID = resultsReader("TransactionTypeID")
            End While

            resultsReader.Close()
            cnn.Close()

        End Using

        Return lngID

    End Function

    ' transaction
    Public Shared Function TransactionGetID(intAssetID As Long, intServicedByID As Long) As Long
        Dim strQuery As String
        Dim resultsReader As SqlClient.SqlDataReader
        Dim cmdCount As SqlClient.SqlCommand
        Dim lngID As Long = 0

        Try
            ' Finds the most recent Maintenance transaction for the asset where ContactID equals
            ' intServicedByID. Rows are sorted newest date first, with ID descending as a
            ' tiebreak, and only the first row is read. For example, two rows on the same date
            ' with IDs 40 and 42 yield 42. The result is 0 when nothing matches or when an error
            ' is logged.
            strQuery = "SELECT eaTransaction.TransactionID " &
            "FROM eaTransaction INNER JOIN " &
            "eaTransactionTypes ON eaTransaction.TransactionTypeID = eaTransactionTypes.TransactionTypeID " &
            "WHERE (eaTransactionTypes.TransactionTypeDescription = N'Maintenance') AND (eaTransaction.AssetID = @AssetID) AND " &
            "(eaTransaction.ContactID = @ContactID) " &
            "ORDER BY eaTransaction.TransactionDate DESC, eaTransaction.TransactionID DESC"
            Using cnn As New SqlClient.SqlConnection(gConnectionString)
                cmdCount = New SqlClient.SqlCommand(strQuery, cnn)
                cnn.Open()
                cmdCount.Parameters.AddWithValue("@AssetID", intAssetID).Value = intAssetID
                cmdCount.Parameters.AddWithValue("@ContactID", intServicedByID).Value = intServicedByID
                resultsReader = cmdCount.ExecuteReader()
                While resultsReader.Read()
                    lngID = resultsReader(0)
                    Exit While
                End While
                resultsReader.Close()
            End Using

        Catch ex As Exception
            LogError("TransactionGetDatasetAllTypes " & ex.Message)
        End Try

        Return lngID
    End Function
    ''' <summary>
    ''' Returns every transaction of the asset, whatever its type, filtered by intAssetId. Failures
    ''' are logged, and Nothing or a partly filled data set is returned.
    ''' </summary>
    Public Shared Function TransactionGetDatasetAllTypes(intAssetId As Long) As DataSet

        Dim vwTransactionAllTypesDS As DataSet

        Try
            vwTransactionAllTypesDS = New ZenlaRix.vwTransactionAllTypesDataSet()
            Dim vwTransactionAllTypesDA As New ZenlaRix.vwTransactionAllTypesDataAdapter
            vwTransactionAllTypesDA.Fill(vwTransactionAllTypesDS, intAssetId)
        Catch ex As Exception
            LogError("TransactionGetDatasetAllTypes " & ex.Message)
        End Try

        Return vwTransactionAllTypesDS

    End Function

    ''' <summary>
    ''' Removes every transaction row of the asset, not just one. TrackDelete, by contrast, adds a
    ''' transaction and removes nothing. Errors propagate to the caller.
    ''' </summary>
    Public Shared Sub TransactionDelete(intAssetID As Long)

        Dim strQuery As String = "DELETE FROM eaTransaction WHERE (AssetID = @AssetID)"

        Using cnn As New SqlConnection(gConnectionString)
            cnn.Open()

            Using cmd As New SqlCommand(strQuery, cnn)

                cmd.Parameters.AddWithValue("@AssetID", intAssetID)
                cmd.ExecuteNonQuery()

            End Using

            cnn.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Filters by both type ID and asset ID. Errors are logged, and Nothing or a partly filled data
    ''' set is returned.
    ''' </summary>
    Public Shared Function TransactionGetDataset(intTypeID As Long, intAssetId As Long) As DataSet
        Dim vwTransactionByTypeDS As DataSet

        Try
            vwTransactionByTypeDS = New ZenlaRix.vwTransactionByTypeDataSet
            Dim vwTransactionByTypeDA As New ZenlaRix.vwTransactionByTypeDataAdapter
            vwTransactionByTypeDA.Fill(vwTransactionByTypeDS, intTypeID, intAssetId)
        Catch ex As Exception
            LogError("TransactionGetDataset " & ex.Message)
        End Try

        Return vwTransactionByTypeDS

    End Function

    ''' <summary>
    ''' Returns whatever clseaTransaction.GetDataSet produces for the ID. If it throws, the error is
    ''' logged and Nothing is returned.
    ''' </summary>
    Public Shared Function TransactionGetSingleDataset(intTransactionID As Long) As DataSet
        Dim Ds As DataSet

        Try
            Ds = clseaTransaction.GetDataSet(intTransactionID)
        Catch ex As Exception
            LogError("TransactionGetDataset " & ex.Message)
        End Try

        Return Ds
    End Function

    ''' <summary>
    ''' For the type that FindTransactionTypeID(3) resolves to, the asset's rows marked
    ''' TransactionIsCurrent are first cleared. The new row is then inserted with True in the flag
    ''' argument. Every other type inserts with False there and leaves existing rows untouched. The
    ''' returned value is whatever clseaTransaction.Insert returns, and no exception is caught here.
    ''' </summary>
    Public Shared Function TransactionInsert(ByVal intTypeID As Long,
                                             ByVal dateTransactionDate As Date,
                                             ByVal intLocationToID As Long,
                                             ByVal intLocationFromID As Long,
                                             ByVal intAssetID As Long,
                                             ByVal intUserID As Long,
                                             ByVal intReasonID As Long,
                                             ByVal strComments As String,
                                             ByVal intCost As Long,
                                             ByVal intAssignedTo As Long,
                                             ByVal strPO As String,
                                             ByVal strInvoice As String,
                                             ByVal strAssignedType As String,
                                             ByVal intContactID As Long,
                                             Optional ByVal SqlConnection As System.Data.SqlClient.SqlConnection = Nothing) As Long
        Dim lngTransactionID As Long = 0

        ' With no connection supplied, the Insert overload that takes no connection is used.
        ' Otherwise the caller's connection is passed on to Insert. The clearing UPDATE goes
        ' through nonquerySQL, which is not handed that connection, so it is issued apart from it.
        If SqlConnection Is Nothing Then
            If intTypeID = FindTransactionTypeID(3) Then
                ' intAssetID is a Long, so asset 17 produces "... AND (AssetID = 17)". Clearing
                ' runs before the insert, so the row inserted next is not itself cleared.
                Call nonquerySQL("UPDATE eaTransaction SET TransactionIsCurrent = 0 WHERE (TransactionIsCurrent = 1) AND (AssetID = " & intAssetID & ")")
                lngTransactionID = clseaTransaction.Insert(dateTransactionDate, intLocationToID, intLocationFromID, intAssetID,
                                                           intUserID, intReasonID, strComments, intTypeID, strPO, strInvoice,
                                                           intAssignedTo, intCost, strAssignedType, intContactID, True, Nothing, Nothing)
            Else
                lngTransactionID = clseaTransaction.Insert(dateTransactionDate, intLocationToID, intLocationFromID, intAssetID,
                                                           intUserID, intReasonID, strComments, intTypeID, strPO, strInvoice,
                                                           intAssignedTo, intCost, strAssignedType, intContactID, False, Nothing, Nothing)
            End If


        Else
            ' FindTransactionTypeID(3) is looked up again on every call rather than being cached.
            If intTypeID = FindTransactionTypeID(3) Then
                Call nonquerySQL("UPDATE eaTransaction SET TransactionIsCurrent = 0 WHERE (TransactionIsCurrent = 1) AND (AssetID = " & intAssetID & ")")
                lngTransactionID = clseaTransaction.Insert(SqlConnection, dateTransactionDate, intLocationToID, intLocationFromID, intAssetID,
                                                           intUserID, intReasonID, strComments, intTypeID, strPO, strInvoice,
                                                           intAssignedTo, intCost, strAssignedType, intContactID, True, Nothing, Nothing)

            Else
                lngTransactionID = clseaTransaction.Insert(SqlConnection, dateTransactionDate, intLocationToID, intLocationFromID, intAssetID,
                                                           intUserID, intReasonID, strComments, intTypeID, strPO, strInvoice,
                                                           intAssignedTo, intCost, strAssignedType, intContactID, False, Nothing, Nothing)
            End If

        End If

        Return lngTransactionID
    End Function


    ''' <summary>
    ''' Sends each new value as a named parameter to clseaTransaction.Update for the given
    ''' transaction ID. True is returned whenever Update returns without throwing, and any failure
    ''' surfaces as an exception from that call.
    ''' </summary>
    Public Shared Function TransactionUpdate(intTransactionID As Long,
                                             intTypeID As Long,
                                             dateTransactionDate As Date,
                                             intLocationToID As Long,
                                             intLocationFromID As Long,
                                             intAssetID As Long,
                                             intUserID As Long,
                                             intReasonID As Long,
                                             strComments As String,
                                             intCost As Long,
                                             intAssignedTo As Long,
                                             strPO As String,
                                             strInvoice As String,
                                             strAssignedType As String,
                                             intContactID As Long) As Boolean
        'eaTransaction
        clseaTransaction.Update(intTransactionID, New SqlClient.SqlParameter() {
                                    New SqlClient.SqlParameter("@TransactionTypeID", intTypeID),
                                    New SqlClient.SqlParameter("@TransactionDate", dateTransactionDate),
                                    New SqlClient.SqlParameter("@TransactionLocationToID", intLocationToID),
                                    New SqlClient.SqlParameter("@TransactionLocationFromID", intLocationFromID),
                                    New SqlClient.SqlParameter("@AssetID", intAssetID),
                                    New SqlClient.SqlParameter("@UserID", intUserID),
                                    New SqlClient.SqlParameter("@ReasonID", intReasonID),
                                    New SqlClient.SqlParameter("@TransactionCost", intCost),
                                    New SqlClient.SqlParameter("@TransactionAssignedTo", intAssignedTo),
                                    New SqlClient.SqlParameter("@TransactionPO", strPO),
                                    New SqlClient.SqlParameter("@TransactionInvoice", strInvoice),
                                    New SqlClient.SqlParameter("@TransactionAssignedType", strAssignedType),
                                    New SqlClient.SqlParameter("@TransactionComments", strComments)
                                    })
        Return True
    End Function

    ''' <summary>
    ''' Counts assets that are checked out, not disposed and have a due-back date between the fixed
    ''' lower bound in the query and 23:59:59 yesterday, by the local clock. For example, an asset
    ''' due back yesterday at 14:00 is counted, while one due today is not. A NULL due date fails
    ''' BETWEEN and is never counted. On error the exception is logged and 0 is returned.
    ''' </summary>
    Public Shared Function CheckedOutCheckOverDue() As Long
        Dim lngCount As Long = 0

        Try
            lngCount = returnSQLDataset("SELECT AssetID FROM eaAsset WHERE (AssetIsCheckedOut = 1) AND (AssetIsDisposed = 0) AND " _
                                        & "(AssetDueBackDate BETWEEN CONVERT(DATETIME, '2000-01-01 00:00:00', 102) " _
                                        & "AND CONVERT(DATETIME, '" _
                                        & Format(Now.AddDays(-1), "yyyy-MM-dd") & " 23:59:59', 102))", "table1").Tables(0).Rows.Count

        Catch ex As Exception
            LogError("Error " & ex.Message)
        End Try

        Return lngCount
    End Function


    ''' <summary>
    ''' Records a deletion as a transaction rather than removing rows. The type comes from
    ''' transaction type number 1 and the reason from its description, which resolves to 0 when it
    ''' is unknown. Location IDs, cost and assigned-to are set to 0, PO and invoice are empty, and
    ''' the user and contact come from gUserID and gDefaultContactID. The Integer asset ID widens to
    ''' Long, and the result is the new transaction's ID. Passing Nothing as the connection makes
    ''' TransactionInsert take its no-connection path.
    ''' </summary>
    Public Shared Function TrackDelete(intAssetID As Integer, strReason As String, strNote As String) As Long
        ' Now is turned into text using the current culture's date format. Only strNote passes
        ' through CleanInput; strReason is inserted as given.
        Dim strComment As String = "Delete on " & Now() & " Reason: " & strReason & " - " & CleanInput(strNote)

        Return TransactionInsert(getTransactionTypeID(1), Now, 0, 0, intAssetID, gUserID, GetReasonID(strReason), strComment, 0, 0, "", "", "", gDefaultContactID, Nothing)

    End Function

    'Discrepancy Status
    Public Shared Function DiscrepancyStatusGetDataset() As DataSet

        ' Fills every discrepancy status row. On failure the error is logged and Nothing or a
        ' partly filled data set is returned.
        Dim eaDiscrepancyStatusDS As DataSet

        Try
            eaDiscrepancyStatusDS = New ZenlaRix.eaDiscrepancyStatusDataSet
            Dim eaDiscrepancyStatusDA As New ZenlaRix.eaDiscrepancyStatusDataAdapter
            eaDiscrepancyStatusDA.Fill(eaDiscrepancyStatusDS)
        Catch ex As Exception
            LogError("DiscrepancyStatusGetDataset " & ex.Message)
        End Try

        Return eaDiscrepancyStatusDS
    End Function

    ''' <summary>
    ''' Adds one status row with the given description, writes it through the adapter and then
    ''' commits. Failures are logged, and False is returned.
    ''' </summary>
    Public Shared Function DiscrepancyStatusInsert(strStausString As String) As Boolean
        Dim dt As New ZenlaRix.DeklaritTransaction
        Dim eaDiscrepancyStatusDS As New ZenlaRix.eaDiscrepancyStatusDataSet
        Dim eaDiscrepancyStatusDA As New ZenlaRix.eaDiscrepancyStatusDataAdapter

        Try
            eaDiscrepancyStatusDS.DiscrepancyStatus.AddDiscrepancyStatusRow(strStausString)
            eaDiscrepancyStatusDA.Update(eaDiscrepancyStatusDS)
            dt.Commit()
            Return True
        Catch ex As Exception
            LogError("DiscrepancyStatusInsert " & ex.Message)
            Return False
        Finally
            eaDiscrepancyStatusDS.Dispose()
            dt.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Loads the status row by ID and replaces its description, then writes and commits. If no row
    ''' exists for intStatusID, indexing row 0 throws, the error is logged and False is returned.
    ''' </summary>
    Public Shared Function DiscrepancyStatusUpdate(intStatusID As Long, strStausString As String) As Boolean
        Dim dt As New ZenlaRix.DeklaritTransaction
        Dim eaDiscrepancyStatusDS As New ZenlaRix.eaDiscrepancyStatusDataSet
        Dim eaDiscrepancyStatusDA As New ZenlaRix.eaDiscrepancyStatusDataAdapter

        Try
            eaDiscrepancyStatusDA.Fill(eaDiscrepancyStatusDS, intStatusID)
            eaDiscrepancyStatusDS.DiscrepancyStatus(0).DiscrepancyStatusDescription = strStausString
            eaDiscrepancyStatusDA.Update(eaDiscrepancyStatusDS)
            dt.Commit()
            Return True
        Catch ex As Exception
            LogError("DiscrepancyStatusUpdate " & ex.Message)
            Return False
        Finally
            eaDiscrepancyStatusDS.Dispose()
            dt.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' The location, asset number and type description are all handed to the adapter's Fill, which
    ''' decides how they filter the rows. Errors are logged, and Nothing or a partly filled data set
    ''' is returned.
    ''' </summary>
    Public Shared Function DiscrepancyGetDataset(intLocationID As Long, strAssetNo As String, strTypeDescription As String) As DataSet
        Dim vwDiscrepancyDS As DataSet

        Try
            vwDiscrepancyDS = New ZenlaRix.vwDiscrepancyDataSet()
            Dim vwDiscrepancyDA As New ZenlaRix.vwDiscrepancyDataAdapter()
            vwDiscrepancyDA.Fill(vwDiscrepancyDS, intLocationID, strAssetNo, strTypeDescription)

        Catch ex As Exception
            LogError("DiscrepancyGetDataset " & ex.Message)
        End Try

        Return vwDiscrepancyDS
    End Function

End Class

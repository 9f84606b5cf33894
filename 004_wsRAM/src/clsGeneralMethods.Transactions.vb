' Applies asset state changes from a single check-out call or from rows the mobiles left in the
' eaMobile* tables, using clseaAsset for asset updates and clsDatabaseFunctions for lookups,
' transactions and deletes. RunAllFromMobileSynchs handles six kinds of row in a fixed order:
' check-outs, check-ins, moves, disposals, maintenance, then audits. This order means a check-out
' is applied before a check-in from the same run. For each row the asset number is resolved to an
' ID first, then the asset is changed, a transaction is logged under gUserID, and only then is the
' mobile row deleted.
Imports System.Data.SqlClient

Namespace ZenlaRixBusinessFramework.DatabaseConfiguration

    'The members of clsGeneralMethods that work through clsDatabaseFunctions
    Partial Public Class clsGeneralMethods

        ''' <summary>
        ''' Marks the asset checked out and stores its due-back date (the check-out screens call this
        ''' before logging the check-out; check-in clears the flag itself).
        ''' </summary>
        Public Shared Function SaveDateCheckedOut(ByVal lngAssetID As Long, ByVal dateDueBack As Date) As Boolean
            ' The checked-out flag is set whatever happens; the Boolean returned comes only from
            ' the due-back update that follows.
            clseaAsset.Update(lngAssetID, New SqlParameter("@AssetIsCheckedOut", True))
            Return clsDatabaseFunctions.AssetUpdateDateDueBack(lngAssetID, dateDueBack)
        End Function

        ''' <summary>
        ''' Applies what the mobiles uploaded to the eaMobile* tables: asset check-outs and check-ins
        ''' (oldest scan first), moves, disposals, maintenance and audits, the way the consumable ones
        ''' are applied: the asset, a transaction by mobile, then the mobile row is deleted. A row whose
        ''' asset (or location) is not found stays.
        ''' </summary>
        Public Shared Sub RunAllFromMobileSynchs()
            ' Looked up once and used as the reason for every transaction below, except disposals
            ' that carry their own ReasonID.
            Dim lngReasonID As Long = FindReasonID("No Reason")
            ' One handler covers all six loops, so any exception ends the whole run and is only
            ' logged. Rows already deleted stay applied, while the failing row and every later
            ' one, in any table, remain for the next call.
            Try
                ' Sorting by scan time applies check-outs in the order they were scanned.
                Dim dsOut As DataSet = returnSQLDataset("SELECT MobileCheckOutID, ContactID, MobileCheckOutAssetNo, MobileCheckOutDueDate, MobileCheckOutScannedDate FROM eaMobileCheckOut ORDER BY MobileCheckOutScannedDate", "eaMobileCheckOut")
                For Each drOut As DataRow In dsOut.Tables(0).Rows
                    ' Trim strips padding from the scanned number. A result of zero or less means
                    ' no asset matched, and Continue For skips the delete, so the row is retried
                    ' on each later run.
                    Dim lngAssetID As Long = clsDatabaseFunctions.AssetGetID(Trim(CStr(drOut.Item("MobileCheckOutAssetNo"))))
                    If lngAssetID <= 0 Then Continue For
                    ' A null ContactID becomes 0, and that value is used both for the contact type
                    ' lookup and as the contact ID.
                    Dim lngContactID As Long = If(IsDBNull(drOut.Item("ContactID")), 0, CLng(drOut.Item("ContactID")))
                    Dim intSiteID, intLocationID As Integer
                    ' Called before the flag update, and the location it yields is what the
                    ' transaction records. CInt throws OverflowException for IDs beyond the
                    ' Integer range, which ends the run through the outer handler.
                    clseaAsset.GetPreviousLocation(CInt(lngAssetID), intSiteID, intLocationID)
                    clseaAsset.Update(lngAssetID, New SqlParameter("@AssetIsCheckedOut", True))
                    ' The due-back date is written only when the mobile supplied one; otherwise
                    ' the stored date is left as it was.
                    If Not IsDBNull(drOut.Item("MobileCheckOutDueDate")) Then clsDatabaseFunctions.AssetUpdateDateDueBack(lngAssetID, CDate(drOut.Item("MobileCheckOutDueDate")))
                    ' CStr on a null scan date throws InvalidCastException, so such a row ends the
                    ' run instead of being skipped.
                    Dim strNotes As String = "Item was Checked Out at " & CStr(drOut.Item("MobileCheckOutScannedDate")) & " - by mobile"
                    ' The transaction is dated Now, the time of this run, and the scan time
                    ' survives only inside the notes text.
                    clsDatabaseFunctions.TransactionInsert(clsDatabaseFunctions.getTransactionTypeID(3), Now, 0, intLocationID, lngAssetID, gUserID, lngReasonID, strNotes, 0, 0, "", "", clsxContacts.GetTypeByID(lngContactID), lngContactID, Nothing)
                    ' Deleting last keeps the row if any earlier step threw.
                    clsDatabaseFunctions.MobileCheckOutDelete(CLng(drOut.Item("MobileCheckOutID")))
                Next

                Dim dsIn As DataSet = returnSQLDataset("SELECT * FROM eaMobileCheckIn ORDER BY MobileCheckInScannedDate", "eaMobileCheckIn")
                For Each drIn As DataRow In dsIn.Tables(0).Rows
                    Dim lngAssetID As Long = clsDatabaseFunctions.AssetGetID(Trim(CStr(drIn.Item("MobileCheckInAssetNo"))))
                    If lngAssetID <= 0 Then Continue For
                    Dim intSiteID, intLocationID As Integer
                    clseaAsset.GetPreviousLocation(CInt(lngAssetID), intSiteID, intLocationID)
                    ' Clears the same flag that check-out sets.
                    clseaAsset.Update(lngAssetID, New SqlParameter("@AssetIsCheckedOut", False))
                    Dim strNotes As String = "Item was Checked In at " & CStr(drIn.Item("MobileCheckInScannedDate")) & " - by mobile"
                    ' Here the previous location goes in the argument position that check-outs
                    ' leave as 0. No contact is read from the row, so the contact is
                    ' gDefaultContactID with an empty type.
                    clsDatabaseFunctions.TransactionInsert(clsDatabaseFunctions.getTransactionTypeID(4), Now, intLocationID, 0, lngAssetID, gUserID, lngReasonID, strNotes, 0, 0, "", "", "", gDefaultContactID, Nothing)
                    clsDatabaseFunctions.MobileCheckInDelete(CLng(drIn.Item("MobileCheckInID")))
                Next

                For Each drMove As DataRow In clsDatabaseFunctions.MobileMoveGetDataset("").Tables(0).Rows
                    Dim lngAssetID As Long = clsDatabaseFunctions.AssetGetID(Trim(CStr(drMove.Item("eaMobileMoveAssetNo"))))
                    Dim lngNewSiteID As Long = clseaSite.GetID(CStr(drMove.Item("eaMobileMoveSiteCode")))
                    ' The location code is resolved against the site ID just found.
                    Dim lngNewLocationID As Long = clsDatabaseFunctions.LocationGetID(CStr(drMove.Item("eaMobileMoveLocationCode")), lngNewSiteID)
                    ' Both the asset and the destination must be found; a move to an unknown
                    ' location is left in the table.
                    If lngAssetID <= 0 OrElse lngNewLocationID <= 0 Then Continue For
                    Dim intSiteID, intLocationID As Integer
                    ' Called before LocationID changes, so the first note names where the asset
                    ' was.
                    clseaAsset.GetPreviousLocation(CInt(lngAssetID), intSiteID, intLocationID)
                    clseaAsset.Update(lngAssetID, New SqlParameter("@LocationID", lngNewLocationID))
                    Dim strNotes As String = "Move from " & clseaSite.GetSiteName(intSiteID) & " at " & clseaLocation.GetLocationName(intLocationID) & " - by mobile"
                    ' Two move transactions are logged for each row, one noting the origin and one
                    ' the destination, both with the same location arguments.
                    clsDatabaseFunctions.TransactionInsert(clsDatabaseFunctions.getTransactionTypeID(TransactionTypes.ttMove), Now, lngNewLocationID, intLocationID, lngAssetID, gUserID, lngReasonID, strNotes, 0, 0, "", "", "", gDefaultContactID, Nothing)
                    strNotes = "Move To " & clseaSite.GetSiteName(lngNewSiteID) & " at " & clseaLocation.GetLocationName(lngNewLocationID) & " - by mobile"
                    clsDatabaseFunctions.TransactionInsert(clsDatabaseFunctions.getTransactionTypeID(TransactionTypes.ttMove), Now, lngNewLocationID, intLocationID, lngAssetID, gUserID, lngReasonID, strNotes, 0, 0, "", "", "", gDefaultContactID, Nothing)
                    clsDatabaseFunctions.MobileMoveDelete(CLng(drMove.Item("eaMobileMoveID")))
                Next

                For Each drDispose As DataRow In clsDatabaseFunctions.MobileDisposeGetDataset().Tables(0).Rows
                    Dim lngAssetID As Long = clsDatabaseFunctions.AssetGetID(Trim(CStr(drDispose.Item("MobileDisposeAssetNo"))))
                    If lngAssetID <= 0 Then Continue For
                    clsDatabaseFunctions.AssetDispose(lngAssetID)
                    ' A null ReasonID falls back to the reason looked up at the start.
                    Dim lngDisposeReasonID As Long = If(IsDBNull(drDispose.Item("ReasonID")), lngReasonID, CLng(drDispose.Item("ReasonID")))
                    ' Now is joined into the text in the current culture's date format.
                    clsDatabaseFunctions.TransactionInsert(clsDatabaseFunctions.getTransactionTypeID(6), Now, 0, 0, lngAssetID, gUserID, lngDisposeReasonID, "Asset Disposed on " & Now & " - by mobile", 0, 0, "", "", "", gDefaultContactID, Nothing)
                    clsDatabaseFunctions.MobileDisposeDelete(CLng(drDispose.Item("MobileDisposeID")))
                Next

                For Each drMaintenance As DataRow In clsDatabaseFunctions.MobileMaintenanceGetDataset().Tables(0).Rows
                    Dim lngAssetID As Long = clsDatabaseFunctions.AssetGetID(Trim(CStr(drMaintenance.Item("MobileMaintenanceAssetNo"))))
                    If lngAssetID <= 0 Then Continue For
                    Dim lngContactID As Long = If(IsDBNull(drMaintenance.Item("ContactID")), 0, CLng(drMaintenance.Item("ContactID")))
                    ' The completion date, or Now when it is missing, becomes both the transaction
                    ' date and the dd/MM/yyyy prefix of the notes.
                    Dim dtCompleted As Date = If(IsDBNull(drMaintenance.Item("MobileMaintenanceCompletionDate")), Now, CDate(drMaintenance.Item("MobileMaintenanceCompletionDate")))
                    ' The condition is changed only when the mobile sent one.
                    If Not IsDBNull(drMaintenance.Item("ConditionID")) Then clseaAsset.Update(lngAssetID, New SqlParameter("@ConditionID", CLng(drMaintenance.Item("ConditionID"))))
                    ' With no notes, the text is the date followed by " -  - by mobile".
                    Dim strNotes As String = Format(dtCompleted, "dd/MM/yyyy") & " - " & If(IsDBNull(drMaintenance.Item("MobileMaintenanceNotes")), "", CStr(drMaintenance.Item("MobileMaintenanceNotes"))) & " - by mobile"
                    clsDatabaseFunctions.TransactionInsert(clsDatabaseFunctions.getTransactionTypeID(enumTransactionTypes.AssetToMaintenance), dtCompleted, 0, 0, lngAssetID, gUserID, lngReasonID, strNotes, 0, 0, "", "", clsxContacts.GetTypeByID(lngContactID), lngContactID, Nothing)
                    clsDatabaseFunctions.MobileMaintenanceDelete(CLng(drMaintenance.Item("MobileMaintenanceID")))
                Next

                For Each drAudit As DataRow In clsDatabaseFunctions.MobileAuditGetDataset().Tables(0).Rows
                    Dim lngAssetID As Long = clsDatabaseFunctions.AssetGetID(Trim(CStr(drAudit.Item("MobileAuditAssetNo"))))
                    ' The location is resolved before the asset check and is not tested itself, so
                    ' an audit is logged with whatever ID this lookup returns.
                    Dim lngLocationID As Long = clsDatabaseFunctions.LocationGetID(CStr(drAudit.Item("MobileAuditLocationCode")), clseaSite.GetID(CStr(drAudit.Item("MobileAuditSiteCode"))))
                    If lngAssetID <= 0 Then Continue For
                    Dim strNotes As String = "Audit at " & CStr(drAudit.Item("MobileAuditSiteCode")) & " " & CStr(drAudit.Item("MobileAuditLocationCode")) & " Qty: " & CStr(drAudit.Item("MobileAuditQty")) & " - by mobile"
                    ' The transaction type comes from the row's own MobileAuditTypeID rather than
                    ' a fixed code, and the found location fills both location arguments.
                    clsDatabaseFunctions.TransactionInsert(clsDatabaseFunctions.getTransactionTypeID(CLng(drAudit.Item("MobileAuditTypeID"))), Now, lngLocationID, lngLocationID, lngAssetID, gUserID, lngReasonID, strNotes, 0, 0, "", "", "", gDefaultContactID, Nothing)
                    clsDatabaseFunctions.MobileAuditDelete(CLng(drAudit.Item("MobileAuditID")))
                Next
            Catch ex As Exception
                ' Only the exception message is logged, prefixed with the method name.
                LogError("RunAllFromMobileSynchs " & ex.Message)
            End Try
        End Sub

    End Class

End Namespace

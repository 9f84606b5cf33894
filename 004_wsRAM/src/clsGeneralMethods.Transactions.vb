Imports System.Data.SqlClient

Namespace ZenlaRixBusinessFramework.DatabaseConfiguration

    'The members of clsGeneralMethods that work through clsDatabaseFunctions
    Partial Public Class clsGeneralMethods

        ''' <summary>
        ''' Marks the asset checked out and stores its due-back date (the check-out screens call this
        ''' before logging the check-out; check-in clears the flag itself).
        ''' </summary>
        Public Shared Function SaveDateCheckedOut(ByVal lngAssetID As Long, ByVal dateDueBack As Date) As Boolean
            clseaAsset.Update(lngAssetID, New SqlParameter("@AssetIsCheckedOut", True))
            Return clsDatabaseFunctions.AssetUpdateDateDueBack(lngAssetID, dateDueBack)
        End Function

        ''' <summary>
        ''' Applies the asset check-outs and check-ins uploaded by the mobiles, oldest scan first, the
        ''' way the consumable ones are applied: the asset flag, a transaction by mobile, then the
        ''' mobile row is deleted. A row whose asset is not found stays for the grid.
        ''' </summary>
        Public Shared Sub RunAllFromMobileSynchs()
            Dim lngReasonID As Long = FindReasonID("No Reason")
            Try
                Dim dsOut As DataSet = returnSQLDataset("SELECT MobileCheckOutID, ContactID, MobileCheckOutAssetNo, MobileCheckOutDueDate, MobileCheckOutScannedDate FROM eaMobileCheckOut ORDER BY MobileCheckOutScannedDate", "eaMobileCheckOut")
                For Each drOut As DataRow In dsOut.Tables(0).Rows
                    Dim lngAssetID As Long = clsDatabaseFunctions.AssetGetID(Trim(CStr(drOut.Item("MobileCheckOutAssetNo"))))
                    If lngAssetID <= 0 Then Continue For
                    Dim lngContactID As Long = If(IsDBNull(drOut.Item("ContactID")), 0, CLng(drOut.Item("ContactID")))
                    Dim intSiteID, intLocationID As Integer
                    clseaAsset.GetPreviousLocation(CInt(lngAssetID), intSiteID, intLocationID)
                    clseaAsset.Update(lngAssetID, New SqlParameter("@AssetIsCheckedOut", True))
                    If Not IsDBNull(drOut.Item("MobileCheckOutDueDate")) Then clsDatabaseFunctions.AssetUpdateDateDueBack(lngAssetID, CDate(drOut.Item("MobileCheckOutDueDate")))
                    Dim strNotes As String = "Item was Checked Out at " & CStr(drOut.Item("MobileCheckOutScannedDate")) & " - by mobile"
                    clsDatabaseFunctions.TransactionInsert(clsDatabaseFunctions.getTransactionTypeID(3), Now, 0, intLocationID, lngAssetID, gUserID, lngReasonID, strNotes, 0, 0, "", "", clsxContacts.GetTypeByID(lngContactID), lngContactID, Nothing)
                    nonquerySQL("DELETE FROM eaMobileCheckOut WHERE MobileCheckOutID = " & CLng(drOut.Item("MobileCheckOutID")))
                Next

                Dim dsIn As DataSet = returnSQLDataset("SELECT * FROM eaMobileCheckIn ORDER BY MobileCheckInScannedDate", "eaMobileCheckIn")
                For Each drIn As DataRow In dsIn.Tables(0).Rows
                    Dim lngAssetID As Long = clsDatabaseFunctions.AssetGetID(Trim(CStr(drIn.Item("MobileCheckInAssetNo"))))
                    If lngAssetID <= 0 Then Continue For
                    Dim intSiteID, intLocationID As Integer
                    clseaAsset.GetPreviousLocation(CInt(lngAssetID), intSiteID, intLocationID)
                    clseaAsset.Update(lngAssetID, New SqlParameter("@AssetIsCheckedOut", False))
                    Dim strNotes As String = "Item was Checked In at " & CStr(drIn.Item("MobileCheckInScannedDate")) & " - by mobile"
                    clsDatabaseFunctions.TransactionInsert(clsDatabaseFunctions.getTransactionTypeID(4), Now, intLocationID, 0, lngAssetID, gUserID, lngReasonID, strNotes, 0, 0, "", "", "", gDefaultContactID, Nothing)
                    nonquerySQL("DELETE FROM eaMobileCheckIn WHERE MobileCheckInID = " & CLng(drIn.Item("MobileCheckInID")))
                Next
            Catch ex As Exception
                LogError("RunAllFromMobileSynchs " & ex.Message)
            End Try
        End Sub

    End Class

End Namespace

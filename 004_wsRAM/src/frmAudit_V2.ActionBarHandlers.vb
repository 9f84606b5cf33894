' Handles the audit form's explorer-bar actions, group switches, print-preview setup and tag-read
' button. Item clicks are dispatched on the item's key. Most actions walk the ticked "Selected"
' rows of dgEnteredItems and call a database or discrepancy helper for each row. They then reload
' the grid with the filter string for the matching group. The form's site, location and location
' ID fields scope the database calls. Print actions set strPrintText before showing the preview
' dialog, and the dialog's Load handler reads it back for the title.
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinExplorerBar
Imports Infragistics.Win.UltraWinGrid

Partial Public Class frmAudit_V2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Branches on the clicked item's key, and unmatched keys do nothing. An exception in any
    ''' branch is caught at the end and shown, so rows handled before a failure inside a loop stay
    ''' processed.
    ''' </summary>
    Private Sub UltraExplorerBar1_ItemClick(sender As Object, e As ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            Dim CurrentAction As String = e.Item.Key
            Select Case CurrentAction
                Case "New Audit"

                    ' Site is checked before location, so when both are empty only the site
                    ' message appears.
                    If String.IsNullOrEmpty(m_strSite) Then
                        MessageBox.Show("You have not select a site. Please select a site.", "Select Site", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                        Exit Sub
                    End If

                    If String.IsNullOrEmpty(m_strLocation) Then
                        MessageBox.Show("You have not select a location. Please select a location.", "Select location", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                        Exit Sub
                    End If

                    ' Old missing-stock and discrepancy records for this location are deleted only
                    ' on OK, and the grids and inventory are then reloaded to show the cleared
                    ' state. On Cancel nothing is deleted, but the asset box still gets focus.
                    Dim InputMsg As MsgBoxResult = MsgBox("This will clear old data?", MsgBoxStyle.OkCancel, "Complete")
                    If InputMsg = vbOK Then
                        clsDatabaseFunctions.MissingStockDeleteByLocationID(m_intLocationID)
                        clseaDiscrepancy.DiscrepancyDeleteByLocationID(m_intLocationID)
                        PopulateMissingStock(m_strSite, m_strLocation)
                        populateDG(m_intLocationID)
                        PopulateEnteredItems("", False)
                        PopulateInventory(m_strLocation, m_strSite, "", "", "", "", "")
                        lblInstruction.Text = "Scan or enter asset number then press the enter button."
                    End If

                    With txtAsset
                        .Focus()
                    End With

                    ' Processes pending window messages before the handler returns.
                    Application.DoEvents()

                Case "Complete"

                    ' On OK, makes two passes over dg, reading each row's asset number from cell
                    ' index 2. The first pass inserts a discrepancy for every row. The second
                    ' removes each asset's missing-stock entry by its looked-up ID. After both
                    ' passes the grids reload and the export runs.
                    Dim InputMsg As MsgBoxResult = MsgBox("Completing writes to the Transaction Log?", MsgBoxStyle.OkCancel, "Complete")
                    If InputMsg = vbOK Then

                        With dg
                            For Each Row As UltraGridRow In .Rows
                                Dim v_strAssetNo As String = Row.Cells(2).Value
                                clsDatabaseFunctions.getAssetID(v_strAssetNo)


                                clseaDiscrepancy.Insert(m_intLocationID, 3, v_strAssetNo)
                            Next Row
                            For Each Row As UltraGridRow In .Rows
                                Dim v_strAssetNo As String = Row.Cells(2).Value
                                Dim v_intAssetID As Integer
                                v_intAssetID = clsDatabaseFunctions.getAssetID(v_strAssetNo)

                                ' The delete is limited to this asset ID at the current location
                                ' only.
                                clsDatabaseFunctions.MissingStockDeleteByAssetID(v_intAssetID, m_intLocationID)
                            Next Row
                        End With

                        populateDG(m_intLocationID)
                        PopulateEnteredItems("", False)
                        ExportExcel()
                    End If


                ' Marks each ticked row's asset (cell index 4) as missing at this location, then
                ' reloads with the "Missing Asset" filter so the view stays in that group.
                Case "Missing Asset"
                    With dgEnteredItems
                        For Each row As Infragistics.Win.UltraWinGrid.UltraGridRow In .Rows
                            If row.Cells("Selected").Value = True Then
                                Dim strAssetNo As String = row.Cells(4).Value
                                MarkAssetAsMissing(m_intLocationID, strAssetNo)
                            End If
                        Next row
                        PopulateEnteredItems("Missing Asset", False)
                    End With

                ' Uses the same row selection and asset column as Missing Asset, but calls the
                ' found routine, then reloads the same filter.
                Case "Asset Found"
                    With dgEnteredItems
                        For Each row As Infragistics.Win.UltraWinGrid.UltraGridRow In .Rows
                            If row.Cells("Selected").Value = True Then
                                Dim strAssetNo As String = row.Cells(4).Value
                                MarkAssetAsFound(m_intLocationID, strAssetNo)
                            End If
                        Next row
                        PopulateEnteredItems("Missing Asset", False)
                    End With

                Case "Print Missing"
                    ' Must be set before ShowDialog, because the dialog's Load handler copies it
                    ' into the document name and window title.
                    strPrintText = "Missing Asset Audit Details"
                    UltraPrintPreviewDialog1.ShowDialog()

                Case "Return Asset"
                    ' Takes no arguments, so the records it removes are chosen inside
                    ' RemoveFromDiscrepancy.
                    RemoveFromDiscrepancy()
                    PopulateEnteredItems("Wrong Location", False)

                Case "Move Here"

                    ' Overwritten with the asset number of each ticked row in turn.
                    Dim l_strAssetNo As String = ""
                    With dgEnteredItems
                        For Each row As Infragistics.Win.UltraWinGrid.UltraGridRow In .Rows
                            If row.Cells("Selected").Value = True Then
                                l_strAssetNo = row.Cells(4).Value
                                MoveToThisLocation(l_strAssetNo)
                            End If
                        Next row
                        PopulateEnteredItems("Wrong Location", False)
                    End With


                Case "Print Move"
                    strPrintText = "Move Audit Details"
                    UltraPrintPreviewDialog1.ShowDialog()

                ' For each ticked row, passes the asset number through the global variables with
                ' asset ID 0 and opens the asset edit form modally, disposing it after each row.
                ' Discrepancy removal runs once, after the loop.
                Case "New"
                    With dgEnteredItems
                        For Each row As Infragistics.Win.UltraWinGrid.UltraGridRow In .Rows
                            If row.Cells("Selected").Value = True Then
                                ApplicationVariables.gAssetNo = row.Cells(4).Value
                                ApplicationVariables.gAssetID = 0
                                Dim oForm As New frmAssetEdit()
                                oForm.ShowDialog()
                                oForm.Dispose()
                            End If
                        Next row
                    End With

                    RemoveFromDiscrepancy()
                    PopulateEnteredItems("Unknown Asset", False)

                Case "Delete"
                    RemoveFromDiscrepancy()
                    PopulateEnteredItems("Unknown Asset", False)

                Case "Print New"
                    strPrintText = "New Asset Audit Details"
                    UltraPrintPreviewDialog1.ShowDialog()

            End Select
        Catch ex As Exception
            MessageBox.Show("Error Action Bar " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Reloads the entered items with the filter for the selected group, where "Audit" uses an
    ''' empty filter. Other group keys leave the grid as it is.
    ''' </summary>
    Private Sub UltraExplorerBar1_SelectedGroupChanged(sender As System.Object, e As Infragistics.Win.UltraWinExplorerBar.GroupEventArgs) Handles UltraExplorerBar1.SelectedGroupChanged
        Dim CurrentGroup As String = e.Group.Key
        Select Case CurrentGroup
            Case "Audit"
                PopulateEnteredItems("", False)
            Case "Move"
                PopulateEnteredItems("Wrong Location", False)
            Case "Missing"
                PopulateEnteredItems("Missing Asset", False)
            Case "New Asset"
                PopulateEnteredItems("Unknown Asset", False)
        End Select
    End Sub

    ''' <summary>
    ''' Runs each time the preview opens and sets a zoom factor of 1. Any exception here is ignored,
    ''' so the preview still appears.
    ''' </summary>
    Private Sub UltraPrintPreviewDialog1_Load(sender As System.Object, e As System.EventArgs) Handles UltraPrintPreviewDialog1.Load
        Try
            UltraPrintPreviewDialog1.PreviewSettings.Zoom = 1
            UltraPrintPreviewDialog1.Document.DocumentName = strPrintText
            UltraPrintPreviewDialog1.Text = strPrintText
        Catch

        End Try
    End Sub

    ''' <summary>
    ''' The button caption works as its state. When it reads "Read Tag", the asset box is cleared
    ''' and RFID monitoring starts; any other caption asks the background worker to cancel.
    ''' CancelAsync only sends a request, and it raises InvalidOperationException when the worker
    ''' does not support cancellation, which the handler below would show.
    ''' </summary>
    Private Sub btnReadTag_Click(sender As System.Object, e As System.EventArgs) Handles btnReadTag.Click
        Try
            If btnReadTag.Text = "Read Tag" Then
                txtAsset.Text = ""
                CallRFiDMonitor()
            Else
                BackgroundWorker1.CancelAsync()
            End If
        Catch ex As Exception

            MessageBox.Show("btnReadTag_Click-" & ex.Message)
        End Try
    End Sub


End Class

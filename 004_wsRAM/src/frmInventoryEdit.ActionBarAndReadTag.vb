' Drives the inventory edit form's action bar, the RFID tag-read toggle, a months-to-years
' display, a label-clearing timer and asset auto-numbering. Action bar clicks are routed first by
' group caption, then by item caption. In every Save item, ValidateForm runs first and SaveAsset
' runs only if it passes. The Read Tag button's caption decides whether a click starts the RFID
' monitor or asks BackgroundWorker1 to cancel. The attachment grid is refreshed at the end of each
' action bar click that completes without an exception.
Imports System.Threading
Imports System.IO
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Management

Partial Public Class frmInventoryEdit
    Inherits System.Windows.Forms.Form

#Region "Variables"
#End Region

#Region "Form Methods"
    ''' <summary>
    ''' A click on an item whose group or item caption matches no case does nothing except reach the
    ''' grid refresh below.
    ''' </summary>
    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles lstbarAction.ItemClick
        Try
            Select Case e.Item.Group.Text
                Case "Consumable"
                    Select Case e.Item.Text
                        Case "Exit"
                            Me.Close()
                        Case "Save"
                            If ValidateForm() Then
                                SaveAsset()
                            End If
                    End Select
                Case "Picture"
                    Select Case e.Item.Text
                        Case "Add"
                            addPicture()
                        Case "Delete"
                            ' Both the stored picture object and the preview are cleared here, but
                            ' nothing is persisted until Save runs.
                            m_objAssetPicture = Nothing
                            pbAssetPicture.Image = Nothing
                        Case "Cancel"
                            Me.Close()
                        Case "Save"
                            If ValidateForm() Then
                                SaveAsset()
                            End If
                    End Select
                Case "Maintenance"
                    Select Case e.Item.Text
                        Case "Cancel"
                            Me.Close()
                        Case "Print History"
                            UltraPrintPreviewDialog1.ShowDialog()
                        Case "Save"
                            If ValidateForm() Then
                                SaveAsset()
                            End If
                    End Select
                Case "Transaction History"
                    Select Case e.Item.Text
                        Case "Cancel"
                            Me.Close()
                        Case "Print Transactions"
                            UltraPrintPreviewDialog2.ShowDialog()
                        Case "Save"
                            If ValidateForm() Then
                                SaveAsset()
                            End If
                    End Select
                Case "Attachment"
                    Select Case e.Item.Text
                        Case "Add"
                            ' The shared foreign ID must hold this asset's ID before the dialog
                            ' opens, so the dialog can link new attachments to this asset.
                            gAttachmentForeignID = gAssetID
                            Dim dg As New frmAssetAttachmentEdit
                            dg.ShowDialog()
                            ' The grid is reloaded after the modal dialog closes so any attachment
                            ' just added appears.
                            populateAttachmentDG()
                        Case "Delete"
                            Dim lngAnswer As Long = MsgBox("Are you sure you want to delete Attachment?", MsgBoxStyle.OkCancel, "Deleting Attachment")
                            If lngAnswer = MsgBoxResult.Ok Then
                                Try
                                    ' Cell 0 of the active row holds the attachment record ID and
                                    ' cell 2 holds the file path. The record is deleted before the
                                    ' file, so a failure on the file leaves the record already
                                    ' gone, and the inner catch reports it.
                                    clseaAssetAttachment.Delete(dgAttachment.ActiveRow.Cells(0).Value)
                                    System.IO.File.Delete(dgAttachment.ActiveRow.Cells(2).Value)
                                    populateAttachmentDG()
                                Catch ex As Exception
                                    MessageBox.Show("Error Deleteing :" & ex.Message)
                                End Try
                            End If
                        Case "View"
                            OpenFile(dgAttachment.ActiveRow.Cells(2).Value)
                        Case "Cancel"
                            Me.Close()
                        Case "Save"
                            If ValidateForm() Then
                                SaveAsset()
                            End If
                    End Select
            End Select
            ' This refresh also runs after Close and Cancel items, and any exception from it goes
            ' to the outer handler.
            populateAttachmentDG()
        Catch ex As Exception
            MessageBox.Show("Error Saving Asset " & ex.Message)
        End Try
    End Sub
#End Region

#Region "Printing"
    ''' <summary>
    ''' Fires as the preview opens, setting 100% zoom and titles. Errors are swallowed so the
    ''' preview still appears.
    ''' </summary>
    Private Sub UltraPrintPreviewDialog1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles UltraPrintPreviewDialog1.Load
        Try
            UltraPrintPreviewDialog1.PreviewSettings.Zoom = 1.0#
            UltraPrintPreviewDialog1.Document.DocumentName = "Maintenance History"
            UltraPrintPreviewDialog1.Text = "Maintenance History"
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Same setup as the maintenance preview, but titled for the transaction history.
    ''' </summary>
    Private Sub UltraPrintPreviewDialog2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles UltraPrintPreviewDialog2.Load
        Try
            UltraPrintPreviewDialog2.PreviewSettings.Zoom = 1.0#
            UltraPrintPreviewDialog2.Document.DocumentName = "Transaction History"
            UltraPrintPreviewDialog2.Text = "Transaction History"
        Catch
        End Try
    End Sub

#End Region

#Region "Read Tag"

    Private Sub btnReadTag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadTag.Click
        Try
            ' The caption acts as state. "Read Tag" means idle, so the asset number is cleared and
            ' monitoring starts; any other caption means reading is underway. CancelAsync only
            ' flags cancellation, which the worker must observe.
            If btnReadTag.Text = "Read Tag" Then
                txtAssetNo.Text = ""
                'Start Thread
                CallRFiDMonitor()
            Else
                'Stop Thread
                BackgroundWorker1.CancelAsync()
            End If

        Catch ex As Exception
            MessageBox.Show("btnReadTag_Click-" & ex.Message)
        End Try
    End Sub


    Private Sub txtPeriod_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPeriod.ValueChanged
        ' Empty input is ignored. Non-numeric input shows an error and leaves the year label as it
        ' was.
        If Not String.IsNullOrEmpty(txtPeriod.Text) Then
            If Not IsNumeric(txtPeriod.Text) Then
                MessageBox.Show("You have entered an invalid value. Please enter a numeric value (number of months)", "Invalid Value", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                Exit Sub
            Else
                ' Months are divided by 12 and the result's text is cut to its first five
                ' characters. For example, 18 gives "1.5 year(s)" and 7 gives 0.58333…, shown as
                ' "0.583 year(s)".
                lblYearConverions.Text = Mid(txtPeriod.Text / 12, 1, 5) + " year(s)"
            End If
        End If
    End Sub

#End Region

#Region "Check For Tag Timer"

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Disabling on the first tick makes the timer one-shot, so the result label clears one
        ' interval after it was enabled.
        Timer1.Enabled = False
        lblResult.Text = ""
    End Sub

#End Region

    Private Sub txtAssetNo_Leave(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtAssetNo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub btnAutoNumber_Click(sender As Object, e As EventArgs) Handles btnAutoNumber.Click

        ' A type must be chosen first, because the next number is looked up for that type.
        If cbType.Value = Nothing Then
            MessageBox.Show("Select your asset type first then get auto number..", "Auto number", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

        ' The generated number replaces whatever was typed in the asset number box.
        txtAssetNo.Text = clseaAsset.GetNextAssetNumber(cbType.Value)

    End Sub

    Private Sub txtUnit_ValueChanged(sender As Object, e As EventArgs) Handles txtUnit.ValueChanged

    End Sub
End Class

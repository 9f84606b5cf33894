' Partial form code for a check-out screen that validates check-out input, resets entry fields,
' opens a scanner dialog and switches the screen between asset and consumable modes. validateForm
' stops at the first failed rule, shows one message and returns False, so the user sees at most
' one error per attempt. The tab handler sets blnIsConsumable and refills the grid from the
' class-level m_strRegion, m_strZone, m_strLocation and m_strSite filters, so those must hold the
' wanted filter before a tab switch.
Option Explicit On
Imports System.Data.SqlClient
Imports ZenlaRixBusinessFramework
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinTabControl
Imports TelraLor.BusinessLogicHS

Partial Public Class frmCheckOut_V2
    Inherits System.Windows.Forms.Form

    ' Consumables 

    Private Function validateForm(blnIsConsumables As Boolean) As Boolean

        ' Starts as True, and each failed check sets False and exits at once, so only passing
        ' every check returns True.
        validateForm = True
        Try
            ' Rejects a zero value, no value, or no active row in the combo as "no person
            ' selected".
            If Me.cbCheckedOutTo.Value = 0 Or Me.cbCheckedOutTo.Value = Nothing Or Me.cbCheckedOutTo.ActiveRow Is Nothing Then
                validateForm = False
                MessageBox.Show(Me, "Must Select someone to check out to ", "Validation Error")
                Exit Function
            End If

            If Me.calDateDue.Value Is DBNull.Value Then
                validateForm = False
                MessageBox.Show(Me, "Must Select a Date ", "Validation Error")
                Exit Function
            End If

            ' Quantity is checked only in consumables mode: a blank box or "abc" returns False
            ' while "5" passes, and non-consumable check-outs add no rules here.
            If blnIsConsumables = True Then
                'don't validate the serial and other text fields

                If String.IsNullOrEmpty(Me.txtQty.Text) Then
                    validateForm = False
                    MessageBox.Show(Me, "Must Enter a quantity. ", "Validation Error")
                    Exit Function
                Else
                    If IsNumeric(Me.txtQty.Text) = False Then
                        validateForm = False
                        MessageBox.Show(Me, "Must Enter a Numeric Quantity Value. ", "Validation Error")
                        Exit Function
                    End If
                End If

            Else
                'non consumables

            End If
        Catch ex As Exception
            ' An exception during the checks counts as a failure, so the caller is not told to
            ' proceed.
            validateForm = False
            MessageBox.Show(Me, "Error Validate Form: " & ex.Message)
            LogError("frmCheckOut - validateForm:" & ex.Message)
        End Try

    End Function

    Private Sub ClearFields()
        Try


            ' The due date resets to the current date and time rather than to an empty value, so
            ' the date check will pass after a reset.
            Me.calDateDue.Value = System.DateTime.Now 'set to today
            Me.txtNotes.Text = ""
            Me.txtQty.Text = ""

            ' Also clears the class-level search text, not just the visible fields.
            strSearchData = ""

        Catch ex As Exception
            LogError("frmCheckOut - ClearFields:" & ex.Message)
        End Try

    End Sub

    Private Sub btnScanCheckOut_Click(sender As System.Object, e As System.EventArgs) Handles btnScanCheckOut.Click
        Dim frmScanner As Form
        ' LCase makes the match case-insensitive, so "Office Relocation" also gets
        ' frmCheckOutscanner, and every other customer gets frmAutoCheckInOut.
        If LCase(g_strCustomer) = "office relocation" Then
            frmScanner = New frmCheckOutscanner
        Else
            frmScanner = New frmAutoCheckInOut(False)
            frmScanner.WindowState = FormWindowState.Normal

        End If


        ' ShowDialog is modal, so Dispose runs only after the scanner window closes.
        frmScanner.ShowDialog()
        frmScanner.Dispose()

    End Sub

    ''' <summary>
    ''' Purpose: Validate changing tabs when user selects tabs along the top
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tabControl_ActiveTabChanged(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinTabControl.ActiveTabChangedEventArgs) Handles tabControl.ActiveTabChanged

        Try


            ' Keys other than "Assets" and "Consumables" leave the screen unchanged.
            Select Case tabControl.ActiveTab.Key

                Case "Assets"
                    'show button 
                    lblqty.Visible = False
                    txtQty.Visible = False
                    btnSelect.Visible = True
                    btnClear.Visible = True
                    UltraExplorerBar1.Groups(0).Selected = True
                    blnIsConsumable = False

                    chkIsCheckedOut.Enabled = True

                    ' Asset mode filters by the serial number and description boxes and honours
                    ' the checked-out checkbox.
                    PopulateDG(m_strRegion, m_strZone, m_strLocation, m_strSite, txtSerialNo.Text, "", "", "", txtDescription.Text, chkIsCheckedOut.Checked, False)
                Case "Consumables"

                    lblqty.Visible = True
                    txtQty.Visible = True
                    btnSelect.Visible = False
                    btnClear.Visible = False

                    UltraExplorerBar1.Groups(1).Selected = True
                    blnIsConsumable = True

                    chkIsCheckedOut.Enabled = False
                    ' Consumables mode passes an empty serial filter and disables the checkbox,
                    ' yet still passes its current checked state.
                    PopulateDGConsumables(m_strRegion, m_strZone, m_strLocation, m_strSite, "", "", "", "", txtDescription.Text, chkIsCheckedOut.Checked, False)

            End Select
        Catch ex As Exception
            ' Errors here are only shown to the user, not passed to LogError as in the other
            ' methods.
            MessageBox.Show("Error Changing Active tab: " & ex.Message)
        End Try

    End Sub

End Class

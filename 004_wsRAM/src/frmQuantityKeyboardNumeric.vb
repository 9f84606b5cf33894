''' <summary>
''' Touch keypad that asks how many of a scanned item are taken or returned (SRM check in/out).
''' Scanning the same barcode again adds one. Quantity holds the entry when the dialog returns OK.
''' A non-zero available quantity is the most that may be entered.
''' </summary>
Public Class frmQuantityKeyboardNumeric

    ''' <summary>
    ''' Digit buttons, backspace, clear and repeat scans all edit one text box, which is checked
    ''' only when Enter is pressed. The constructor fills the box with the default and stores the
    ''' barcode and limit, Load opens a scanner when one is set up, and closing the form releases
    ''' it.
    ''' </summary>
    Private m_strBarcode As String
    Private m_intAvailableQty As Integer

    Private WithEvents m_scScanner1 As clsOPOS

    Public Property Quantity As Integer

    ''' <summary>
    ''' An intAvailableQty of zero or less means no upper limit, and the label keeps its designer
    ''' text.
    ''' </summary>
    Public Sub New(ByVal strDescription As String, ByVal strBarcode As String, ByVal intDefaultQty As Integer, ByVal intAvailableQty As Integer)

        InitializeComponent()

        m_strBarcode = strBarcode
        m_intAvailableQty = intAvailableQty
        txtDescription.Text = strDescription
        txtQuantity.Text = CStr(intDefaultQty)
        If intAvailableQty > 0 Then lblAvailable.Text = "Available: " & intAvailableQty
    End Sub

#Region "Scanner"
    ''' <summary>
    ''' Setting the field to Nothing makes any later call skip the body, and errors from Disable or
    ''' Unload are swallowed.
    ''' </summary>
    Public Sub UnloadScanner()
        Try
            If m_scScanner1 IsNot Nothing Then
                m_scScanner1.Disable()
                m_scScanner1.Unload()
                m_scScanner1 = Nothing
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub m_scScanner1_BarcodeScanned(ByVal strBarcodeData As String) Handles m_scScanner1.BarcodeScanned
        ' The scanner raises its event on its own thread.
        If Me.InvokeRequired Then
            ' Calls this same handler again on the UI thread with the same data, and this call
            ' returns at once.
            Me.BeginInvoke(New Action(Of String)(AddressOf m_scScanner1_BarcodeScanned), strBarcodeData)
            Exit Sub
        End If
        If strBarcodeData = m_strBarcode Then
            Dim intQty As Integer = 0
            ' Empty or non-numeric text counts as zero, so a scan over an empty box gives "1".
            If IsNumeric(txtQuantity.Text) Then intQty = CInt(txtQuantity.Text)
            txtQuantity.Text = CStr(intQty + 1)
        End If
    End Sub
#End Region

    Private Sub frmQuantityKeyboardNumeric_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' A blank value or "-" means no scanner. Load errors are ignored, so the keypad still
            ' works without one.
            If Not String.IsNullOrEmpty(g_strScanner1) AndAlso g_strScanner1 <> "-" Then
                m_scScanner1 = New clsOPOS(1)
                m_scScanner1.Load(500)
            End If
        Catch ex As Exception
        End Try
        txtQuantity.Focus()
        txtQuantity.SelectAll()
    End Sub

    Private Sub frmQuantityKeyboardNumeric_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        UnloadScanner()
    End Sub

    Private Sub AddDigit(ByVal strDigit As String)
        ' The default value is replaced by the first key pressed.
        If txtQuantity.SelectionLength = txtQuantity.Text.Length Then txtQuantity.Text = ""
        txtQuantity.Text = txtQuantity.Text & strDigit
        ' The caret moves to the end so the next key appends instead of replacing.
        txtQuantity.SelectionStart = txtQuantity.Text.Length
    End Sub

    Private Sub btnDigit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn0.Click, btn1.Click, btn2.Click, btn3.Click, btn4.Click, btn5.Click, btn6.Click, btn7.Click, btn8.Click, btn9.Click
        ' The button caption is the digit appended, so captions must stay "0" to "9".
        AddDigit(CType(sender, Button).Text)
    End Sub

    Private Sub btnBSPC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBSPC.Click
        If Not String.IsNullOrEmpty(txtQuantity.Text) Then
            ' Drops the last character, so "12" becomes "1" and "1" becomes "".
            txtQuantity.Text = Mid(txtQuantity.Text, 1, txtQuantity.Text.Length - 1)
            txtQuantity.SelectionStart = txtQuantity.Text.Length
        End If
    End Sub

    Private Sub btnCLEAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCLEAR.Click
        txtQuantity.Text = ""
    End Sub

    Private Sub btnEnter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnter.Click
        ' OrElse keeps CInt off non-numeric text. "" and "0" are rejected here, and with 2
        ' available, "3" fails the next check.
        If Not IsNumeric(txtQuantity.Text) OrElse CInt(txtQuantity.Text) <= 0 Then
            MessageBox.Show("Enter a quantity.")
            Exit Sub
        End If
        If m_intAvailableQty > 0 AndAlso CInt(txtQuantity.Text) > m_intAvailableQty Then
            MessageBox.Show("Only " & m_intAvailableQty & " available.")
            Exit Sub
        End If

        ' Quantity is set only on this path, so after Cancel it keeps its earlier value.
        Quantity = CInt(txtQuantity.Text)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class

''' <summary>
''' Shows a quantity dialog for one asset code and returns its result through shared globals:
''' g_intQuantity holds the accepted quantity, or 0 after Cancel, and g_strAssetCode takes a
''' different scanned code. Each constructor stores the asset code and the starting quantity. On
''' Load, a 10 ms timer moves focus to the quantity box, each configured scanner is created and
''' loaded, and an optional timer starts. OK, qualifying scans and the optional timer all go through
''' AcceptAction, which releases the scanners before it stores the quantity and closes the form.
''' </summary>
Public Class frmQuantity

    'Timer used to set the focus to the quantity edit control
    Private WithEvents m_tmr As New Timer

    ''' <summary>
    ''' Code this dialog was opened for; a scan that equals it counts one more unit instead of
    ''' closing the dialog.
    ''' </summary>
    Private m_strAssetCode As String

    'Timer used to make the form close if inactive
    Private WithEvents m_tmrCloseForm As New Timer

    'Database connection
    Private m_SQLConnection As SqlClient.SqlConnection
    ''' <summary>
    ''' True only when the first constructor opened the connection, so FormClosing closes only
    ''' connections this form owns; a connection passed to the second constructor stays open.
    ''' </summary>
    Private m_blnCloseConnection As Boolean


    'Scanners
    Private WithEvents scScanner1 As clsOPOS
    ''' <summary>
    ''' Each scanner is created in Load only when its setting is non-empty and not "-"; every later
    ''' call repeats that test because otherwise the field is still Nothing.
    ''' </summary>
    Private WithEvents scScanner2 As clsOPOS

#Region "Scanner process"
    Private Sub scScanner1_BarcodeScanned(ByVal strBarcodeData As String) Handles scScanner1.BarcodeScanned
        ReceivedData(strBarcodeData, 1)
    End Sub

    Private Sub scScanner2_BarcodeScanned(ByVal strBarcodeData As String) Handles scScanner2.BarcodeScanned
        ReceivedData(strBarcodeData, 2)
    End Sub

    ''' <summary>
    ''' Handles one scan from scanner 1 or 2, disabling that scanner first so no second scan arrives
    ''' mid-handling. Example: with quantity 3, a scan equal to the asset code makes it 4 and
    ''' re-enables the scanner; a scan "#7" sets the quantity to 7 and accepts; any other code is
    ''' stored in g_strAssetCode and accepted with the current quantity.
    ''' </summary>
    Private Sub ReceivedData(ByVal strReceivedData As String, ByVal intScanner As Integer)
        Try
            'Disable the scanner
            If intScanner = 1 Then
                If Not String.IsNullOrEmpty(g_strScanner1) AndAlso g_strScanner1 <> "-" Then
                    scScanner1.Disable()
                End If
            ElseIf intScanner = 2 Then
                If Not String.IsNullOrEmpty(g_strScanner2) AndAlso g_strScanner2 <> "-" Then
                    scScanner2.Disable()
                End If
            End If

            'Process the received data
            If Not String.IsNullOrEmpty(strReceivedData) Then
                ' Only the first character is tested, so everything after a leading "#" becomes
                ' the quantity, even text equal to the asset code.
                If Mid(strReceivedData, 1, 1) = "#" Then
                    '# symbol is added to skip the duplicated control
                    txtQuantity.Value = Mid(strReceivedData, 2)
                    AcceptAction()
                ElseIf strReceivedData = m_strAssetCode Then
                    'The same asset code as new data will increment the quantity
                    Dim intQuantity As Integer = CType(txtQuantity.Value, Integer)
                    ' A quantity that cannot convert to Integer throws here, and the Catch below
                    ' enables the scanner again.
                    txtQuantity.Value = intQuantity + 1

                    'Enable the scanner
                    If intScanner = 1 Then
                        If Not String.IsNullOrEmpty(g_strScanner1) AndAlso g_strScanner1 <> "-" Then
                            scScanner1.Enable()
                        End If
                    ElseIf intScanner = 2 Then
                        If Not String.IsNullOrEmpty(g_strScanner2) AndAlso g_strScanner2 <> "-" Then
                            scScanner2.Enable()
                        End If
                    End If
                Else
                    'Return the data
                    g_strAssetCode = strReceivedData
                    ' A different code ends the dialog, so the caller reads both g_strAssetCode
                    ' and g_intQuantity.
                    AcceptAction()
                End If
            End If
        Catch ex As Exception
            'Enable the scanner again so the dialog keeps taking scans
            Try
                If intScanner = 1 Then
                    If Not String.IsNullOrEmpty(g_strScanner1) AndAlso g_strScanner1 <> "-" Then
                        scScanner1.Enable()
                    End If
                ElseIf intScanner = 2 Then
                    If Not String.IsNullOrEmpty(g_strScanner2) AndAlso g_strScanner2 <> "-" Then
                        scScanner2.Enable()
                    End If
                End If
            Catch
            End Try
        End Try
    End Sub
#End Region

    Public Sub New(ByVal strAssetCode As String, ByVal intDefaultValue As Integer)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_strAssetCode = strAssetCode
        txtQuantity.Value = intDefaultValue

        m_blnCloseConnection = True
        m_SQLConnection = New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
        m_SQLConnection.Open()
    End Sub

    Public Sub New(ByVal SQLConnection As SqlClient.SqlConnection, ByVal strAssetCode As String, ByVal intDefaultValue As Integer)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_strAssetCode = strAssetCode
        txtQuantity.Value = intDefaultValue

        m_blnCloseConnection = False
        m_SQLConnection = SQLConnection
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        ' The caller reads 0 after Cancel because no quantity was accepted.
        g_intQuantity = 0

        m_tmr.Dispose()

        ' Each scanner is released in its own Try, so a failure on the first still lets the second
        ' unload and the form close.
        Try
            If Not String.IsNullOrEmpty(g_strScanner1) AndAlso g_strScanner1 <> "-" Then
                scScanner1.Disable()
                scScanner1.Unload()
            End If
        Catch ex As Exception

        End Try
        Try
            If Not String.IsNullOrEmpty(g_strScanner2) AndAlso g_strScanner2 <> "-" Then
                scScanner2.Disable()
                scScanner2.Unload()
            End If
        Catch ex As Exception

        End Try
        Close()
    End Sub

    Private Sub frmQuantity_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The timer is stopped first so it cannot call AcceptAction while the form is closing.
        m_tmrCloseForm.Enabled = False
        If m_blnCloseConnection Then
            m_SQLConnection.Close()
            m_SQLConnection.Dispose()
        End If
    End Sub

    Private Sub frmQuantity_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' The short delay lets the form finish showing before m_tmr_Tick focuses txtQuantity.
        m_tmr.Interval = 10
        m_tmr.Enabled = True

        'Instantiate the scanner
        If Not String.IsNullOrEmpty(g_strScanner1) AndAlso g_strScanner1 <> "-" Then
            scScanner1 = New clsOPOS(1)
            scScanner1.Load(500)
        End If
        If Not String.IsNullOrEmpty(g_strScanner2) AndAlso g_strScanner2 <> "-" Then
            scScanner2 = New clsOPOS(2)
            scScanner2.Load(500)
        End If

        'If CloseFormLoseConnectionInterval configured then start the close form timer
        If IsNumeric(g_strCloseFormInterval) AndAlso CInt(g_strCloseFormInterval) > 0 Then
            m_tmrCloseForm.Interval = CInt(g_strCloseFormInterval)
            m_tmrCloseForm.Enabled = True
        End If
    End Sub

    Private Sub m_tmr_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_tmr.Tick
        ' Runs once: the timer disables itself, then selects the quantity so typed digits replace
        ' it.
        m_tmr.Enabled = False
        txtQuantity.Focus()
        txtQuantity.SelectAll()
        Application.DoEvents()
    End Sub

    Private Sub AcceptAction()
        Try
            If Not String.IsNullOrEmpty(g_strScanner1) AndAlso g_strScanner1 <> "-" Then
                scScanner1.Disable()
                scScanner1.Unload()
            End If
        Catch ex As Exception

        End Try
        Try
            If Not String.IsNullOrEmpty(g_strScanner2) AndAlso g_strScanner2 <> "-" Then
                scScanner2.Disable()
                scScanner2.Unload()
            End If
        Catch ex As Exception

        End Try
        ' The quantity is stored only after both scanners are released.
        g_intQuantity = CType(txtQuantity.Value, Integer)
        Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        AcceptAction()
    End Sub

    Private Sub btnKeyboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKeyboard.Click

        Dim frmKeyboard As frmKeyboardNumeric

        ' TopMost is dropped so the keyboard dialog can appear above this form, and it is restored
        ' once that dialog closes.
        Me.TopMost = False

        frmKeyboard = New frmKeyboardNumeric(Nothing)
        frmKeyboard.ShowDialog()
        frmKeyboard.Dispose()

        ' An empty keyboard result leaves the current quantity unchanged.
        If Not String.IsNullOrEmpty(g_strKeyboardData) Then
            txtQuantity.Text = g_strKeyboardData
        End If

        Me.TopMost = True
        Application.DoEvents()
    End Sub

    Private Sub m_tmrCloseForm_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_tmrCloseForm.Tick
        ' Stopping the timer makes it fire at most once; when the interval elapses, the current
        ' quantity is accepted as if OK were pressed.
        m_tmrCloseForm.Enabled = False
        AcceptAction()
    End Sub
End Class

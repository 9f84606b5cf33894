''' <summary>
''' An on-screen alphanumeric keyboard dialog that edits the text in txtText through button clicks
''' and ends with an OK or Cancel DialogResult. A table of KeyboardKey records maps each button's
''' numeric Tag to the strings it shows and types under the four Shift/Caps combinations, and GetKey
''' finds a record by that ID. Every key click goes through butKeypad_Click, which handles the
''' editing keys itself and otherwise inserts GetChar's string at the caret, replacing any
''' selection. The Shift and Caps check boxes are shared state: the two Shift boxes mirror each
''' other, and any change relabels the tagged buttons through SetShiftMode. Prompt, Value and
''' IsPassword can be set through constructors or properties, and Value carries the edited text
''' back.
''' </summary>
Public Class frmKeypadAlpha

    ''' <summary>
    ''' One key of the layout: its ID (matching a button's Tag), whether clicking it types text, and
    ''' the string for each Shift/Caps combination.
    ''' </summary>
    Private Structure KeyboardKey
        Public intKeyID As Integer
        Public blnOutputsChar As Boolean
        Public strNormal As String
        Public strShift As String
        Public strCaps As String
        Public strShiftCaps As String

        ''' <summary>
        ''' For keys that look and type the same in every mode, such as Esc or the numeric pad
        ''' digits, the one string fills all four slots.
        ''' </summary>
        Public Sub New(ByVal intKeyID As Integer, ByVal blnOutputsChar As Boolean, ByVal strNormal As String)
            Me.intKeyID = intKeyID
            Me.blnOutputsChar = blnOutputsChar
            Me.strNormal = strNormal
            Me.strShift = strNormal
            Me.strCaps = strNormal
            Me.strShiftCaps = strNormal
        End Sub

        ''' <summary>
        ''' For symbol keys Caps Lock has no effect, so the Caps slots copy the unshifted and
        ''' shifted strings; for example "1"/"!" still gives "!" with Shift and Caps both on.
        ''' </summary>
        Public Sub New(ByVal intKeyID As Integer, ByVal blnOutputsChar As Boolean, ByVal strNormal As String, ByVal strShift As String)
            Me.intKeyID = intKeyID
            Me.blnOutputsChar = blnOutputsChar
            Me.strNormal = strNormal
            Me.strShift = strShift
            Me.strCaps = strNormal
            Me.strShiftCaps = strShift
        End Sub

        ''' <summary>
        ''' For letters, Shift and Caps each give upper case and both together cancel out, as in
        ''' "q","Q","Q","q".
        ''' </summary>
        Public Sub New(ByVal intKeyID As Integer, ByVal blnOutputsChar As Boolean, ByVal strNormal As String, ByVal strShift As String, ByVal strCaps As String, ByVal strShiftCaps As String)
            Me.intKeyID = intKeyID
            Me.blnOutputsChar = blnOutputsChar
            Me.strNormal = strNormal
            Me.strShift = strShift
            Me.strCaps = strCaps
            Me.strShiftCaps = strShiftCaps
        End Sub

        ''' <summary>
        ''' Picks one of the four stored strings from the two flags; the four tests together cover
        ''' every Boolean combination.
        ''' </summary>
        Public Function GetChar(ByVal blnShifted As Boolean, ByVal blnCapsLock As Boolean) As String
            If blnShifted = False AndAlso blnCapsLock = False Then Return strNormal
            If blnShifted = True AndAlso blnCapsLock = False Then Return strShift
            If blnShifted = False AndAlso blnCapsLock = True Then Return strCaps
            If blnShifted = True AndAlso blnCapsLock = True Then Return strShiftCaps

            Return Nothing
        End Function
    End Structure

    ''' <summary>
    ''' IDs run 0 to 92 and are looked up by value, not by array position. Entries with
    ''' blnOutputsChar False only serve as labels: clicking them types nothing unless the click
    ''' handler matches the button itself.
    ''' </summary>
    Private m_akkKeys() As KeyboardKey = {
        New KeyboardKey(0, False, "Esc"), New KeyboardKey(1, False, "F1"), New KeyboardKey(2, False, "F2"), New KeyboardKey(3, False, "F3"), New KeyboardKey(4, False, "F4"), New KeyboardKey(5, False, "F5"), New KeyboardKey(6, False, "F6"), New KeyboardKey(7, False, "F7"), New KeyboardKey(8, False, "F8"), New KeyboardKey(9, False, "F9"), New KeyboardKey(10, False, "F10"), New KeyboardKey(11, False, "F11"), New KeyboardKey(12, False, "F12"), New KeyboardKey(13, False, "Prt Sc"), New KeyboardKey(14, False, "Del"),
        New KeyboardKey(15, True, "`", "~"), New KeyboardKey(16, True, "1", "!"), New KeyboardKey(17, True, "2", "@"), New KeyboardKey(18, True, "3", "#"), New KeyboardKey(19, True, "4", "$"), New KeyboardKey(20, True, "5", "%"), New KeyboardKey(21, True, "6", "^"), New KeyboardKey(22, True, "7", "&"), New KeyboardKey(23, True, "8", "*"), New KeyboardKey(24, True, "9", "("), New KeyboardKey(25, True, "0", ")"), New KeyboardKey(26, True, "-", "_"), New KeyboardKey(27, True, "=", "+"), New KeyboardKey(28, False, "←"), New KeyboardKey(29, False, "⇥"),
        New KeyboardKey(30, True, "q", "Q", "Q", "q"), New KeyboardKey(31, True, "w", "W", "W", "w"), New KeyboardKey(32, True, "e", "E", "E", "e"), New KeyboardKey(33, True, "r", "R", "R", "r"), New KeyboardKey(34, True, "t", "T", "T", "t"), New KeyboardKey(35, True, "y", "Y", "Y", "y"), New KeyboardKey(36, True, "u", "U", "U", "u"), New KeyboardKey(37, True, "i", "I", "I", "i"), New KeyboardKey(38, True, "o", "O", "O", "o"), New KeyboardKey(39, True, "p", "P", "P", "p"), New KeyboardKey(40, True, "[", "{"), New KeyboardKey(41, True, "]", "}"), New KeyboardKey(42, True, "\", "|"),
        New KeyboardKey(43, False, "Caps"), New KeyboardKey(44, True, "a", "A", "A", "a"), New KeyboardKey(45, True, "s", "S", "S", "s"), New KeyboardKey(46, True, "d", "D", "D", "d"), New KeyboardKey(47, True, "f", "F", "F", "f"), New KeyboardKey(48, True, "g", "G", "G", "g"), New KeyboardKey(49, True, "h", "H", "H", "h"), New KeyboardKey(50, True, "j", "J", "J", "j"), New KeyboardKey(51, True, "k", "K", "K", "k"), New KeyboardKey(52, True, "l", "L", "L", "l"), New KeyboardKey(53, True, ";", ":"), New KeyboardKey(54, True, "'", """"), New KeyboardKey(55, False, "↩ Enter"),
        New KeyboardKey(56, False, "SHIFT"), New KeyboardKey(57, True, "z", "Z", "Z", "z"), New KeyboardKey(58, True, "x", "X", "X", "x"), New KeyboardKey(59, True, "c", "C", "C", "c"), New KeyboardKey(60, True, "v", "V", "V", "v"), New KeyboardKey(61, True, "b", "B", "B", "b"), New KeyboardKey(62, True, "n", "N", "N", "n"), New KeyboardKey(63, True, "m", "M", "M", "m"), New KeyboardKey(64, True, ",", "<"), New KeyboardKey(65, True, ".", ">"), New KeyboardKey(66, True, "/", "?"), New KeyboardKey(67, False, "SHIFT"),
        New KeyboardKey(68, False, "ctrl"), New KeyboardKey(69, False, ""), New KeyboardKey(70, False, "alt"), New KeyboardKey(71, True, " "), New KeyboardKey(72, False, "alt"), New KeyboardKey(73, False, ""), New KeyboardKey(74, False, ""), New KeyboardKey(75, False, "ctrl"),
        New KeyboardKey(76, False, "Num Lock"), New KeyboardKey(77, True, "/"), New KeyboardKey(78, True, "*"), New KeyboardKey(79, True, "-"),
        New KeyboardKey(80, True, "7"), New KeyboardKey(81, True, "8"), New KeyboardKey(82, True, "9"), New KeyboardKey(83, True, "+"),
        New KeyboardKey(84, True, "4"), New KeyboardKey(85, True, "5"), New KeyboardKey(86, True, "6"),
        New KeyboardKey(87, True, "1"), New KeyboardKey(88, True, "2"), New KeyboardKey(89, True, "3"), New KeyboardKey(90, False, "ENT"),
        New KeyboardKey(91, True, "0"), New KeyboardKey(92, True, ".")}

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Writes the label directly, so unlike the Prompt property it leaves the form height as
    ''' designed.
    ''' </summary>
    Public Sub New(ByVal strPrompt As String)
        MyBase.New()
        InitializeComponent()
        lblPrompt.Text = strPrompt
    End Sub

    ''' <summary>
    ''' Sets the text without selecting it, unlike the Value property setter.
    ''' </summary>
    Public Sub New(ByVal strPrompt As String, ByVal strValue As String)
        MyBase.New()
        InitializeComponent()
        lblPrompt.Text = strPrompt
        txtText.Text = strValue
    End Sub

    Public Sub New(ByVal strPrompt As String, ByVal blnIsPassword As Boolean)
        MyBase.New()
        InitializeComponent()
        lblPrompt.Text = strPrompt
        txtText.UseSystemPasswordChar = blnIsPassword
    End Sub

    ''' <summary>
    ''' Backed directly by the text box's UseSystemPasswordChar, so characters are masked while it
    ''' is True.
    ''' </summary>
    Public Property IsPassword() As Boolean
        Get
            Return txtText.UseSystemPasswordChar
        End Get
        Set(ByVal blnIsPassword As Boolean)
            txtText.UseSystemPasswordChar = blnIsPassword
        End Set
    End Property

    Public Property Value() As String
        Get
            Return txtText.Text
        End Get
        Set(ByVal value As String)
            txtText.Text = value
            txtText.SelectAll()
        End Set
    End Property

    Public Property Prompt() As String
        Get
            Return lblPrompt.Text
        End Get
        Set(ByVal value As String)
            lblPrompt.Text = value
            If String.IsNullOrEmpty(value) Then
                Me.Height = 326
            Else
                Me.Height = 355
            End If
        End Set
    End Property

    ''' <summary>
    ''' Backspace, Delete, Enter and Escape are recognised by reference; every other handled button
    ''' is resolved through its Tag. The Shift and Caps check boxes have their own handlers.
    ''' </summary>
    Private Sub butKeypad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles but15.Click, butTab.Click, but16.Click, but17.Click, but18.Click, but19.Click, but20.Click, but21.Click, but22.Click, but23.Click, but24.Click, but25.Click, but26.Click, but27.Click, butBackspace.Click, but30.Click, but31.Click, but32.Click, but33.Click, but34.Click, but35.Click, but36.Click, but37.Click, but38.Click, but39.Click, but40.Click, but41.Click, but42.Click, but44.Click, but45.Click, but46.Click, but47.Click, but48.Click, but49.Click, but50.Click, but51.Click, but52.Click, but53.Click, but54.Click, butEnter.Click, but57.Click, but58.Click, but59.Click, but60.Click, but61.Click, but62.Click, but63.Click, but64.Click, but65.Click, but66.Click, but71.Click, butDelete.Click, butEscape.Click

        Dim butKeypad As Button = CType(sender, Button)
        Dim strCharToOutput As String
        ' The caret position is read before any edit because each Text assignment below resets the
        ' selection, which is why SelectionStart is put back after every change.
        Dim intStart As Integer = txtText.SelectionStart

        ' Any click restores the text box's normal Window background colour.
        txtText.BackColor = Color.FromKnownColor(KnownColor.Window)

        If butKeypad Is butBackspace Then
            ' With a selection, Backspace deletes it; otherwise it deletes the character before
            ' the caret, so "abc" with the caret at 2 becomes "ac" with the caret at 1. At
            ' position 0 with no selection nothing happens.
            If intStart > 0 OrElse txtText.SelectionLength > 0 Then
                If txtText.SelectionLength > 0 Then
                    txtText.Text = txtText.Text.Remove(intStart, txtText.SelectionLength)
                    txtText.SelectionStart = intStart
                ElseIf txtText.SelectionStart > 0 Then
                    txtText.Text = txtText.Text.Remove(intStart - 1, 1)
                    txtText.SelectionStart = intStart - 1
                End If
            End If
        ElseIf butKeypad Is butDelete Then
            ' Delete does nothing while Shift is checked. Otherwise it removes the selection or
            ' the character after the caret: "abc" with the caret at 1 becomes "ac", caret still
            ' at 1; at the end of the text nothing is removed.
            If chkLShift.Checked = False Then
                If intStart < txtText.Text.Length Then
                    If txtText.SelectionLength > 0 Then
                        txtText.Text = txtText.Text.Remove(intStart, txtText.SelectionLength)
                        txtText.SelectionStart = intStart
                    Else
                        txtText.Text = txtText.Text.Remove(intStart, 1)
                        txtText.SelectionStart = intStart
                    End If
                End If
            End If
        ElseIf butKeypad Is butEnter Then
            ' Setting DialogResult on a modally shown form closes it and returns that result to
            ' the caller.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        ElseIf butKeypad Is butEscape Then
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Else
            ' CInt fails on a Tag that is not numeric. An ID missing from the table gets the -1
            ' record with blnOutputsChar False, so nothing is typed.
            Dim kk As KeyboardKey = GetKey(CInt(butKeypad.Tag))
            If kk.blnOutputsChar = True Then
                strCharToOutput = kk.GetChar(chkLShift.Checked, chkCaps.Checked)
                ' Typed text replaces the current selection, and the caret collapses to where the
                ' selection began.
                If txtText.SelectionLength > 0 Then
                    txtText.Text = txtText.Text.Remove(intStart, txtText.SelectionLength)
                    txtText.SelectionStart = intStart
                    txtText.SelectionLength = 0
                End If
                ' Inserts at the caret and moves the caret past the inserted text: "ac" with the
                ' caret at 1 plus "b" gives "abc" with the caret at 2.
                txtText.Text = txtText.Text.Substring(0, intStart) & strCharToOutput & txtText.Text.Substring(intStart)
                txtText.SelectionStart = intStart + strCharToOutput.Length
            End If
        End If

        ' Focus returns to the text box after each click so the caret stays visible and physical
        ' typing keeps working.
        txtText.Focus()
    End Sub

    ''' <summary>
    ''' Setting chkRShift fires its handler, which writes the same value back to chkLShift; that
    ''' raises no further change, so the mirroring stops there, though SetShiftMode runs twice.
    ''' Shift stays latched after a key is typed until it is unchecked.
    ''' </summary>
    Private Sub chkLShift_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLShift.CheckedChanged
        chkRShift.Checked = chkLShift.Checked
        SetShiftMode(chkLShift.Checked, chkCaps.Checked)
        txtText.Focus()
    End Sub

    Private Sub chkRShift_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRShift.CheckedChanged
        chkLShift.Checked = chkRShift.Checked
        SetShiftMode(chkRShift.Checked, chkCaps.Checked)
        txtText.Focus()
    End Sub

    ''' <summary>
    ''' Caps only relabels; the typed character is read from the check boxes at click time in
    ''' butKeypad_Click.
    ''' </summary>
    Private Sub chkCaps_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCaps.CheckedChanged
        SetShiftMode(chkLShift.Checked, chkCaps.Checked)
        txtText.Focus()
    End Sub

    Private Sub SetShiftMode(ByVal blnShifted As Boolean, ByVal blnCapsLock As Boolean)

        ' Only controls placed directly on the form are visited, so buttons inside containers keep
        ' their labels.
        For Each Ctl As Object In Me.Controls
            If TypeOf Ctl Is Button Then
                Dim but As Button = CType(Ctl, Button)
                If but.Tag Is Nothing Then Continue For
                ' Buttons with no Tag or a non-numeric Tag are skipped, and the intKeyID test
                ' skips the -1 record returned for IDs not in the table.
                If IsNumeric(but.Tag) = True Then
                    Dim kk As KeyboardKey = GetKey(CInt(but.Tag))
                    If kk.intKeyID >= 0 Then
                        ' A single "&" in button text is taken as a mnemonic marker and not drawn,
                        ' so it is doubled to show a literal ampersand.
                        If kk.GetChar(blnShifted, blnCapsLock) = "&" Then
                            but.Text = "&&"
                        Else
                            but.Text = kk.GetChar(blnShifted, blnCapsLock)
                        End If
                    End If
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Linear search that returns the first record with the ID; an unknown ID yields a record with
    ''' ID -1, no output and an empty label, which callers test for.
    ''' </summary>
    Private Function GetKey(ByVal intKeyID As Integer) As KeyboardKey
        For Each kk As KeyboardKey In m_akkKeys
            If kk.intKeyID = intKeyID Then
                Return kk
            End If
        Next

        Return New KeyboardKey(-1, False, "")
    End Function

    Private Sub frmKeypadAlpha_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    Private Sub txtText_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtText.KeyPress
        ' The physical Enter key accepts the dialog like the on-screen Enter; marking it handled
        ' keeps the carriage return from reaching the text box.
        If CStr(e.KeyChar) = Chr(13) Then
            e.Handled = True
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub
End Class

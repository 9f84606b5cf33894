''' <summary>
''' A full-screen style on-screen keyboard form that builds a text string from button presses and
''' hands it back through the shared variable g_strKeyboardData when ENTER is pressed. Every
''' character key appends a fixed character to the end of txtData, and CLEAR and backspace edit that
''' same box, so the text box holds the only working copy of the input. The SYMBOLS button switches
''' between a letter layout and a symbol layout by showing one group of buttons and hiding the
''' other, using its own caption to remember which layout is current. The digit, space, clear, enter
''' and toggle buttons are never hidden by either layout routine, so they stay usable in both modes.
''' </summary>
Public Class frmKeyboard

    ''' <summary>
    ''' Takes the text to start editing with, so a caller can pass an existing value and the user
    ''' can edit it instead of retyping it.
    ''' </summary>
    Sub New(ByVal strData As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' This must come after InitializeComponent because txtData is created there, and assigning
        ' it earlier would fail; an empty or Nothing string just leaves the box empty.
        txtData.Text = strData

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub btnCLEAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCLEAR.Click
        ' Empties the whole entry in one step, unlike backspace, which removes only one character
        ' per click.
        txtData.Text = ""
    End Sub

    ''' <summary>
    ''' Finishes entry: copies the edited text out and then closes the form.
    ''' </summary>
    Private Sub btnENTER_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnENTER.Click
        ' This is the only place the form writes its result out, so closing the form any other way
        ' leaves g_strKeyboardData as it was before the form opened, as far as this form is
        ' concerned.
        g_strKeyboardData = txtData.Text
        ' The copy is taken before Close so the value stored is the text as it stood when ENTER
        ' was pressed.
        Me.Close()
    End Sub

    Private Sub btnSPACE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSPACE.Click
        ' Appends a single space at the end; like every key here it ignores the caret position in
        ' the text box and always adds to the end of the text.
        txtData.Text = txtData.Text & " "
    End Sub

    Private Sub btn1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn1.Click
        ' The digit handlers 0 to 9 each append their own digit; these buttons are not touched by
        ' the layout routines, so numbers can be typed in either layout.
        txtData.Text = txtData.Text & "1"
    End Sub

    Private Sub btn2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn2.Click
        txtData.Text = txtData.Text & "2"
    End Sub

    Private Sub btn3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn3.Click
        txtData.Text = txtData.Text & "3"
    End Sub


    Private Sub btn4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn4.Click
        txtData.Text = txtData.Text & "4"
    End Sub

    Private Sub btn5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn5.Click
        txtData.Text = txtData.Text & "5"
    End Sub

    Private Sub btn6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn6.Click
        txtData.Text = txtData.Text & "6"
    End Sub

    Private Sub btn7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn7.Click
        txtData.Text = txtData.Text & "7"
    End Sub

    Private Sub btn8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn8.Click
        txtData.Text = txtData.Text & "8"
    End Sub

    Private Sub btn9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn9.Click
        txtData.Text = txtData.Text & "9"
    End Sub

    Private Sub btn0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn0.Click
        txtData.Text = txtData.Text & "0"
    End Sub

    ''' <summary>
    ''' Deletes the last character of the entry, whatever the caret position in the box.
    ''' </summary>
    Private Sub btnBSPC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBSPC.Click
        ' The guard keeps the length passed to Mid from going negative; on an empty box Length - 1
        ' would be -1, which Mid rejects, so an empty box is simply left alone.
        If Not String.IsNullOrEmpty(txtData.Text) Then
            ' Mid is 1-based here, so it keeps characters 1 through Length - 1; for "AB1" the
            ' length is 3, Mid(text, 1, 2) gives "AB", and for a single "A" the length 0 gives an
            ' empty string.
            Dim str As String = Mid(txtData.Text, 1, txtData.Text.Length - 1)
            txtData.Text = str
        End If
    End Sub

    ''' <summary>
    ''' Each letter handler appends an upper-case letter; the form has no shift or lower-case key,
    ''' so typed letters are always upper case.
    ''' </summary>
    Private Sub btnQ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQ.Click
        txtData.Text = txtData.Text & "Q"
    End Sub

    Private Sub btnW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnW.Click
        txtData.Text = txtData.Text & "W"
    End Sub

    Private Sub btnE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnE.Click
        txtData.Text = txtData.Text & "E"
    End Sub

    Private Sub btnR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnR.Click
        txtData.Text = txtData.Text & "R"
    End Sub

    Private Sub btnT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnT.Click
        txtData.Text = txtData.Text & "T"
    End Sub

    Private Sub btnY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnY.Click
        txtData.Text = txtData.Text & "Y"
    End Sub

    Private Sub btnU_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnU.Click
        txtData.Text = txtData.Text & "U"
    End Sub

    Private Sub btnI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnI.Click
        txtData.Text = txtData.Text & "I"
    End Sub

    Private Sub btnO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnO.Click
        txtData.Text = txtData.Text & "O"
    End Sub

    Private Sub btnP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnP.Click
        txtData.Text = txtData.Text & "P"
    End Sub

    Private Sub btnA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnA.Click
        txtData.Text = txtData.Text & "A"
    End Sub

    Private Sub btnS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnS.Click
        txtData.Text = txtData.Text & "S"
    End Sub

    Private Sub btnD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnD.Click
        txtData.Text = txtData.Text & "D"
    End Sub

    Private Sub btnF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF.Click
        txtData.Text = txtData.Text & "F"
    End Sub

    Private Sub btnG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnG.Click
        txtData.Text = txtData.Text & "G"
    End Sub

    Private Sub btnH_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnH.Click
        txtData.Text = txtData.Text & "H"
    End Sub

    Private Sub btnJ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnJ.Click
        txtData.Text = txtData.Text & "J"
    End Sub

    Private Sub btnK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnK.Click
        txtData.Text = txtData.Text & "K"
    End Sub

    Private Sub btnL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnL.Click
        txtData.Text = txtData.Text & "L"
    End Sub

    Private Sub btnZ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZ.Click
        txtData.Text = txtData.Text & "Z"
    End Sub

    Private Sub btnX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnX.Click
        txtData.Text = txtData.Text & "X"
    End Sub

    Private Sub btnC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnC.Click
        txtData.Text = txtData.Text & "C"
    End Sub

    Private Sub btnV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnV.Click
        txtData.Text = txtData.Text & "V"
    End Sub

    Private Sub btnB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnB.Click
        txtData.Text = txtData.Text & "B"
    End Sub

    Private Sub btnN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnN.Click
        txtData.Text = txtData.Text & "N"
    End Sub

    Private Sub btnM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnM.Click
        txtData.Text = txtData.Text & "M"
    End Sub

    ''' <summary>
    ''' The numbered symbol keys 1 to 30 each append one fixed punctuation character; they are only
    ''' visible while the symbol layout is shown.
    ''' </summary>
    Private Sub btnSym1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSym1.Click
        txtData.Text = txtData.Text & "~"
    End Sub

    Private Sub btnSym2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSym2.Click
        txtData.Text = txtData.Text & "!"
    End Sub

    Private Sub btnSym3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSym3.Click
        txtData.Text = txtData.Text & "@"
    End Sub

    Private Sub btnSym4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSym4.Click
        txtData.Text = txtData.Text & "#"
    End Sub

    Private Sub btnSym5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSym5.Click
        txtData.Text = txtData.Text & "$"
    End Sub

    Private Sub btnSym6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSym6.Click
        txtData.Text = txtData.Text & "%"
    End Sub

    Private Sub btnSym7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSym7.Click
        txtData.Text = txtData.Text & "^"
    End Sub

    Private Sub btnSym8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSym8.Click
        txtData.Text = txtData.Text & "&"
    End Sub

    Private Sub btnSym9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSym9.Click
        txtData.Text = txtData.Text & "*"
    End Sub

    Private Sub btnSym10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSym10.Click
        txtData.Text = txtData.Text & "_"
    End Sub

    Private Sub btnSym11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSym11.Click
        txtData.Text = txtData.Text & "/"
    End Sub

    Private Sub btnSym12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSym12.Click
        ' A backslash needs no escaping in a Visual Basic string literal, so this appends exactly
        ' one backslash character.
        txtData.Text = txtData.Text & "\"
    End Sub

    Private Sub btnSym13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSym13.Click
        txtData.Text = txtData.Text & "("
    End Sub

    Private Sub btnSym14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSym14.Click
        txtData.Text = txtData.Text & ")"
    End Sub

    Private Sub btnSym15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSym15.Click
        txtData.Text = txtData.Text & "{"
    End Sub

    Private Sub btnSym16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSym16.Click
        txtData.Text = txtData.Text & "}"
    End Sub

    Private Sub btnSym17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSym17.Click
        txtData.Text = txtData.Text & "["
    End Sub

    Private Sub btnSym18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSym18.Click
        txtData.Text = txtData.Text & "]"
    End Sub

    Private Sub btnSym19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSym19.Click
        txtData.Text = txtData.Text & "<"
    End Sub

    Private Sub btnSym20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSym20.Click
        txtData.Text = txtData.Text & ">"
    End Sub

    Private Sub btnSym21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSym21.Click
        ' In Visual Basic a doubled quote inside a string literal stands for one quote character,
        ' so this appends a single double-quote mark.
        txtData.Text = txtData.Text & """"
    End Sub

    Private Sub btnSym22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSym22.Click
        ' The apostrophe inside the quotes is string data, not the start of a comment, so a single
        ' ' is appended.
        txtData.Text = txtData.Text & "'"
    End Sub

    Private Sub btnSym23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSym23.Click
        txtData.Text = txtData.Text & "+"
    End Sub

    Private Sub btnSym24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSym24.Click
        txtData.Text = txtData.Text & "-"
    End Sub

    Private Sub btnSym25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSym25.Click
        txtData.Text = txtData.Text & "="
    End Sub

    Private Sub btnSym26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSym26.Click
        txtData.Text = txtData.Text & ":"
    End Sub

    Private Sub btnSym27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSym27.Click
        txtData.Text = txtData.Text & ";"
    End Sub

    Private Sub btnSym28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSym28.Click
        txtData.Text = txtData.Text & ","
    End Sub

    Private Sub btnSym29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSym29.Click
        txtData.Text = txtData.Text & "."
    End Sub

    Private Sub btnSym30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSym30.Click
        txtData.Text = txtData.Text & "?"
    End Sub

    ''' <summary>
    ''' Switches between the letter and symbol layouts; the current mode is not kept in a field but
    ''' read back from the button's caption.
    ''' </summary>
    Private Sub btnSYMBOLS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSYMBOLS.Click
        ' The comparison is against the exact caption "SYMBOLS", so any other caption takes the
        ' Else branch. The caption names the layout a click will switch to, not the one currently
        ' shown: it reads "ALPHA" while the symbols are visible.
        If btnSYMBOLS.Text = "SYMBOLS" Then
            ' The caption is changed before the buttons are swapped; both branches keep the
            ' caption and the visible group in step, which the next click relies on.
            btnSYMBOLS.Text = "ALPHA"
            ShowSymbols()
        Else
            btnSYMBOLS.Text = "SYMBOLS"
            ShowAlhpa()
        End If
    End Sub

    ''' <summary>
    ''' Shows the letter layout: makes all 26 letter buttons and backspace visible and hides all 30
    ''' symbol buttons, so the two groups can share screen space.
    ''' </summary>
    Private Sub ShowAlhpa()
        btnA.Visible = True
        btnB.Visible = True
        btnC.Visible = True
        btnD.Visible = True
        btnE.Visible = True
        btnF.Visible = True
        btnG.Visible = True
        btnH.Visible = True
        btnI.Visible = True
        btnJ.Visible = True
        btnK.Visible = True
        btnL.Visible = True
        btnM.Visible = True
        btnN.Visible = True
        btnO.Visible = True
        btnP.Visible = True
        btnQ.Visible = True
        btnR.Visible = True
        btnS.Visible = True
        btnT.Visible = True
        btnU.Visible = True
        btnV.Visible = True
        btnW.Visible = True
        btnX.Visible = True
        btnY.Visible = True
        btnZ.Visible = True
        ' Backspace belongs to the letter group, so it can only be used while the letter layout is
        ' shown.
        btnBSPC.Visible = True


        ' Hiding every symbol key here is what keeps the layout consistent no matter which layout
        ' was shown before, since this routine sets every button in both groups explicitly.
        btnSym1.Visible = False
        btnSym2.Visible = False
        btnSym3.Visible = False
        btnSym4.Visible = False
        btnSym5.Visible = False
        btnSym6.Visible = False
        btnSym7.Visible = False
        btnSym8.Visible = False
        btnSym9.Visible = False
        btnSym10.Visible = False
        btnSym11.Visible = False
        btnSym12.Visible = False
        btnSym13.Visible = False
        btnSym14.Visible = False
        btnSym15.Visible = False
        btnSym16.Visible = False
        btnSym17.Visible = False
        btnSym18.Visible = False
        btnSym19.Visible = False
        btnSym20.Visible = False
        btnSym21.Visible = False
        btnSym22.Visible = False
        btnSym23.Visible = False
        btnSym24.Visible = False
        btnSym25.Visible = False
        btnSym26.Visible = False
        btnSym27.Visible = False
        btnSym28.Visible = False
        btnSym29.Visible = False
        btnSym30.Visible = False
    End Sub

    ''' <summary>
    ''' The mirror image of ShowAlhpa: hides the letters and backspace and shows the 30 symbol keys;
    ''' any key added to one routine needs the opposite setting in the other or it will stay visible
    ''' in the wrong layout.
    ''' </summary>
    Private Sub ShowSymbols()
        btnA.Visible = False
        btnB.Visible = False
        btnC.Visible = False
        btnD.Visible = False
        btnE.Visible = False
        btnF.Visible = False
        btnG.Visible = False
        btnH.Visible = False
        btnI.Visible = False
        btnJ.Visible = False
        btnK.Visible = False
        btnL.Visible = False
        btnM.Visible = False
        btnN.Visible = False
        btnO.Visible = False
        btnP.Visible = False
        btnQ.Visible = False
        btnR.Visible = False
        btnS.Visible = False
        btnT.Visible = False
        btnU.Visible = False
        btnV.Visible = False
        btnW.Visible = False
        btnX.Visible = False
        btnY.Visible = False
        btnZ.Visible = False
        ' Backspace is hidden with the letters, so characters typed in the symbol layout can only
        ' be removed after switching back or by using CLEAR.
        btnBSPC.Visible = False

        ' Every symbol key is shown explicitly, matching the 30 handlers above one to one.
        btnSym1.Visible = True
        btnSym2.Visible = True
        btnSym3.Visible = True
        btnSym4.Visible = True
        btnSym5.Visible = True
        btnSym6.Visible = True
        btnSym7.Visible = True
        btnSym8.Visible = True
        btnSym9.Visible = True
        btnSym10.Visible = True
        btnSym11.Visible = True
        btnSym12.Visible = True
        btnSym13.Visible = True
        btnSym14.Visible = True
        btnSym15.Visible = True
        btnSym16.Visible = True
        btnSym17.Visible = True
        btnSym18.Visible = True
        btnSym19.Visible = True
        btnSym20.Visible = True
        btnSym21.Visible = True
        btnSym22.Visible = True
        btnSym23.Visible = True
        btnSym24.Visible = True
        btnSym25.Visible = True
        btnSym26.Visible = True
        btnSym27.Visible = True
        btnSym28.Visible = True
        btnSym29.Visible = True
        btnSym30.Visible = True
    End Sub

    ''' <summary>
    ''' Always starts in the letter layout whatever visibility the designer gave each button, so the
    ''' visible keys match a caption of "SYMBOLS", which the toggle expects on its first click.
    ''' </summary>
    Private Sub frmKeyboard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ShowAlhpa()
    End Sub
End Class

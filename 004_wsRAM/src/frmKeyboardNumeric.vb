''' <summary>
''' Shows an on-screen numeric keypad that builds a digit string in txtData and hands the result to
''' shared globals when Enter is pressed. The constructor that takes a DataSet turns on a live
''' lookup of the asset description. The other constructor sets the title and description text
''' instead. Each digit or backspace press updates the text, processes pending UI messages, and then
''' runs the lookup. Enter stores the raw text and a parsed quantity in g_strKeyboardData and
''' g_intQuantity before closing.
''' </summary>
Public Class frmKeyboardNumeric

    ''' <summary>
    ''' Source for the lookup; when it is Nothing, the form acts as a plain keypad and
    ''' SearchDescription does nothing.
    ''' </summary>
    Private m_dsAssets As DataSet

    Public Sub New(dsAsset As DataSet)

        InitializeComponent()
        m_dsAssets = dsAsset
    End Sub

    ''' <summary>
    ''' Prompt as the title and the item's name in the description box (SRM check in/out).
    ''' </summary>
    Public Sub New(strPrompt As String, strDescription As String)

        InitializeComponent()
        Me.Text = strPrompt
        txtDescription.Text = strDescription
    End Sub

    Private Sub frmKeyboardNumeric_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The default prompt appears only when there is no asset lookup and the second constructor
        ' supplied no description.
        If m_dsAssets Is Nothing AndAlso String.IsNullOrEmpty(txtDescription.Text) Then txtDescription.Text = "Enter Quantity"
        txtData.Focus()
    End Sub

    Private Sub btn1_Click(sender As System.Object, e As System.EventArgs) Handles btn1.Click
        txtData.Text = txtData.Text + "1"
        ' Processes pending messages so the new digit repaints before the lookup filters the view.
        Application.DoEvents()
        SearchDescription(txtData.Text)

    End Sub

    Private Sub btn2_Click(sender As System.Object, e As System.EventArgs) Handles btn2.Click
        txtData.Text = txtData.Text + "2"
        Application.DoEvents()
        SearchDescription(txtData.Text)

    End Sub

    Private Sub btn3_Click(sender As System.Object, e As System.EventArgs) Handles btn3.Click
        txtData.Text = txtData.Text + "3"
        Application.DoEvents()
        SearchDescription(txtData.Text)

    End Sub

    Private Sub btn4_Click(sender As System.Object, e As System.EventArgs) Handles btn4.Click
        txtData.Text = txtData.Text + "4"
        Application.DoEvents()
        SearchDescription(txtData.Text)

    End Sub

    Private Sub btn5_Click(sender As System.Object, e As System.EventArgs) Handles btn5.Click
        txtData.Text = txtData.Text + "5"
        Application.DoEvents()
        SearchDescription(txtData.Text)

    End Sub

    Private Sub btn6_Click(sender As System.Object, e As System.EventArgs) Handles btn6.Click
        txtData.Text = txtData.Text + "6"
        Application.DoEvents()
        SearchDescription(txtData.Text)

    End Sub

    Private Sub btn7_Click(sender As System.Object, e As System.EventArgs) Handles btn7.Click
        txtData.Text = txtData.Text + "7"
        Application.DoEvents()
        SearchDescription(txtData.Text)

    End Sub

    Private Sub btn8_Click(sender As System.Object, e As System.EventArgs) Handles btn8.Click
        txtData.Text = txtData.Text + "8"
        Application.DoEvents()
        SearchDescription(txtData.Text)

    End Sub

    Private Sub btn9_Click(sender As System.Object, e As System.EventArgs) Handles btn9.Click
        txtData.Text = txtData.Text + "9"
        Application.DoEvents()
        SearchDescription(txtData.Text)

    End Sub

    Private Sub btn0_Click(sender As System.Object, e As System.EventArgs) Handles btn0.Click
        txtData.Text = txtData.Text + "0"
        Application.DoEvents()
        SearchDescription(txtData.Text)

    End Sub

    Private Sub btnBSPC_Click(sender As System.Object, e As System.EventArgs) Handles btnBSPC.Click
        If Not String.IsNullOrEmpty(txtData.Text) Then
            Dim strData As String
            ' Drops the last character, so "123" becomes "12"; the empty check matters because Mid
            ' rejects a negative length.
            strData = Mid(txtData.Text, 1, txtData.Text.Length - 1)
            txtData.Text = strData
            Application.DoEvents()

            SearchDescription(txtData.Text)
        End If

    End Sub

    Private Sub btnEnter_Click(sender As System.Object, e As System.EventArgs) Handles btnEnter.Click
        g_strKeyboardData = txtData.Text

        ' Reset first so a failed or empty parse never leaves a quantity from an earlier entry.
        g_intQuantity = 0
        ' Empty input leaves 0; CInt turns "42" into 42, and text too large for an Integer also
        ' leaves 0.
        If Not String.IsNullOrEmpty(txtData.Text) Then
            Try
                g_intQuantity = CInt(txtData.Text)
            Catch ex As OverflowException
                g_intQuantity = 0
            End Try
        End If

        ' Both globals are set before Close, so they hold this entry once the form is gone.
        Me.Close()

    End Sub

    Private Sub btnCLEAR_Click(sender As System.Object, e As System.EventArgs) Handles btnCLEAR.Click
        ' The lookup is not rerun here, and the default prompt from Load is not restored.
        txtData.Text = ""
        txtDescription.Text = ""
    End Sub

    Private Sub SearchDescription(strDataSearch As String)

        If m_dsAssets IsNot Nothing Then
            Dim dvAssets As DataView
            dvAssets = m_dsAssets.Tables(0).DefaultView
            ' No wildcard is added, so LIKE must match the whole typed value: "12" matches AssetNo
            ' 12 but not 120. Single quotes are doubled to keep the filter expression well formed.
            dvAssets.RowFilter = "AssetNo LIKE '" & strDataSearch.Replace("'", "''") & "'"
            ' The description changes only on exactly one match, and zero or several matches leave
            ' the earlier text. The RowFilter stays on the table's DefaultView after the form
            ' closes.
            If dvAssets.Count = 1 Then txtDescription.Text = dvAssets.Item(0)("AssetTypeName")

        End If

    End Sub

End Class

''' <summary>
''' Shows a message handed to the constructor in a read-only style text box, holding it until the
''' form loads.
''' </summary>
Public Class frmCheckoutPrompt
    Private m_strPromptMassage As String
    Public Sub New(ByVal strPromptMassage As String)
        InitializeComponent()
        m_strPromptMassage = strPromptMassage
    End Sub
    Private Sub frmCheckoutPrompt_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtPromptMessage.Text = m_strPromptMassage
    End Sub
End Class

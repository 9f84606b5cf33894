' Dialog that collects a value for one contact's @ContactRFID field and hands it with the contact
' ID to clsxContacts.Update. It reports OK to the caller after saving and Cancel when dismissed.
Imports System.Data.SqlClient
Public Class frmContactRegisterRFiD
    Private m_lngContactID As Long
    Private m_strName As String
    Sub New(ByVal lngContactID As Long, ByVal strName As String)
        ' This call is required by the designer.
        InitializeComponent()
        m_lngContactID = lngContactID
        m_strName = strName
        ' Add any initialization after the InitializeComponent() call.
    End Sub
    Private Sub frmContactRegisterRFiD_Load(ByVal sender As Object, ByVal e As EventArgs) _
    Handles MyBase.Load
        lblName.Text = "Name : " & m_strName
        ' Focus goes to the input box so typing lands there at once.
        txtRFiD.Focus()
        Application.DoEvents()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Blank or whitespace-only input is ignored, so no update runs and the dialog stays open.
        If Not String.IsNullOrEmpty(Trim(txtRFiD.Text)) Then
            ' The value is trimmed again here so the stored text matches what was checked.
            clsxContacts.Update(m_lngContactID, New SqlClient.SqlParameter("@ContactRFID", Trim(txtRFiD.Text)))
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub
End Class

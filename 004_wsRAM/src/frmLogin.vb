Public Class frmLogin
    'True when the user logged off (a new user logs in by name), False at program start, where the
    'Windows user is looked up first among the users' domain logins
    Private m_blnLogOff As Boolean
    Private m_blnDemoMode As Boolean

    Public Sub New(ByVal blnLogOff As Boolean, ByVal blnDemoMode As Boolean)

        ' This call is required by the designer.
        InitializeComponent()

        m_blnLogOff = blnLogOff
        m_blnDemoMode = blnDemoMode
    End Sub

    ''' <summary>
    ''' Looks the user up in xUsers (clsxUsers.GetDatasetLogon) and, for an active user, sets the
    ''' login globals. gResult stays 0 for a wrong or inactive login.
    ''' </summary>
    Friend Shared Function CheckLogin(ByVal dsUser As DataSet) As Boolean
        ApplicationVariables.gResult = 0
        If dsUser.Tables(0).Rows.Count = 0 Then Return False

        Dim drUser As DataRow = dsUser.Tables(0).Rows(0)
        If IsDBNull(drUser.Item("UserIsActive")) OrElse Not CBool(drUser.Item("UserIsActive")) Then Return False

        ApplicationVariables.gUserID = CLng(drUser.Item("UserID"))
        ApplicationVariables.gPermission = CType(CInt(drUser.Item("PrivilegeLevel")), ApplicationVariables.Permission)
        ApplicationVariables.gResult = 1
        Return True
    End Function

    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        Try

            If CheckLogin(clsxUsers.GetDatasetLogon(txtUserName.Text, txtPassword.Text)) Then
                DialogResult = Windows.Forms.DialogResult.OK
            Else
                MessageBox.Show("Invalid user name or password...", "Incorrect login", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                DialogResult = Windows.Forms.DialogResult.Abort
            End If
            Me.Close()

        Catch ex As Exception
            ApplicationVariables.gResult = 0
            MessageBox.Show(ex.Message, "Login", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            DialogResult = Windows.Forms.DialogResult.Abort
            Me.Close()
        End Try

    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        ApplicationVariables.gResult = 0
        DialogResult = Windows.Forms.DialogResult.Abort
        Me.Close()
    End Sub

    Private Sub frmLogin_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Text = System.Windows.Forms.Application.ProductName & "    Version - " & System.Windows.Forms.Application.ProductVersion
        If m_blnDemoMode Then Text = Text & " - DEMO MODE"

        lblProviderName.Text = Settings.ProviderName
        lblProviderWeb.Text = Settings.ProviderWeb

        ' At start the Windows user logs in without the dialog when a user has it as domain login
        If Not m_blnLogOff Then
            Try
                If CheckLogin(clsxUsers.GetDatasetLogon(Environment.UserDomainName & "\" & Environment.UserName)) Then
                    DialogResult = Windows.Forms.DialogResult.OK
                    Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
                End If
            Catch ex As Exception

            End Try
        End If

    End Sub
End Class

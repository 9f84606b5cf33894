' A dialog for choosing a SQL Server instance and database and entering a SQL login, then either
' testing that connection or saving it as a connection string. On load it fills the fields from
' any connection string handed to the constructor. It then enumerates the SQL instances on the
' network, which in turn lists the databases on the selected server. Save writes the assembled
' string to g_strResult and sets DialogResult to Yes, and Exit sets it to No. The string Save
' builds uses the same key names that Load looks for, so passing a saved string back in restores
' the fields.
Imports System.Text

Public Class frmDatabaseConnectionWASP
    ''' <summary>
    ''' Only the Load handler reads this; when it is empty, Load skips the pre-fill and just
    ''' enumerates servers.
    ''' </summary>
    Private m_strConnectionString As String = ""
    Public Sub New(ByVal strConnectionString As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_strConnectionString = strConnectionString
    End Sub

    ''' <summary>
    ''' Lists databases by querying sysdatabases on master with Windows integrated security, not
    ''' with the login typed in the form, and adds the first column of each row to the combo.
    ''' </summary>
    Private Sub RefreshDatabase()
        If Not String.IsNullOrEmpty(Me.cmbServerNames.Text) Then
            Dim cn As SqlClient.SqlConnection = Nothing
            Try
            cn = New SqlClient.SqlConnection("Data Source=" & Trim(Me.cmbServerNames.Text) & ";Database=Master;integrated security=SSPI;")
            cn.Open()

            ' The clear happens only after Open succeeds, so if the server cannot be reached the
            ' previous database list stays in the combo.
            cmbDatabaseNames.Items.Clear()

            Dim strSQL As String = "select * from sysdatabases"
            Dim myComm As SqlClient.SqlCommand
            Dim myData As SqlClient.SqlDataReader

            myComm = New SqlClient.SqlCommand(strSQL, cn)

            myData = myComm.ExecuteReader

            With myData
                While .Read
                    Me.cmbDatabaseNames.Items.Add(myData(0))
                End While
            End With

            myData.Close()
            Catch ex As Exception
                MessageBox.Show("frmDatabaseConnection (RefreshDatabase) - " & ex.Message)
            Finally
                If cn IsNot Nothing Then
                    cn.Close()
                End If
            End Try
        Else
            MessageBox.Show("Server is empty... Select a server...")
        End If

        ' Lets pending UI messages run so the combo repaints before the caller continues.
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Returns False when Settings.ConnectionString is Nothing or when the dataset call throws, and
    ''' True only when that call completes.
    ''' </summary>
    Private Function TestDBConnection() As Boolean
        Try
            If Settings.ConnectionString Is Nothing Then
                TestDBConnection = False
                Exit Function
            End If

            clsxCompanyTypes.GetDataSet("", True)

            TestDBConnection = True
        Catch ex As Exception
            TestDBConnection = False
        End Try
    End Function

    Private Sub GetSQLInstances()
        ' The enumerator's table has ServerName in column 0 and InstanceName in column 1; the
        ' Select keeps the rows whose Version column matches the LIKE '%' pattern.
        Dim foundInstances As DataRow() = System.Data.Sql.SqlDataSourceEnumerator.Instance.GetDataSources().Select("Version LIKE '%'")
        cmbServerNames.Items.Clear()

        For Each foundInstance As DataRow In foundInstances
            ' A default instance has a null InstanceName and is listed by host alone, for example
            ' "HOST"; a named one is listed as "HOST\INST".
            If (foundInstance.Item(1) Is DBNull.Value) Then
                cmbServerNames.Items.Add(foundInstance.Item(0))
            Else
                cmbServerNames.Items.Add(foundInstance.Item(0) & "\" & foundInstance.Item(1))
            End If
        Next

        ' Reloads the database list for whatever text the server combo holds now; if that text is
        ' empty, the user sees the "Server is empty" message instead.
        RefreshDatabase()

        Application.DoEvents()
    End Sub

    Private Sub frmDatabaseConnection_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            If String.IsNullOrEmpty(m_strConnectionString) = False Then
                Dim strData As String()
                Dim intCount As Integer
                Dim strServer As String
                Dim strDatabase As String
                Dim strUserID As String
                Dim strPassword As String

                ' Each ';'-separated piece is matched by substring, and the ElseIf order decides
                ' which variable it goes to. For example "Data Source=S;Initial Catalog=D" yields
                ' "Data Source=S" and "Initial Catalog=D".
                strData = Split(m_strConnectionString, ";")

                For intCount = 0 To strData.Length - 1
                    If InStr(strData(intCount), "Data Source") > 0 Then
                        strServer = strData(intCount)
                    ElseIf InStr(strData(intCount), "Initial Catalog") > 0 Then
                        strDatabase = strData(intCount)
                    ElseIf InStr(strData(intCount), "User ID") > 0 Then
                        strUserID = strData(intCount)
                    ElseIf InStr(strData(intCount), "Password") > 0 Then
                        strPassword = strData(intCount)
                    End If
                Next

                Dim arrKeyValue As String()

                ' Each of the four keys must be present with an "=", or arrKeyValue(1) throws; the
                ' catch then shows the message and GetSQLInstances is skipped for this load.
                arrKeyValue = Split(strServer, "=")
                Dim strServerName As String
                strServerName = arrKeyValue(1)

                arrKeyValue = Split(strDatabase, "=")
                Dim strDatabaseName As String

                strDatabaseName = arrKeyValue(1)

                arrKeyValue = Split(strUserID, "=")
                Dim strUser As String

                strUser = arrKeyValue(1)

                ' The limit of 2 keeps a password that contains '=' whole: "Password=a=b" gives
                ' "a=b". The other keys split without a limit, so "User ID=x=y" would give only
                ' "x".
                arrKeyValue = Split(strPassword, "=", 2)
                Dim strPWD As String

                strPWD = arrKeyValue(1)

                ' These are set before GetSQLInstances runs, so the database refresh it triggers
                ' uses this server name.
                Me.cmbServerNames.Text = strServerName
                Me.cmbDatabaseNames.Text = strDatabaseName
                Me.txtLogin.Text = strUser
                Me.txtPassword.Text = strPWD
            End If

            ' This runs whether or not a connection string was supplied, so the server list is
            ' always rebuilt on load.
            GetSQLInstances()

        Catch ex As Exception
            MessageBox.Show("frmDatabaseConnection (frmDatabaseConnection_Load) - " & ex.Message)
        End Try
    End Sub

    Private Sub cmbServerNames_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbServerNames.SelectedIndexChanged
        RefreshDatabase()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            ' The fields are checked in order server, database, login, password; the first empty
            ' one is reported and nothing is saved.
            If String.IsNullOrEmpty(Me.cmbServerNames.Text) = True Then
                MessageBox.Show("You have not select a SQL server.", "Server Name", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            If String.IsNullOrEmpty(Me.cmbDatabaseNames.Text) = True Then
                MessageBox.Show("You have not select a Database.", "Database Name", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            If String.IsNullOrEmpty(Me.txtLogin.Text) = True Then
                MessageBox.Show("You have not enter a login name.", "Login Name", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            If String.IsNullOrEmpty(Me.txtPassword.Text) = True Then
                MessageBox.Show("You have not enter a password name.", "Password", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            Dim strServerName As String
            Dim strDatabaseName As String
            Dim strUser As String
            Dim strPWD As String

            strServerName = Me.cmbServerNames.Text
            strDatabaseName = Me.cmbDatabaseNames.Text
            strUser = Me.txtLogin.Text
            strPWD = Me.txtPassword.Text

            ' For example, server S, database D, user U and password P give "Data Source=S;Initial
            ' Catalog=D;Persist Security Info=True;User ID=U;Password=P", which Load can parse
            ' back into the four fields.
            g_strResult = "Data Source=" & strServerName & ";Initial Catalog=" & strDatabaseName & ";Persist Security Info=True;User ID=" & strUser & ";Password=" & strPWD

            ' On a modally shown form, assigning DialogResult closes it, and the caller gets Yes.
            Me.DialogResult = Windows.Forms.DialogResult.Yes

        Catch ex As Exception
            MessageBox.Show("frmDatabaseConnection (btnSave_Click) - " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' This is wired to Click. Checked shows the password in plain text, and unchecked masks it
    ''' with '*'.
    ''' </summary>
    Private Sub chkShowText_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowText.Click
        If Me.chkShowText.Checked = True Then
            Me.txtPassword.PasswordChar = ""
        Else
            Me.txtPassword.PasswordChar = "*"
        End If
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub btnExitProgram_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExitProgram.Click
        ' Closes a modally shown dialog with No, and g_strResult is left unchanged.
        Me.DialogResult = DialogResult.No
    End Sub

    ''' <summary>
    ''' Reads the whole file as text. On any failure it shows a message box and returns the
    ''' exception message in place of the contents, so a caller cannot tell the two cases apart by
    ''' the return value alone.
    ''' </summary>
    Public Function GetFileContents(ByVal strFullPath As String) As String
        Try
            Dim strContents As String
            Dim objReader As IO.StreamReader

            objReader = New IO.StreamReader(strFullPath)

            strContents = objReader.ReadToEnd()

            objReader.Close()

            Return strContents
        Catch ex As Exception
            MessageBox.Show("frmDatabaseConnection (GetFileContents) - " & ex.Message)

            Return ex.Message
        End Try

    End Function

    ''' <summary>
    ''' StringBuilder.Replace swaps every occurrence, not just the first. For example, contents "a X
    ''' b X" with old "X" and new "Y" give "a Y b Y".
    ''' </summary>
    Private Function ParseContents(ByVal strContents As String, ByVal strOldConnectionString As String, ByVal strNewConnectionString As String) As String
        Dim sb As New Text.StringBuilder(strContents)
        Dim newConnString As New Text.StringBuilder
        newConnString.Append(strNewConnectionString.ToString())
        sb.Replace(strOldConnectionString, newConnString.ToString)

        Return sb.ToString()
    End Function

    ''' <summary>
    ''' Re-enumerates the instances; this clears the server list and refreshes the databases for the
    ''' current server text.
    ''' </summary>
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        GetSQLInstances()
    End Sub

    ''' <summary>
    ''' Uses the same checks and the same string format as Save but only tries to open the
    ''' connection. It reports success or failure and does not touch g_strResult or DialogResult.
    ''' </summary>
    Private Sub btnTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTest.Click
        Dim cn As SqlClient.SqlConnection
        Dim strConnection As String
        Dim strServerName As String
        Dim strDatabaseName As String
        Dim strUser As String
        Dim strPWD As String

        If String.IsNullOrEmpty(Me.cmbServerNames.Text) = True Then
            MessageBox.Show("You have not select/enter a SQL server.", "Server Name", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If String.IsNullOrEmpty(Me.cmbDatabaseNames.Text) = True Then
            MessageBox.Show("You have not select/enter a Database.", "Database Name", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If String.IsNullOrEmpty(Me.txtLogin.Text) = True Then
            MessageBox.Show("You have not enter a login name.", "Login Name", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If String.IsNullOrEmpty(Me.txtPassword.Text) = True Then
            MessageBox.Show("You have not enter a password name.", "Password", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        strServerName = Me.cmbServerNames.Text
        strDatabaseName = Me.cmbDatabaseNames.Text
        strUser = Me.txtLogin.Text
        strPWD = Me.txtPassword.Text

        strConnection = "Data Source=" & strServerName & ";Initial Catalog=" & strDatabaseName & ";Persist Security Info=True;User ID=" & strUser & ";Password=" & strPWD

        Try
            cn = New SqlClient.SqlConnection(strConnection)
            cn.Open()
            MsgBox("Connection Successful")
        Catch ex As Exception
            MsgBox("Connection Failure")
        Finally
            ' If the SqlConnection constructor throws on a malformed string, cn is still Nothing,
            ' so there is nothing to close.
            If cn IsNot Nothing Then
                cn.Close()
            End If
        End Try
    End Sub
End Class

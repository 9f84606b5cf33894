' A Windows Forms dialog where the user picks a SQL Server instance and database, enters a login
' and password, and then tests or saves the resulting connection string. On load it splits an
' existing connection string (the one passed in, or Settings.ConnectionString when none is passed)
' into the four input fields. It then enumerates network SQL instances and lists the databases of
' the chosen server. Saving builds a SQL-authentication connection string and, depending on the
' constructor flags, returns it through g_strKeyboardData, stores it under the HQConnectionString
' key, or stores it under the caller's field name, then sets DialogResult to Yes. Exiting deletes
' that field's configuration entry and sets DialogResult to No.
Imports System.Data.SqlClient
Imports System.Text
Imports System.Windows.Forms.Application
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid

Public Class frmDatabaseConnectionRemote
    ''' <summary>
    ''' Connection string shown on load; when empty, load falls back to Settings.ConnectionString.
    ''' </summary>
    Private m_strConnectionString As String = ""
    ''' <summary>
    ''' Configuration key that Save writes and Exit deletes; only the first constructor sets it.
    ''' </summary>
    Private m_strFieldName As String
    ''' <summary>
    ''' When true, and the result is not being returned, Save writes to the fixed HQConnectionString
    ''' key instead of m_strFieldName.
    ''' </summary>
    Private m_blnHQConnection As Boolean
    ''' <summary>
    ''' Checked first in Save; when true the built string only goes to g_strKeyboardData and no
    ''' configuration entry is written.
    ''' </summary>
    Private m_blnReturnResult As Boolean = False

    Public Sub New(ByVal strFieldName As String, ByVal strConnectionString As String, ByVal blnHQConnection As Boolean)
        ' This call is necessary for the Windows Form Designer.
        Me.InitializeComponent()
        Me.m_strFieldName = strFieldName
        Me.m_strConnectionString = strConnectionString
        Me.m_blnHQConnection = blnHQConnection
    End Sub

    ''' <summary>
    ''' Return-result constructor; m_blnHQConnection and m_strFieldName keep their defaults here.
    ''' </summary>
    Public Sub New(ByVal strConnectionString As String, blnReturnResult As Boolean)
        Me.InitializeComponent()
        Me.m_strConnectionString = strConnectionString
        Me.m_blnReturnResult = blnReturnResult
    End Sub

    ''' <summary>
    ''' Returns True only when Settings.ConnectionString is set and clsxCompanyTypes.GetDataSet
    ''' completes without throwing; any exception yields False.
    ''' </summary>
    Private Function TestDBConnection() As Boolean
        Try
            If Not Settings.ConnectionString Is Nothing Then
                Dim dtbResult As DataSet = clsxCompanyTypes.GetDataSet("", True)
                Return True
            End If
            Return False
        Catch ex As Exception
            Return False
        End Try
    End Function
    Private Sub GetSQLInstances()
        ' Asks the network for visible SQL Server instances; column 0 is the server name and
        ' column 1 the instance name.
        Dim dt As System.Data.DataTable = System.Data.Sql.SqlDataSourceEnumerator.Instance.GetDataSources()
        Dim dr() As DataRow = dt.Select("Version LIKE '%'")
        cmbServerNames.Items.Clear()
        For Each r As DataRow In dr
            ' A default instance has no instance name, so only the server is listed; server DB01
            ' with instance SQLEXPRESS is listed as DB01\SQLEXPRESS.
            If r(1) Is DBNull.Value Then
                cmbServerNames.Items.Add(r(0))
            Else
                cmbServerNames.Items.Add(r(0) & "\" & r(1))
            End If
        Next
        ' Reloads databases for whatever text is in the server box; any exception from it
        ' propagates to the caller's Catch.
        RefreshDatabase()
        DoEvents()
    End Sub
    Private Sub frmDatabaseConnection_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim intLoop As Integer
        Dim strConnectionString As String
        Dim arrStr() As String
        Dim strDatasource As String = ""
        Dim strInitialCatalog As String = ""
        Dim strUserID As String = ""
        Dim strPassword As String = ""
        Try
            If String.IsNullOrEmpty(Me.m_strConnectionString) Then
                If Settings.ConnectionString IsNot Nothing Then
                    strConnectionString = Settings.ConnectionString
                End If
            Else
                strConnectionString = Me.m_strConnectionString
            End If
            ' Each segment is matched by substring, so a later segment containing the same key
            ' overwrites an earlier one.
            arrStr = Split(strConnectionString, ";")
            For intLoop = 0 To arrStr.Length - 1
                If InStr(arrStr(intLoop), "Data Source") > 0 Then
                    strDatasource = arrStr(intLoop)
                ElseIf InStr(arrStr(intLoop), "Initial Catalog") > 0 Then
                    strInitialCatalog = arrStr(intLoop)
                ElseIf InStr(arrStr(intLoop), "User ID") > 0 Then
                    strUserID = arrStr(intLoop)
                ElseIf InStr(arrStr(intLoop), "Password") > 0 Then
                    strPassword = arrStr(intLoop)
                End If
            Next

            ' Each field takes the text after its first "=". Password is split with a limit of 2,
            ' so "Password=a=b" gives "a=b". If a key is absent, its array has one element and
            ' index 1 throws, which skips GetSQLInstances and shows the error message.
            Dim arr1() As String = Split(strDatasource, "=")
            Dim arr2() As String = Split(strInitialCatalog, "=")
            Dim arr3() As String = Split(strUserID, "=")
            Dim arr4() As String = Split(strPassword, "=", 2)

            cmbServerNames.Text = arr1(1)
            cmbDatabaseNames.Text = arr2(1)
            txtLogin.Text = arr3(1)
            txtPassword.Text = arr4(1)
            ' Runs after the fields are filled so the database list is read from the loaded server
            ' name.
            GetSQLInstances()
        Catch ex As Exception
            MessageBox.Show("frmDatabaseConnection (frmDatabaseConnection_Load) - " & ex.Message)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub
    Private Sub RefreshDatabase()
        If Not String.IsNullOrEmpty(cmbServerNames.Text) Then
            ' Database names are read from master with Windows integrated security, not the typed
            ' login. The list is cleared only after the connection opens, so a failed connection
            ' leaves the previous list in place.
            Using sqlCon As New SqlConnection("Data Source=" & Trim(cmbServerNames.Text) & ";Database=Master;integrated security=SSPI;")
            sqlCon.Open()

            cmbDatabaseNames.Items.Clear()

            Dim sqlCmd As New SqlCommand("select * from sysdatabases", sqlCon)
            Using dtrResult As SqlDataReader = sqlCmd.ExecuteReader
            Do While dtrResult.Read()
                ' Column 0 of sysdatabases holds the database name.
                cmbDatabaseNames.Items.Add(dtrResult.Item(0))
            Loop
            End Using
            End Using
        Else
            MessageBox.Show("Server is empty... Select a server...")
        End If
        ' DoEvents lets the form repaint after the possibly slow enumeration.
        DoEvents()
    End Sub
    Private Sub cmbServerNames_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbServerNames.SelectedIndexChanged
        Try
            RefreshDatabase()
        Catch ex As Exception
            MessageBox.Show("frmDatabaseConnection (cmbServerNames_SelectedIndexChanged) - " & ex.Message)
        End Try
    End Sub
    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim strConnectionString As String
        Try
            ' Fields are checked in order and the first empty one stops the save with a message.
            If String.IsNullOrEmpty(cmbServerNames.Text) Then
                MessageBox.Show("You have not select a SQL server.", "Server Name", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If
            If String.IsNullOrEmpty(cmbDatabaseNames.Text) Then
                MessageBox.Show("You have not select a Database.", "Database Name", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If
            If String.IsNullOrEmpty(txtLogin.Text) Then
                MessageBox.Show("You have not enter a login name.", "Login Name", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If
            If String.IsNullOrEmpty(txtPassword.Text) Then
                MessageBox.Show("You have not enter a password name.", "Password", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If
            Dim strDataSource As String = cmbServerNames.Text
            Dim strInitialCatalog As String = cmbDatabaseNames.Text
            Dim strUserId As String = txtLogin.Text
            Dim strPassword As String = txtPassword.Text
            ' Values are concatenated as typed, for example "Data Source=DB01;Initial
            ' Catalog=Sales;Persist Security Info=True;User ID=u;Password=p". This is the same
            ' layout the load routine splits, so reopening the dialog restores these fields.
            strConnectionString = "Data Source=" & strDataSource &
                                    ";Initial Catalog=" & strInitialCatalog &
                                    ";Persist Security Info=True;User ID=" & strUserId &
                                    ";Password=" & strPassword

            ' Precedence is return-result, then HQ, then the caller's field name.
            If Me.m_blnReturnResult Then
                g_strKeyboardData = strConnectionString
            ElseIf Me.m_blnHQConnection Then
                ' Inserts when GetValue returns an empty value, otherwise updates the existing
                ' entry.
                If String.IsNullOrEmpty(clsxConfigurations.GetValue("HQConnectionString")) Then
                    clsxConfigurations.Insert("HQConnectionString", strConnectionString, "HQ Connection String")
                Else
                    clsxConfigurations.Update("HQConnectionString", strConnectionString, "HQ Connection String")
                End If
            Else
                Dim strFieldName As String = Me.m_strFieldName
                If String.IsNullOrEmpty(clsxConfigurations.GetValue(strFieldName)) Then
                    clsxConfigurations.Insert(strFieldName, strConnectionString, "Remote Connection String")
                Else
                    clsxConfigurations.Update(strFieldName, strConnectionString, "Remote Connection String")
                End If
            End If
            ' Reached only when no exception occurs; a failure shows a message and leaves
            ' DialogResult unchanged.
            Me.DialogResult = DialogResult.Yes
        Catch ex As Exception
            MessageBox.Show("frmDatabaseConnection (btnSave_Click) - " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Bound to Click rather than CheckedChanged. A PasswordChar of Chr(0) shows the password as
    ''' plain text.
    ''' </summary>
    Private Sub chkShowText_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowText.Click
        If chkShowText.Checked Then
            txtPassword.PasswordChar = Chr(0)
        Else
            txtPassword.PasswordChar = "*"
        End If
    End Sub
    Private Sub btnExitProgram_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExitProgram.Click
        ' Removes the configuration entry for m_strFieldName before reporting No to the caller.
        clsxConfigurations.Delete(Me.m_strFieldName)
        Me.DialogResult = DialogResult.No
    End Sub
    ''' <summary>
    ''' Returns the whole file. On any error it shows a message and returns the exception text in
    ''' place of the contents.
    ''' </summary>
    Public Function GetFileContents(ByVal strFullPath As String) As String
        Try
            Dim strContents As String
            Dim objReader As New System.IO.StreamReader(strFullPath)
            strContents = objReader.ReadToEnd()
            objReader.Close()
            GetFileContents = strContents
        Catch ex As Exception
            MessageBox.Show("frmDatabaseConnection (GetFileContents) - " & ex.Message)
            GetFileContents = ex.Message
        End Try
    End Function
    ''' <summary>
    ''' StringBuilder.Replace substitutes every occurrence of the old string, and it throws when the
    ''' old string is empty.
    ''' </summary>
    Private Function ParseContents(ByVal strContents As String, ByVal strOldConnectionString As String,
                                   ByVal strNewConnectionString As String) As String
        Dim strParsedContent As New StringBuilder(strContents)
        Dim strConnectionString As New StringBuilder()
        strConnectionString.Append(strNewConnectionString.ToString)
        strParsedContent.Replace(strOldConnectionString, strConnectionString.ToString())
        ParseContents = strParsedContent.ToString
    End Function
    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        Try
            GetSQLInstances()
        Catch ex As Exception
            MessageBox.Show("frmDatabaseConnection (btnRefresh_Click) - " & ex.Message)
        End Try
    End Sub

    Private Sub btnTest_Click(sender As Object, e As EventArgs) Handles btnTest.Click

        ' Same validation order and messages as Save. The built string is only opened for testing
        ' and is not stored.
        If String.IsNullOrEmpty(cmbServerNames.Text) = True Then
            MessageBox.Show("You have not select/enter a SQL server.", "Server Name", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If
        If String.IsNullOrEmpty(cmbDatabaseNames.Text) = True Then
            MessageBox.Show("You have not select/enter a Database.", "Database Name", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If
        If String.IsNullOrEmpty(txtLogin.Text) = True Then
            MessageBox.Show("You have not enter a login name.", "Login Name", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If
        If String.IsNullOrEmpty(txtPassword.Text) = True Then
            MessageBox.Show("You have not enter a password name.", "Password", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If
        Dim strDataSource As String = cmbServerNames.Text
        Dim strInitialCatalog As String = cmbDatabaseNames.Text
        Dim strUserId As String = txtLogin.Text
        Dim strPassword As String = txtPassword.Text
        Dim strConnectionString As String = "Data Source=" & strDataSource &
                                ";Initial Catalog=" & strInitialCatalog &
                                ";Persist Security Info=True;User ID=" & strUserId &
                                ";Password=" & strPassword
        Dim cn As SqlConnection = Nothing

        Try
            cn = New SqlConnection(strConnectionString)
            cn.Open()
            MsgBox("Connection Successful")
        Catch ex As Exception
            MsgBox("Connection Failure")
        Finally
            ' Closes the connection whether or not Open succeeded; cn stays Nothing only if the
            ' constructor threw.
            If cn IsNot Nothing Then cn.Close()
        End Try

    End Sub
End Class

' Creates or edits a user record. On load it binds the privilege drop-down, then fills the fields
' from the shared gUserID when that ID is non-zero. Save updates the user named by gUserID;
' otherwise it looks up the typed user name in xUsers, then inserts a new user or, after
' confirmation, updates the match. In every save path the domain user is stored under the
' resulting ID. Any error is shown in a message box and leaves the form open.
Imports ZenlaRixBusinessFramework
Imports System.Data.SqlClient

Public Class frmUserEdit

    Private Sub PopulatePrivilegeCombo()
        Dim ds As DataSet

        Try

            ' Rows come back ordered by PrivilegeLevel. The ValueMember set below makes the
            ' combo's Value a PrivilegeID, which save converts with CLng.
            ds = clsxPrivileges.GetDataSetSort("PrivilegeLevel")

            Me.cmbUserPrivilege.DataSource = ds
            Me.cmbUserPrivilege.DisplayMember = "PrivilegeDescription"
            Me.cmbUserPrivilege.ValueMember = "PrivilegeID"
            Me.cmbUserPrivilege.DataBind()

        Catch ex As Exception
            MessageBox.Show("Error Privilege Comobo " & ex.Message)
        End Try

    End Sub

    Private Sub cmbUserPrivilege_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbUserPrivilege.InitializeLayout
        ' Columns are hidden by position, so only the third of the first three stays visible; this
        ' depends on the dataset's column order.
        Me.cmbUserPrivilege.DisplayLayout.Bands(0).Columns(0).Hidden = True
        Me.cmbUserPrivilege.DisplayLayout.Bands(0).Columns(1).Hidden = True
        Me.cmbUserPrivilege.DisplayLayout.Bands(0).Columns(2).Width = 150
    End Sub

    ''' <summary>
    ''' Returns the UserID matching the name, or 0 when no row matches, because an unassigned Long
    ''' result defaults to 0. If several rows match, the last one read wins.
    ''' </summary>
    Private Function ValidateData(ByVal strUsername As String) As Long
        Dim strSql As String
        Dim strConnection As String

        strConnection = gConnectionString
        strSql = "SELECT UserID FROM xUsers WHERE (UserName = @UserName)"

        Using AssetMgr_SQL_Connection As New SqlClient.SqlConnection(strConnection)
            Dim AssetMgr_SQL_Command As New SqlClient.SqlCommand(strSql, AssetMgr_SQL_Connection)
            AssetMgr_SQL_Connection.Open()
            ' The name travels as a parameter rather than being joined into the SQL text.
            AssetMgr_SQL_Command.Parameters.AddWithValue("@UserName", strUsername).Value = strUsername
            Dim AssetMgr_DataReader As SqlDataReader
            AssetMgr_DataReader = AssetMgr_SQL_Command.ExecuteReader()
            Do While AssetMgr_DataReader.Read()
                ValidateData = CLng(AssetMgr_DataReader.Item(0))
            Loop
            AssetMgr_DataReader.Close()
            AssetMgr_SQL_Connection.Close()
        End Using

    End Function

    Private Sub PopulateForm(ByVal intUserID As Long)
        Dim ds As DataSet

        Try

            ' For a Long, Nothing equals 0, so a new user (gUserID 0) keeps the form's defaults.
            If intUserID = Nothing Then Exit Sub

            ds = clsxUsers.GetDataSet(intUserID)

            ' Fields are read by position only when exactly one row is returned.
            If ds.Tables(0).Rows.Count = 1 Then
                Me.txtUserName.Text = CStr(ds.Tables(0).Rows(0).Item(1))
                Me.txtUserPassword.Text = CStr(ds.Tables(0).Rows(0).Item(2))
                If CBool(ds.Tables(0).Rows(0).Item(3)) Then
                    Me.chkIsActive.Checked = True
                Else
                    Me.chkIsActive.Checked = False
                End If
                Me.cmbUserPrivilege.Value = ds.Tables(0).Rows(0).Item(4)
                Me.txtDomainUser.Text = clsxUsers.GetDomainUser(intUserID)
            End If

        Catch ex As Exception
            MessageBox.Show("Error Populating Form  " & ex.Message)
        End Try

    End Sub

    Private Sub frmUserEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            Me.chkIsActive.Checked = True

            ' The combo must be bound before PopulateForm assigns its Value.
            PopulatePrivilegeCombo()

            PopulateForm(gUserID)

        Catch ex As Exception
            MessageBox.Show("Error On Load " & ex.Message)
        End Try

    End Sub

    Private Sub btnSaveExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveExit.Click
        Try
            If Not String.IsNullOrEmpty(Me.txtUserPassword.Text) Then
                ' A positive gUserID means editing an existing user. Otherwise the name is checked
                ' for duplicates.
                If gUserID > 0 Then
                    clsxUsers.Update(gUserID, Me.txtUserName.Text, Me.txtUserPassword.Text, Me.chkIsActive.Checked, CLng(Me.cmbUserPrivilege.Value))
                    clsxUsers.AddDomainUser(gUserID, Me.txtDomainUser.Text)
                Else
                    Dim UserID As Long = ValidateData(Me.txtUserName.Text)
                    If UserID = 0 Then
                        ' The new ID returned by Insert is passed straight to AddDomainUser.
                        clsxUsers.AddDomainUser(clsxUsers.Insert(Me.txtUserName.Text, Me.txtUserPassword.Text, Me.chkIsActive.Checked, CLng(Me.cmbUserPrivilege.Value)), Me.txtDomainUser.Text)
                    Else
                        Dim result As Long = MsgBox("User already exist, do you want to update user details?", MsgBoxStyle.OkCancel, "User Details")
                        If result = MsgBoxResult.Ok Then
                            clsxUsers.Update(UserID, Me.txtUserName.Text, Me.txtUserPassword.Text, Me.chkIsActive.Checked, CLng(Me.cmbUserPrivilege.Value))
                            clsxUsers.AddDomainUser(UserID, Me.txtDomainUser.Text)
                        End If
                    End If
                End If
            Else
                MessageBox.Show("Please enter a password.")
                Exit Sub
            End If
        Catch ex As Exception
            MessageBox.Show("Error on Save/Exit " & ex.Message)
            Exit Sub
        End Try

        ' Reached only after a save completes or the duplicate prompt is cancelled.
        Me.Close()

    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub btnPrivilege_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrivilege.Click
        Try
            Dim frmEdit As New frmPrivilegeEdit
            frmEdit.ShowDialog()
            ' A form shown with ShowDialog is not disposed on close, so it is disposed here. The
            ' combo is then rebound so that edited privileges show.
            frmEdit.Dispose()

            PopulatePrivilegeCombo()
        Catch ex As Exception
            MessageBox.Show("Error Privilege Click " & ex.Message)
        End Try
    End Sub

End Class

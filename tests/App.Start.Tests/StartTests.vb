Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports Xunit

<Collection("StartServer")>
Public Class StartTests

    Private ReadOnly m_fixture As StartServerFixture

    Public Sub New(ByVal fixture As StartServerFixture)
        m_fixture = fixture
        ApplicationVariables.gConnectionString = fixture.ConnectionString
    End Sub

    <Fact>
    Public Sub FirstRun_CreatesTheDatabaseFromTheProgramScripts()
        ' The fixture ran the start code's first run (database script on master, tables script on the new catalog)
        Using scConnection As New SqlConnection(m_fixture.ConnectionString)
            scConnection.Open()
            Using scCommand As New SqlCommand("SELECT COUNT(*) FROM xUsers WHERE UserName = @UserName", scConnection)
                scCommand.Parameters.AddWithValue("@UserName", "admin")
                Assert.Equal(1, CInt(scCommand.ExecuteScalar()))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub Login_AcceptsTheAdministratorAndRefusesAWrongPassword()
        Assert.False(frmLogin.CheckLogin(clsxUsers.GetDatasetLogon("admin", "wrong")))
        Assert.Equal(0L, ApplicationVariables.gResult)

        Assert.True(frmLogin.CheckLogin(clsxUsers.GetDatasetLogon("admin", "admin")))
        Assert.True(ApplicationVariables.gResult > 0)
        Assert.Equal(ApplicationVariables.Permission.Admin, ApplicationVariables.gPermission)
        Assert.Equal("admin", clsxUsers.GetName(ApplicationVariables.gUserID))
    End Sub

    <Fact>
    Public Sub MainWindow_LoadsAndAnExplorerItemOpensItsScreen()
        Assert.True(frmLogin.CheckLogin(clsxUsers.GetDatasetLogon("admin", "admin")))

        Using frmMain As New frmMainParent
            frmMain.Show()
            Application.DoEvents()

            Assert.Equal("Username: admin", frmMain.tstlUserName.Text)
            Assert.Contains("Permission: Administrator", frmMain.Text)

            ClickExplorerItem(frmMain.UltraExplorerBar1, "Administration", "Users")
            Assert.Contains(frmMain.MdiChildren, Function(f) TypeOf f Is frmUsersView)
            frmMain.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Clicks the item's button on the bar, opening its group first when the group is closed.
    ''' </summary>
    Private Shared Sub ClickExplorerItem(ByVal ctlBar As Control, ByVal strGroup As String, ByVal strItem As String)
        Application.DoEvents()
        Dim btnItem As Button = FindButton(ctlBar, strItem)
        If btnItem Is Nothing Then
            FindButton(ctlBar, strGroup).PerformClick()
            Application.DoEvents()
            btnItem = FindButton(ctlBar, strItem)
        End If
        btnItem.PerformClick()
        Application.DoEvents()
    End Sub

    Private Shared Function FindButton(ByVal ctlBar As Control, ByVal strText As String) As Button
        For Each ctlChild As Control In ctlBar.Controls
            If TypeOf ctlChild Is Button AndAlso ctlChild.Text = strText Then Return DirectCast(ctlChild, Button)
        Next
        Return Nothing
    End Function

End Class

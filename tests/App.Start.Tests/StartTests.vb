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

End Class

Imports System.Windows.Forms

''' <summary>
''' The main window as the start opens it (after the administrator's login) and what a person does on it.
''' </summary>
Public Module MainWindow

    Public Function Open() As frmMainParent
        If Not frmLogin.CheckLogin(clsxUsers.GetDatasetLogon("admin", "admin")) Then Throw New InvalidOperationException("the administrator's login failed")
        ' What the start reads after the login
        Global.My.MyApplication.LoadLookups()
        Dim frmMain As New frmMainParent
        frmMain.Show()
        Application.DoEvents()
        Return frmMain
    End Function

    ''' <summary>
    ''' Clicks the item's button on the explorer bar, opening its group first when the group is closed.
    ''' </summary>
    Public Sub ClickExplorerItem(ByVal ctlBar As Control, ByVal strGroup As String, ByVal strItem As String)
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

    ''' <summary>
    ''' Lets the window's messages (worker completions, timers) run until the condition holds.
    ''' </summary>
    Public Function WaitFor(ByVal fnDone As Func(Of Boolean), ByVal intSeconds As Integer) As Boolean
        Dim dtEnd As Date = Now.AddSeconds(intSeconds)
        Do Until fnDone()
            If Now > dtEnd Then Return False
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return True
    End Function

    Private Function FindButton(ByVal ctlBar As Control, ByVal strText As String) As Button
        For Each ctlChild As Control In ctlBar.Controls
            If TypeOf ctlChild Is Button AndAlso ctlChild.Text = strText Then Return DirectCast(ctlChild, Button)
        Next
        Return Nothing
    End Function

End Module

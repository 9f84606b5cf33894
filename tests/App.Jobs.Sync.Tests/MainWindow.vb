Imports System.Windows.Forms

''' <summary>
''' The main window as the start opens it (after the administrator's login) and what a person does on it.
''' </summary>
Public Module MainWindow

    Public Function Open() As frmMainParent
        If Not LogIn("admin", "admin") Then Throw New InvalidOperationException("the administrator's login failed")
        ' What the start reads after the login
        Global.My.MyApplication.LoadLookups()
        Dim frmMain As New frmMainParent
        frmMain.Show()
        Application.DoEvents()
        Return frmMain
    End Function

End Module

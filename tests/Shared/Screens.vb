Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms

''' <summary>
''' What the test processes that drive the program's screens share (App-referencing projects only):
''' the program's globals, the login, the UI thread, waiting, and finding controls and message texts.
''' </summary>
Public Module Screens

    ''' <summary>
    ''' Sets one of the program's globals (the Friend module ApplicationVariables), as its screens do.
    ''' </summary>
    Public Sub SetGlobal(ByVal strName As String, ByVal objValue As Object)
        Dim tyGlobals As Type = GetType(frmMainParent).Assembly.GetType("ApplicationVariables", True)
        tyGlobals.GetField(strName, BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, objValue)
    End Sub

    ''' <summary>
    ''' The login screen's own check (frmLogin.CheckLogin on the user's row), which sets the user globals.
    ''' </summary>
    Public Function LogIn(ByVal strUser As String, ByVal strPassword As String) As Boolean
        Dim asmApp As Assembly = GetType(frmMainParent).Assembly
        Dim dsUser As Object = asmApp.GetType("clsxUsers", True).GetMethod("GetDatasetLogon", BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Static, Nothing, {GetType(String), GetType(String)}, Nothing).Invoke(Nothing, {strUser, strPassword})
        Return CBool(asmApp.GetType("frmLogin", True).GetMethod("CheckLogin", BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Static).Invoke(Nothing, {dsUser}))
    End Function

    ''' <summary>
    ''' Runs the screens on an STA thread of their own, so that a window left open ends the job instead
    ''' of hanging it; False when they did not end within the time.
    ''' </summary>
    Public Function RunOnUiThread(ByVal fnRun As Func(Of Exception), ByVal intSeconds As Integer, ByRef exUi As Exception) As Boolean
        Dim exThread As Exception = Nothing
        Dim thUi As New Thread(Sub() exThread = fnRun()) With {.IsBackground = True}
        thUi.SetApartmentState(ApartmentState.STA)
        thUi.Start()
        Dim blnDone As Boolean = thUi.Join(TimeSpan.FromSeconds(intSeconds))
        exUi = exThread
        Return blnDone
    End Function

    ''' <summary>
    ''' Prints the job's lines (each after the prefix), then "TIMEOUT" when the screens did not end or
    ''' "ERROR" and the exception when they failed; returns the exit code: 2, 1, else 0.
    ''' </summary>
    Public Function PrintJob(ByVal lstOut As List(Of String), ByVal strPrefix As String, ByVal blnDone As Boolean, ByVal exUi As Exception) As Integer
        SyncLock lstOut
            For Each strLine As String In lstOut
                Console.WriteLine(strPrefix & strLine)
            Next
        End SyncLock
        If Not blnDone Then
            Console.WriteLine(strPrefix & "TIMEOUT")
            Return 2
        End If
        If exUi IsNot Nothing Then
            Console.WriteLine(strPrefix & "ERROR " & exUi.ToString().Replace(vbLf, " "))
            Return 1
        End If
        Return 0
    End Function

    Public Sub Add(ByVal lstOut As List(Of String), ByVal strLine As String)
        SyncLock lstOut
            lstOut.Add(strLine)
        End SyncLock
    End Sub

    ''' <summary>
    ''' Lets the screens' messages (worker completions, timers) run until the condition holds, for
    ''' 20 seconds unless told; False when it did not come to hold.
    ''' </summary>
    Public Function WaitFor(ByVal fnDone As Func(Of Boolean), Optional ByVal intSeconds As Integer = 20) As Boolean
        Dim dtEnd As Date = Now.AddSeconds(intSeconds)
        Do Until fnDone()
            If Now > dtEnd Then Return False
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
        Return True
    End Function

    ''' <summary>
    ''' Clicks the item's button on the explorer bar, opening its group first when the group is closed;
    ''' False when the bar shows no such item.
    ''' </summary>
    Public Function ClickExplorerItem(ByVal ctlBar As Control, ByVal strGroup As String, ByVal strItem As String) As Boolean
        Application.DoEvents()
        Dim btnItem As Button = FindButton(ctlBar, strItem, False)
        If btnItem Is Nothing Then
            FindButton(ctlBar, strGroup, False).PerformClick()
            Application.DoEvents()
            btnItem = FindButton(ctlBar, strItem, False)
        End If
        If btnItem Is Nothing Then Return False
        btnItem.PerformClick()
        Application.DoEvents()
        Return True
    End Function

    ''' <summary>
    ''' The message of a message box left open (Mono keeps it in a field of its dialog form).
    ''' </summary>
    Public Function DialogMessage(ByVal frmDialog As Form) As String
        Dim fiText As FieldInfo = frmDialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        If fiText Is Nothing Then Return ""
        Return " " & CStr(fiText.GetValue(frmDialog))
    End Function

    Public Function FindControl(ByVal ctlParent As Control, ByVal strName As String) As Control
        Dim actlFound() As Control = ctlParent.Controls.Find(strName, True)
        If actlFound.Length = 0 Then Throw New InvalidOperationException(strName & " not found on " & ctlParent.Name)
        Return actlFound(0)
    End Function

    ''' <summary>
    ''' The button with this caption (an action bar's items are buttons), searched in depth unless told.
    ''' </summary>
    Public Function FindButton(ByVal ctlParent As Control, ByVal strText As String, Optional ByVal blnDeep As Boolean = True) As Button
        For Each ctl As Control In ctlParent.Controls
            If TypeOf ctl Is Button AndAlso ctl.Text = strText Then Return CType(ctl, Button)
            If blnDeep Then
                Dim btnFound As Button = FindButton(ctl, strText)
                If btnFound IsNot Nothing Then Return btnFound
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Runs a screens process to its end, within intMilliseconds (else it is killed and Nothing is
    ''' returned), and returns its exit code, standard output and error. A run that Mono's own X11 driver
    ''' ended in a native crash ("Native Crash Reporting", not the screens' doing) is run once more.
    ''' </summary>
    Public Function RunScreensProcess(ByVal psiJob As Diagnostics.ProcessStartInfo, ByVal intMilliseconds As Integer, ByRef strOut As String, ByRef strErr As String) As Integer?
        Dim intExitCode As Integer? = Nothing
        For intRun As Integer = 1 To 2
            Using prcJob As Diagnostics.Process = Diagnostics.Process.Start(psiJob)
                Dim tskOut = prcJob.StandardOutput.ReadToEndAsync()
                Dim tskErr = prcJob.StandardError.ReadToEndAsync()
                If Not prcJob.WaitForExit(intMilliseconds) Then
                    prcJob.Kill()
                    strOut = tskOut.Result
                    strErr = tskErr.Result
                    Return Nothing
                End If
                strOut = tskOut.Result
                strErr = tskErr.Result
                intExitCode = prcJob.ExitCode
            End Using
            If Not (strOut & strErr).Contains("Native Crash Reporting") Then Exit For
        Next
        Return intExitCode
    End Function

End Module

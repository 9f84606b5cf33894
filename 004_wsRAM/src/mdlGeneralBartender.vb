' Drives the BarTender label program by running its executable with command-line switches through
' WScript.Shell. File dialogs locate the executable and the label files, and the choices are saved
' to Settings, with "-" stored when the user cancels. A running instance is detected by
' enumerating top-level windows into the shared field dt and matching their captions.
' CloseBartender sends the exit switch and then asks the matching processes to close their main
' windows. Errors are shown in a message box and not rethrown.
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO

Imports System.Data
Imports System.Data.SqlClient
Imports System.Text

Public Class mdlGeneralBartender

    ''' <summary>
    ''' GetActiveProcesses replaces this table, and the EnumWindows callback adds rows to it, so the
    ''' table must exist before enumeration starts.
    ''' </summary>
    Private dt As DataTable
    Private Const SWP_HIDEWINDOW As Integer = &H80
    Private Const SWP_SHOWWINDOW As Integer = &H40
    Private Const HIDEMOUSE As Long = &H0
    Private Const SHOWMOUSE As Long = &H1

    ''' <summary>
    ''' The dialog appears only when strBartenderPath is not an existing file; for an existing file
    ''' the result is "". The value returned here is also written to Settings.
    ''' </summary>
    Public Function FindBartenderPath(ByVal strBartenderPath As String) As String
        Dim strReturnPath As String = ""
        Try
            Dim opfFind As New OpenFileDialog()
            If Not IO.File.Exists(strBartenderPath) Then
                With opfFind
                    .CheckFileExists = True
                    .CheckPathExists = True
                    .DefaultExt = "exe"
                    .DereferenceLinks = True
                    .Filter = "Application Files (*.exe)|*.exe"
                    .Multiselect = False
                    .RestoreDirectory = True
                    .ShowHelp = True
                    .ShowReadOnly = False
                    .Title = "Select the Bartender program executable."
                    .ValidateNames = True
                    If .ShowDialog = Windows.Forms.DialogResult.OK Then
                        strReturnPath = .FileName
                        Settings.BartenderPath = strReturnPath
                        Settings.SaveSettings()
                    Else
                        ' "-" marks a cancelled choice, so SendCommandsToBartender can stop
                        ' without prompting again in the same call.
                        strReturnPath = "-"
                        Settings.BartenderPath = strReturnPath
                        Settings.SaveSettings()
                    End If
                End With
            End If
        Catch ex As Exception
            MessageBox.Show("Exception Number: " + Err.Number.ToString() + Microsoft.VisualBasic.ControlChars.CrLf + Microsoft.VisualBasic.ControlChars.CrLf + "Exception Information :" + ex.ToString(), "Exception", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return strReturnPath
    End Function

    ''' <summary>
    ''' Same pattern as FindBartenderPath for .btw label files. strAppKey chooses which setting
    ''' receives the result, and an unrecognised key updates neither setting. When strLabelPath
    ''' already exists, no dialog appears and strReturnPath is never assigned.
    ''' </summary>
    Public Function FindLabelPath(ByVal strMessage As String, ByVal strLabelPath As String, ByVal strAppKey As String) As String
        Dim strReturnPath As String
        Dim opfFind As New OpenFileDialog()
        Try
            Dim strTitle As String = strMessage
            If Not IO.File.Exists(strLabelPath) Then
                With opfFind
                    .CheckFileExists = True
                    .CheckPathExists = True
                    .DefaultExt = "btw"
                    .DereferenceLinks = True
                    .Filter = "Application Files (*.btw)|*.btw"
                    .Multiselect = False
                    .RestoreDirectory = True
                    .ShowHelp = True
                    .ShowReadOnly = False
                    .Title = strTitle
                    .ValidateNames = True
                    If .ShowDialog = Windows.Forms.DialogResult.OK Then
                        strReturnPath = .FileName
                    Else
                        strReturnPath = "-"
                    End If
                End With

                Select Case strAppKey
                    Case "AssetLabel"
                        Settings.AssetLabel = strReturnPath
                    Case "EmployeeLabel"
                        Settings.EmployeeLabel = strReturnPath
                End Select
                Settings.SaveSettings()
            End If

        Catch ex As Exception
            MessageBox.Show("Exception Number: " + Err.Number.ToString() + Microsoft.VisualBasic.ControlChars.CrLf + Microsoft.VisualBasic.ControlChars.CrLf + "Exception Information :" + ex.ToString(), "Exception", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return strReturnPath
    End Function

    ''' <summary>
    ''' strCommand is untyped and is appended after the quoted executable path. For example, path
    ''' C:\BT\bartend.exe with "/X" runs "C:\BT\bartend.exe" /X. The quotes keep a path containing
    ''' spaces as a single argument.
    ''' </summary>
    Public Sub SendCommandsToBartender(ByVal strCommand)

        Try
            Dim wshShell
            wshShell = CreateObject("WScript.Shell")
            ' An empty or declined ("-") global path always opens the file dialog, since "" is
            ' never an existing file.
            If String.IsNullOrEmpty(g_strBartenderPath) OrElse g_strBartenderPath = "-" Then
                g_strBartenderPath = FindBartenderPath("")
            End If
            ' If the user cancelled the dialog, nothing is run.
            If g_strBartenderPath = "-" Then Exit Sub

            Dim strCmd As String
            strCmd = """" & g_strBartenderPath & """ " & strCommand
            wshShell.Run(strCmd, AppWinStyle.MinimizedNoFocus)

        Catch ex As Exception
            MessageBox.Show("Exception Number: " + Err.Number.ToString() + Microsoft.VisualBasic.ControlChars.CrLf + Microsoft.VisualBasic.ControlChars.CrLf + "Exception Information :" + ex.ToString(), "Exception", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


    End Sub
    Public Sub OpenBartenderSilent()
        Try
            ' An empty command starts the program with no switches.
            SendCommandsToBartender("")
        Catch ex As Exception
            MessageBox.Show("Exception Number: " + Err.Number.ToString() + Microsoft.VisualBasic.ControlChars.CrLf + Microsoft.VisualBasic.ControlChars.CrLf + "Exception Information :" + ex.ToString(), "Exception", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub

    Public Sub CloseBartender()
        Try
            Dim intTrys As Integer = 5
            ' Each check enumerates all top-level windows again. At most five "/X" commands are
            ' sent while a caption still begins with "BarTender".
            Do While (CheckBartenderRunning() And intTrys > 0)
                SendCommandsToBartender("/X")
                intTrys -= 1
            Loop
            ' The processes named "bartend" are handled whether or not the loop above succeeded.
            ' The name has no ".exe" extension because GetProcessesByName expects it that way.
            CloseRunningProcess("bartend")
        Catch ex As Exception
            MessageBox.Show("Exception Number: " + Err.Number.ToString() + Microsoft.VisualBasic.ControlChars.CrLf + Microsoft.VisualBasic.ControlChars.CrLf + "Exception Information :" + ex.ToString(), "Exception", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub

    Public Function OpenLabelAndPrint(ByVal strLabelPath As String, Optional ByVal intNoOfCopies As Integer = 1)
        Try
            Dim oAssem As Reflection.Assembly = Reflection.Assembly.GetExecutingAssembly()
            Dim strPrintCopies As String = " /C=" & intNoOfCopies
            ' Quotes are stripped from the label path so that the wrapping quotes stay balanced.
            ' For example, C:\L\asset.btw with 2 copies gives /F="C:\L\asset.btw" /P /C=2.
            Dim strSwitchPath As String = "/F=""" & Replace(strLabelPath, """", "") & """ /P" & strPrintCopies
            SendCommandsToBartender(strSwitchPath)
        Catch ex As Exception
            MessageBox.Show("Exception Number: " + Err.Number.ToString() + Microsoft.VisualBasic.ControlChars.CrLf + Microsoft.VisualBasic.ControlChars.CrLf + "Exception Information :" + ex.ToString(), "Exception", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    Public Function CheckBartenderRunning() As Boolean
        Dim dtt As DataTable
        CheckBartenderRunning = False
        Try
            dtt = GetActiveProcesses()
            For Each drRow As DataRow In dtt.Rows
                ' The first nine characters of the caption are compared case-sensitively. The loop
                ' continues after a match, and an error leaves the result False.
                If Mid(drRow.Item("WindowCaption"), 1, 9) = "BarTender" Then
                    CheckBartenderRunning = True
                End If
            Next
        Catch ex As Exception
            MessageBox.Show("Exception Number: " + Err.Number.ToString() + Microsoft.VisualBasic.ControlChars.CrLf + Microsoft.VisualBasic.ControlChars.CrLf + "Exception Information :" + ex.ToString(), "Exception", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    Private Sub CloseRunningProcess(ByVal strProcesName As String)
        Dim Processlist() As Process
        Try
            Processlist = Process.GetProcessesByName(strProcesName)
            For i As Integer = 0 To Processlist.Length - 1
                ' CloseMainWindow only asks the window to close. Close and Dispose then release
                ' this Process object and do not end the process.
                Processlist(i).CloseMainWindow()
                Processlist(i).Close()
                Processlist(i).Dispose()
            Next
        Catch ex As Exception
            MessageBox.Show("Exception Number: " + Err.Number.ToString() + Microsoft.VisualBasic.ControlChars.CrLf + Microsoft.VisualBasic.ControlChars.CrLf + "Exception Information :" + ex.ToString(), "Exception", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


    End Sub

    Public Function GetActiveProcesses() As DataTable
        Dim dr As DataRow
        Dim dtCaption As DataColumn
        Dim dtClassName As DataColumn
        Dim dtHandle As DataColumn
        Dim dataTable As New DataTable
        Try
            ' The table is rebuilt on every call, so rows never carry over between checks. All
            ' three columns hold strings, including the handle.
            dt = New DataTable("Processes")

            dtCaption = New DataColumn("WindowCaption")
            dtCaption.DataType = Type.GetType("System.String")
            dt.Columns.Add(dtCaption)

            dtClassName = New DataColumn("ClassName")
            dtClassName.DataType = Type.GetType("System.String")
            dt.Columns.Add(dtClassName)

            dtHandle = New DataColumn("WindowHandle")
            dtHandle.DataType = Type.GetType("System.String")
            dt.Columns.Add(dtHandle)

            ' EnumWindows calls FillActiveProcessDataTable once for each top-level window before
            ' it returns, so the columns must be added first.
            Win32API.EnumWindows(New Win32API.EnumWindowsCallback(AddressOf FillActiveProcessDataTable), 0)
            dataTable = dt
            Console.Write(ControlChars.NewLine)
            For Each dr In dt.Rows
                Console.Write(dr(0) & "," & dr(1) & "," & dr(2) & ControlChars.NewLine)
            Next
        Catch ex As Exception
            MessageBox.Show("Exception Number: " + Err.Number.ToString() + Microsoft.VisualBasic.ControlChars.CrLf + Microsoft.VisualBasic.ControlChars.CrLf + "Exception Information :" + ex.ToString(), "Exception", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' If an exception occurs, the table returned is the empty one created at the start.
        ' CheckBartenderRunning then sees no rows and reports False.
        Return dataTable
    End Function
    ''' <summary>
    ''' Returning True tells EnumWindows to continue. After an exception the function falls through
    ''' and returns False by default, which ends the enumeration early. Captions and class names
    ''' longer than the 255-character buffers are truncated.
    ''' </summary>
    Private Function FillActiveProcessDataTable(ByVal hWnd As Integer, ByVal lParam As Integer) As Boolean
        Try
            Dim sb As StringBuilder = New StringBuilder(255)
            Dim sbClassName As StringBuilder = New StringBuilder(255)
            Win32API.GetWindowText(hWnd, sb, 255)
            Win32API.GetClassName(hWnd, sbClassName, 255)

            Dim dr As DataRow = dt.NewRow
            dr("WindowCaption") = sb.ToString
            dr("ClassName") = sbClassName.ToString
            dr("WindowHandle") = hWnd.ToString
            dt.Rows.Add(dr)
            Return True
        Catch ex As Exception
            MessageBox.Show("Exception Number: " + Err.Number.ToString() + Microsoft.VisualBasic.ControlChars.CrLf + Microsoft.VisualBasic.ControlChars.CrLf + "Exception Information :" + ex.ToString(), "Exception", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Function
End Class

Imports System.IO
Imports System.Data.SqlClient
Imports System.Runtime.CompilerServices

Module mdlLogging

    Dim strCnn = mdlStartUp.Settings.ConnectionString

    ''' <summary>
    ''' Never throws: a failed insert is retried by logging that failure's own message, and if that
    ''' also fails it only goes to the console.
    ''' </summary>
    Public Sub LogError(strDescription As String)
        Try
            clsxErrorLogging.Insert(strDescription, Now(), ApplicationVariables.gUserID)
        Catch ex As Exception
            Try
                clsxErrorLogging.Insert(ex.Message, Now(), ApplicationVariables.gUserID)
            Catch ex1 As Exception
                Console.WriteLine(ex1.Message)
            End Try
        End Try
    End Sub

    Public Sub LogException(ex As Exception)
        Dim strMethod As String = mdlLogging.GetMethodName()
        ' Formatting ex uses its ToString, so the stack trace is kept. strMethod names this method
        ' itself, not the one that threw.
        Dim strMsg = String.Format("{0} - {1}", strMethod, ex)
        LogError(strMsg)
    End Sub

    'backup just incase the database is wrong.
    Public Sub ExceptionHandler(strDescription As String)
        WriteLogFile(strDescription)
    End Sub

    ''' <summary>
    ''' Writes to a datafile in the current bin folder
    ''' </summary>
    Private Sub WriteLogFile(strDescription As String)
        Try
            ' Append mode creates the file if it is missing. Each entry is a time line, a blank
            ' line, the text, then a separator.
            Dim strFile As String = Application.StartupPath & "\Log.txt"
            Using objNewFile As StreamWriter = New StreamWriter(strFile, True)
                objNewFile.WriteLine("Logged - " & Now())
                objNewFile.WriteLine("")
                objNewFile.WriteLine(strDescription)
                objNewFile.WriteLine("--------------------------------------------")
                objNewFile.Close()
            End Using
        Catch ex As Exception
            ' A failed file write goes to the database log instead.
            LogError("mdlLogging - WriteLogFile:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Appends one time-stamped line to SyncLog.txt beside the program; the sync screens trace the
    ''' records they process with it. A failed write goes to the database log.
    ''' </summary>
    Public Sub WriteToTextFile(strText As String)
        Try
            Using objFile As StreamWriter = New StreamWriter(Path.Combine(Application.StartupPath, "SyncLog.txt"), True)
                objFile.WriteLine(Now() & " - " & strText)
            End Using
        Catch ex As Exception
            LogError("mdlLogging - WriteToTextFile:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Retrieves the method name of the calling sub or function.
    ''' Uses CallerMemberName to get the method name automatically based on caller.
    ''' </summary>
    ''' <param name="strCaller">does not need to be passed in. (opt)</param>
    ''' <returns>string: calling method name</returns>
    Public Function GetMethodName(<CallerMemberName> Optional ByVal strCaller As String = "") As String
        ' The compiler fills strCaller with the calling member's name. A passed value overrides
        ' it.
        Return strCaller
    End Function

End Module

Imports System.Runtime.InteropServices

''' <summary>
''' Stands in for the Windows Script Host shell object that CreateObject("WScript.Shell") gives on
''' Windows (mdlGeneralBartender.vb): Run starts the named program with the rest of the line as its
''' arguments, and returns without waiting unless asked to.
''' </summary>
<ComVisible(True), ProgId("WScript.Shell")>
Public Class WScriptShell

    Public Function Run(ByVal strCommand As String, Optional ByVal intWindowStyle As Integer = 1, Optional ByVal blnWaitOnReturn As Boolean = False) As Integer
        Dim strFile As String
        Dim strArguments As String = ""
        strCommand = strCommand.Trim()
        If strCommand.StartsWith("""") Then
            Dim intEnd As Integer = strCommand.IndexOf(""""c, 1)
            If intEnd < 0 Then intEnd = strCommand.Length
            strFile = strCommand.Substring(1, intEnd - 1)
            If intEnd < strCommand.Length Then strArguments = strCommand.Substring(intEnd + 1).Trim()
        Else
            Dim intSpace As Integer = strCommand.IndexOf(" "c)
            strFile = If(intSpace < 0, strCommand, strCommand.Substring(0, intSpace))
            If intSpace >= 0 Then strArguments = strCommand.Substring(intSpace + 1).Trim()
        End If

        Dim psiStart As New ProcessStartInfo(strFile, strArguments)
        psiStart.UseShellExecute = False
        Dim prcRun As Process = Process.Start(psiStart)
        If blnWaitOnReturn Then
            prcRun.WaitForExit()
            Return prcRun.ExitCode
        End If
        Return 0
    End Function

End Class

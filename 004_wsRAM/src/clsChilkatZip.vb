' Wraps the Chilkat.Zip library to compress one file or folder into a new archive and to extract
' an archive into a folder. Each routine builds its own Zip object, unlocks it with the shared
' application code, and then runs its steps in order. The first step that fails shows the
' library's error text in a message box and stops the routine.
Imports System.IO

Public Class clsChilkatZip

    Friend Shared Sub ZipFile(strFileName As String, strZippedFileName As String)
        Dim zip As New Chilkat.Zip

        Dim success As Boolean

        success = zip.UnlockComponent(ApplicationVariables.g_strChilkatZipCode)
        If (success <> True) Then
            MessageBox.Show(zip.LastErrorText)
            Exit Sub
        End If

        ' NewZip only starts an archive in memory, and nothing reaches the disk until
        ' WriteZipAndClose runs.
        success = zip.NewZip(strZippedFileName)
        If (success <> True) Then
            MessageBox.Show(zip.LastErrorText)
            Exit Sub
        End If


        success = zip.AppendOneFileOrDir(strFileName, False)
        If (success <> True) Then
            MessageBox.Show(zip.LastErrorText)
            Exit Sub
        End If

        '  Write the zip to the file system.
        success = zip.WriteZipAndClose()
        If (success <> True) Then
            MessageBox.Show(zip.LastErrorText)
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Exiting early after a failed unlock or open returns Long's default of 0, while a negative
    ''' value comes from Unzip itself.
    ''' </summary>
    Friend Shared Function UnZipFile(strZipFileName As String, strExtractPath As String) As Long

        Dim zip As New Chilkat.Zip

        Dim success As Boolean

        success = zip.UnlockComponent(ApplicationVariables.g_strChilkatZipCode)
        If (success <> True) Then
            MessageBox.Show(zip.LastErrorText)
            Exit Function
        End If

        '  Open an existing .zip:
        success = zip.OpenZip(strZipFileName)
        If (success <> True) Then
            MessageBox.Show(zip.LastErrorText)
            Exit Function
        End If

        Dim numFilesAndDirs As Long

        numFilesAndDirs = zip.Unzip(strExtractPath)

        ' A negative count is still returned after the message, so callers can check for it.
        If (numFilesAndDirs < 0) Then
            MessageBox.Show(zip.LastErrorText)
        End If

        Return numFilesAndDirs

    End Function

End Class

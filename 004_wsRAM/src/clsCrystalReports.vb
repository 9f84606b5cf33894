Public Class clsCrystalReports


    ''' <summary>
    ''' Best-effort cleanup: every failure is swallowed, so callers never see an exception and
    ''' nothing reports what was left behind.
    ''' </summary>
    Public Shared Sub DeleteCrystalTempFiles()

        'delete temp files and dir

        Try

            Dim strFile As String
            ' Delete temporary files whose path contains "rpt"
            For Each strFile In System.IO.Directory.GetFiles( _
                            System.Environment.GetEnvironmentVariable("TEMP"))
                Try
                    ' InStr is case-sensitive and matches "rpt" anywhere in the full path, not
                    ' just in the extension.
                    If (InStr(strFile, "rpt") > 0) Then

                        Try
                            System.IO.File.Delete(strFile)
                        Catch ex As Exception
                            ' File may be in use or access denied; skip it
                        End Try

                    End If
                Catch
                    ' Ignore any other errors that may occur
                End Try
            Next

            ' This runs after the file pass and visits only top-level entries of TEMP, never
            ' nested ones.
            For Each strFile In System.IO.Directory.GetDirectories( _
                            System.Environment.GetEnvironmentVariable("TEMP"))
                Try
                    If (InStr(strFile, "rpt") > 0) Then

                        Try
                            System.IO.Directory.Delete(strFile)
                        Catch ex As Exception
                            ' Directory may be in use, not empty or access denied; skip it
                        End Try

                    End If
                Catch
                    ' Ignore any other errors that may occur
                End Try
            Next

        Catch ex As Exception

        End Try

    End Sub


End Class

' Supplies the connection string. It comes either from an explicit SetConnectionString call or,
' lazily on first read, from the first line of a settings file that contains a ConnectionString
' tag. The result is cached in m_ConnectionString, so a value set before the first read means the
' file is never opened.
Imports Deklarit.Configuration
Imports System.IO

Public Class DefaultConfigurationProvider
    Implements IConfigurationProvider

    Private m_ConnectionString As String

    Public Sub SetConnectionString(ByVal sConnStr As String)
        m_ConnectionString = sConnStr
    End Sub

    Public ReadOnly Property ConnectionString() As String _
        Implements Deklarit.Configuration.IConfigurationProvider.ConnectionString
        Get
            ' Nothing means the value has been neither set nor read yet. An empty string counts as
            ' cached, so a file with no matching line gives an empty string and is not read again.
            If m_ConnectionString Is Nothing Then
                Dim strConStrFile As String = "C:\ProgramData\Valtatia Pty Ltd\Cyrofen Asset Consumable Manager\settings.xml"
                Dim sReader As StreamReader 'Initialise

                ' If the file is missing, this constructor throws. The field then stays Nothing,
                ' so the next read tries the file again.
                sReader = New StreamReader(strConStrFile)

                Dim vResult As String = "" 'Default
                Dim sLine As String
                While sReader.Peek <> -1
                    sLine = sReader.ReadLine
                    If InStr(sLine, "<ConnectionString>") > 0 Then
                        ' Only the tags themselves are removed, and text around them stays. For
                        ' example, "  <ConnectionString>abc</ConnectionString>" yields "  abc".
                        vResult = Replace(sLine, "<ConnectionString>", "")
                        vResult = Replace(vResult, "</ConnectionString>", "")
                        Exit While
                    End If
                End While
                sReader.Close()
                m_ConnectionString = vResult
            End If
            Return m_ConnectionString
        End Get
    End Property
End Class

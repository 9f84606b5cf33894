' Shared network helpers built on System.Net.Dns and My.Computer.Network: the host name, a local
' address chosen by its text, and a ping sweep across the last octet of a server's IPv4 address.
' The methods keep no state and each resolves DNS on its own. The first two swallow exceptions,
' returning Nothing or an empty string.
Imports System.Net
Imports System.Net.NetworkInformation


Public Class clsNetwork

    Public Shared Function GetMachineName() As String
        Try
            GetMachineName = System.Net.Dns.GetHostName()
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Chooses the first host address whose text is all digits once dots are removed, so dotted
    ''' IPv4 forms win over addresses containing colons or hex letters. If none qualifies, x ends
    ''' equal to the array length, the final indexer throws, and the empty string is returned.
    ''' </summary>
    Public Shared Function GetMachineIPAddress() As String
        ' gets the actual IP address
        Dim strHostName As String
        Dim strIPAddress As String = ""
        Dim strIPAddConvert As String = ""
        Dim blnIsNumaric As Boolean = False
        Try
            strHostName = System.Net.Dns.GetHostName()

            Dim arrAddress As IPAddress() = System.Net.Dns.GetHostAddresses(strHostName)
            Dim x As Integer
            For x = 0 To arrAddress.Length - 1
                strIPAddConvert = arrAddress(x).ToString()
                strIPAddConvert = Replace(strIPAddConvert, ".", "")
                blnIsNumaric = True
                For l As Integer = 0 To strIPAddConvert.Length - 1
                    If Not (IsNumeric(Mid(strIPAddConvert, l + 1, 1))) Then
                        blnIsNumaric = False
                        Exit For
                    End If
                Next l
                If blnIsNumaric Then
                    Exit For
                End If
            Next x

            strIPAddress = System.Net.Dns.GetHostAddresses(strHostName)(x).ToString()
        Catch ex As Exception
        End Try

        GetMachineIPAddress = strIPAddress

    End Function


    ''' <summary>
    ''' Takes the server's first IPv4 address and returns Nothing if there is none. It pings that
    ''' address with a 200 ms timeout, and only if it answers pings last octets 1 to 255 with 500 ms
    ''' each, collecting responders in a one-column "IP Address" table. The sweep is sequential, so
    ''' a silent range takes about 255 × 0.5 s, roughly two minutes. DNS exceptions are not caught.
    ''' </summary>
    Public Shared Function GetIPAddresses(ByVal strServerName As String) As DataSet

        Dim strCurrentHost As String
        Dim aHosts() As String
        Dim xTable As DataTable = New DataTable

        Dim colIPAddress As DataColumn = New DataColumn
        colIPAddress.DataType = System.Type.GetType("System.String")
        colIPAddress.ColumnName = "IP Address"
        xTable.Columns.Add(colIPAddress)

        Dim ipHost As IPAddress = Array.Find(System.Net.Dns.GetHostAddresses(strServerName), Function(a As IPAddress) a.AddressFamily = System.Net.Sockets.AddressFamily.InterNetwork)
        If ipHost Is Nothing Then Return Nothing
        strCurrentHost = ipHost.ToString
        aHosts = Split(strCurrentHost, ".")


        If My.Computer.Network.Ping(strCurrentHost, 200) Then
            For i As Integer = 1 To 255
                strCurrentHost = aHosts(0) & "." & aHosts(1) & "." & aHosts(2) & "." & CStr(i)
                If My.Computer.Network.Ping(strCurrentHost, 500) Then
                    Dim dr As DataRow = xTable.NewRow
                    dr("IP Address") = strCurrentHost
                    xTable.Rows.Add(dr)
                End If
            Next
            GetIPAddresses = New DataSet
            GetIPAddresses.Tables.Add(xTable)

        Else
            GetIPAddresses = Nothing

        End If

    End Function

End Class

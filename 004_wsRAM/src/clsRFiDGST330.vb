''' <summary>
''' Turns a hex tag string into a "U"-prefixed hex string. ConvertData pads the value to 40 bits and
''' splits it into ten 4-bit groups. It swaps each adjacent pair of groups and reverses the bits
''' inside each group with MirrorString. Any exception makes it return Nothing.
''' </summary>
Public Class clsRFiDGST330

    Friend Shared Function ConvertData(ByVal strData As String) As String

        Dim lngMain As Long
        Dim strBinary As String
        Dim strArray(9) As String
        Dim intFrom As Integer = 1

        Try

            ' A value too large for Int64 or a non-hex character throws here, so Nothing is
            ' returned.
            lngMain = Convert.ToInt64(strData, 16)
            strBinary = Convert.ToString(lngMain, 2)

            'in case leading zeros are missing from hex to binary
            For l As Integer = 0 To 39
                ' Left-pads the binary to 40 characters, so hex "10" (binary "10000") gains 35
                ' leading zeros.
                If strBinary.Length < 40 Then
                    strBinary = "0" & strBinary
                Else : Exit For
                End If
            Next l

            'get individual binary bytes
            For k As Integer = 0 To 9
                ' Mid is 1-based, so group k covers characters 4k+1 to 4k+4.
                strArray(k) = Mid(strBinary, intFrom, 4)
                intFrom = (k + 1) * 4 + 1
            Next k

            'mirror the total string byte by byte
            Dim strTotal As String
            ' For hex "10", groups 0 to 7 are "0000", group 8 is "0001" and group 9 is "0000". The
            ' string ends "0000" & "1000", which is value 8.
            strTotal = MirrorString(strArray(1)) & MirrorString(strArray(0)) &
                            MirrorString(strArray(3)) & MirrorString(strArray(2)) &
                            MirrorString(strArray(5)) & MirrorString(strArray(4)) &
                            MirrorString(strArray(7)) & MirrorString(strArray(6)) &
                            MirrorString(strArray(9)) & MirrorString(strArray(8))

            'convert the 40bit binary to hex again
            lngMain = Convert.ToInt64(strTotal, 2)
            ' Leading zeros are dropped, so the "10" example returns "U8" and the output has no
            ' fixed width.
            strTotal = "U" & UCase(Convert.ToString(lngMain, 16))

            Return strTotal

        Catch ex As Exception
        End Try

    End Function

    ''' <summary>
    ''' Reverses a string by appending characters from its end, e.g. "0001" becomes "1000". An empty
    ''' or Nothing input returns Nothing, and concatenation in ConvertData treats that as empty.
    ''' </summary>
    Friend Shared Function MirrorString(ByVal strData As String) As String

        Try
            For i As Integer = 0 To strData.Length - 1
                MirrorString += Mid(strData, strData.Length - i, 1)
            Next i
        Catch ex As Exception
        End Try

    End Function

End Class

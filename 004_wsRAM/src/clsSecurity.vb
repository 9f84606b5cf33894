' Encrypts and decrypts strings with DES, using a key and IV fixed at construction from ASCII
' bytes and Base64 as the text form. SetEnc picks the provider, and both public DES methods ask
' for plain DES. Exceptions are written through LogError and an empty string is returned. Separate
' RSA helpers build a new RSACryptoServiceProvider on every call.
Imports System.IO
Imports System.Security.Cryptography

Public Class clsSecurity
    Private mCSP As SymmetricAlgorithm

    ''' <summary>
    ''' ASCII encoding gives one byte per character, and DES needs an 8-byte key and an 8-byte IV.
    ''' </summary>
    Private ByteConverter As System.Text.ASCIIEncoding = New System.Text.ASCIIEncoding

    Private mCSPKey() As Byte
    Private mCSPIV() As Byte

    Sub New()
        mCSPKey = ByteConverter.GetBytes("KEY-HERE")
        mCSPIV = ByteConverter.GetBytes("IV--HERE")
    End Sub

#Region "Public"
    ''' <summary>
    ''' Converts UTF-8 bytes to ciphertext with the provider's default CBC mode and PKCS7 padding,
    ''' then to Base64. Example: a 5-byte input pads to one 8-byte block, giving 12 Base64
    ''' characters.
    ''' </summary>
    Public Function DESEncryptString(ByVal strData As String) As String
        Dim strEncryptedData As String = ""

        Try
            mCSP = SetEnc(False)

            mCSP.Key = mCSPKey
            mCSP.IV = mCSPIV

            Dim cStream As ICryptoTransform = mCSP.CreateEncryptor(mCSP.Key, mCSP.IV)

            Dim btData() As Byte
            btData = System.Text.Encoding.UTF8.GetBytes(strData)

            Dim ms As New MemoryStream()
            Dim cs As New CryptoStream(ms, cStream, CryptoStreamMode.Write)

            cs.Write(btData, 0, btData.Length)
            ' Writes the padded final block; without it the last partial block would never reach
            ' the stream.
            cs.FlushFinalBlock()
            cs.Close()

            ' MemoryStream.ToArray still works after the CryptoStream has closed the underlying
            ' stream.
            strEncryptedData = Convert.ToBase64String(ms.ToArray)
        Catch ex As Exception
            LogError("clsSecurity:DESEncryptString" & vbCrLf & "Exception Number: " & Err.Number.ToString & vbCrLf & "Exception Information :" & ex.ToString)
        End Try

        Return strEncryptedData
    End Function

    ''' <summary>
    ''' Reverses DESEncryptString with the same key and IV. Invalid Base64 or bad padding raises an
    ''' exception, which is logged, and "" is returned.
    ''' </summary>
    Public Function DESDecryptString(ByVal strData As String) As String
        Dim strDecryptedData As String = ""

        Try
            mCSP = SetEnc(False)

            mCSP.Key = mCSPKey
            mCSP.IV = mCSPIV

            Dim cStream As ICryptoTransform = mCSP.CreateDecryptor(mCSP.Key, mCSP.IV)

            Dim btData As Byte()
            btData = System.Convert.FromBase64String(strData)

            Dim ms As New MemoryStream()
            Dim cs As New CryptoStream(ms, cStream, CryptoStreamMode.Write)

            cs.Write(btData, 0, btData.Length)
            cs.FlushFinalBlock()
            cs.Close()

            strDecryptedData = System.Text.Encoding.UTF8.GetString(ms.ToArray)
        Catch ex As Exception
            LogError("clsSecurity:DESDecryptString" & vbCrLf & "Exception Number: " & Err.Number.ToString & vbCrLf & "Exception Information :" & ex.ToString)
        End Try

        Return strDecryptedData
    End Function

#End Region

#Region "Private"
    ''' <summary>
    ''' TripleDES needs a 16- or 24-byte key, so the 8-byte key here suits only the DES branch.
    ''' </summary>
    Private Function SetEnc(ByVal blnTripleDES As Boolean) As SymmetricAlgorithm
        Try
            If blnTripleDES = False Then
                Return New DESCryptoServiceProvider
            Else
                Return New TripleDESCryptoServiceProvider
            End If
        Catch ex As Exception
            LogError("clsSecurity:SetEnc" & vbCrLf & "Exception Number: " & Err.Number.ToString & vbCrLf & "Exception Information :" & ex.ToString)
            Return New DESCryptoServiceProvider
        End Try

    End Function

    ''' <summary>
    ''' Encrypts the ASCII bytes with PKCS#1 v1.5 padding (fOAEP False) under the key pair the new
    ''' provider generates. It returns Base64 on success and "" after a logged failure.
    ''' </summary>
    Public Function RSAEncrypt(ByVal strData As String) As String
        Try
            Dim ByteConverter As System.Text.ASCIIEncoding = New System.Text.ASCIIEncoding()
            Dim dataToEncrypt As Byte() = ByteConverter.GetBytes(strData)
            Dim RSA As RSACryptoServiceProvider = New RSACryptoServiceProvider
            Dim encryptedData As Byte()
            encryptedData = RSA.Encrypt(dataToEncrypt, False)

            Dim strEncrypted As String
            strEncrypted = Convert.ToBase64String(encryptedData)
            Return strEncrypted
        Catch ex As Exception
            LogError("clsSecurity:RSAEncrypt" & vbCrLf & "Exception Number: " & Err.Number.ToString & vbCrLf & "Exception Information :" & ex.ToString)
        End Try

        Return ""
    End Function

    ''' <summary>
    ''' Treats the input's ASCII bytes as ciphertext for a newly created provider. It returns the
    ''' argument as passed, and any exception is logged.
    ''' </summary>
    Public Function RSADecrypt(ByVal strData As String) As String
        Try
            Dim ByteConverter As System.Text.ASCIIEncoding = New System.Text.ASCIIEncoding()
            Dim dataToDecrypt As Byte() = ByteConverter.GetBytes(strData)
            Dim RSA As RSACryptoServiceProvider = New RSACryptoServiceProvider
            Dim decryptedData As Byte()
            decryptedData = RSA.Decrypt(dataToDecrypt, False)

            Dim strEncrypted As String
            strEncrypted = ByteConverter.GetString(decryptedData)
        Catch ex As Exception
            LogError("clsSecurity:RSADecrypt" & vbCrLf & "Exception Number: " & Err.Number.ToString & vbCrLf & "Exception Information :" & ex.ToString)
        End Try

        Return strData
    End Function
#End Region

End Class

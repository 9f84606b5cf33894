Imports System.IO
Imports System.IO.Compression
Imports System.Text
Imports System.Security.Cryptography

Friend Module mdlEncryption

    ' encrypt / decrypt strings
    ' Create an IV and a KEY
    ' IV & KEY should be 8 characters so for this example I have chosen ASCII characters
    ' you can choose something different of course
    ' or both binary assignments
    Private mCSP As SymmetricAlgorithm
    Private ByteConverter As ASCIIEncoding = New ASCIIEncoding()

    Private mCSPKey As Byte() = ByteConverter.GetBytes("B0f3c7N9")
    Private mCSPIV As Byte() = ByteConverter.GetBytes("vp1WQb5x")
    ' One RSA key pair for the module, so RSADecrypt reads what RSAEncrypt wrote.
    Private mRSA As RSACryptoServiceProvider = New RSACryptoServiceProvider()


    Public Function DESEncryptString(ByVal strData As String) As String
        Dim EncryptString As String = ""

        Try
            mCSP = SetEnc(False) 'False=DES

            ' Set the key and IV for the CryptoService Provider.
            mCSP.Key = mCSPKey
            mCSP.IV = mCSPIV

            ' Create the encryptor from the CryptoService provider.
            Dim cse As ICryptoTransform = mCSP.CreateEncryptor(mCSP.Key, mCSP.IV)

            ' Create a memory stream to hold the encrypted data.
            Dim byteText As Byte() = System.Text.Encoding.UTF8.GetBytes(strData)
            Dim ms As New MemoryStream()

            ' Create a CryptoStream, pass it the MemoryStream, and the 
            ' encryptor we created above. Set its mode to write. 
            Dim cs As New CryptoStream(ms, cse, CryptoStreamMode.Write)

            ' Write the data to the CryptoStream. Flush it, Close it,
            ' and extract the data from the MemoryStream.
            cs.Write(byteText, 0, byteText.Length)
            cs.FlushFinalBlock()
            cs.Close()

            ' Extract the data from the MemoryStream.  Make
            ' sure to convert it back to a Base64 string for 
            ' storing.
            EncryptString = Convert.ToBase64String(ms.ToArray())

        Catch ex As Exception

        End Try

        Return EncryptString

    End Function


    Public Function DESDecryptString(ByVal strData As String) As String
        Dim DecryptString As String = ""

        Try
            mCSP = SetEnc(False) 'False=DES

            ' Set the key and IV for the CryptoService Provider.
            mCSP.Key = mCSPKey
            mCSP.IV = mCSPIV

            ' Create the decryptor from the CryptoService provider.
            Dim csd As ICryptoTransform = mCSP.CreateDecryptor(mCSP.Key, mCSP.IV)

            ' Convert the encrypted data from the Base64 string and
            ' create a memory stream to hold the decrypted data.
            Dim byteText As Byte() = System.Convert.FromBase64String(strData)
            Dim ms As New MemoryStream()

            ' Create a CryptoStream, pass it the MemoryStream, and the 
            ' decryptor we created above. Set its mode to write. 
            Dim cs As New CryptoStream(ms, csd, CryptoStreamMode.Write)

            ' Write the data to the CryptoStream. Flush it, Close it,
            ' and extract the data from the MemoryStream.
            cs.Write(byteText, 0, byteText.Length)
            cs.FlushFinalBlock()
            cs.Close()

            ' Extract the data from the MemoryStream.  
            DecryptString = System.Text.Encoding.UTF8.GetString(ms.ToArray())

        Catch ex As Exception

        End Try

        Return DecryptString
    End Function

    Private Function SetEnc(ByVal blnTripleDES As Boolean) As SymmetricAlgorithm

        Try
            If blnTripleDES = False Then
                SetEnc = New DESCryptoServiceProvider()
            Else
                SetEnc = New TripleDESCryptoServiceProvider()
            End If
        Catch ex As Exception
            SetEnc = New DESCryptoServiceProvider()
        End Try
    End Function


    Public Function RSAEncrypt(ByVal strData As String) As String

        Try
            ' create byte converter
            Dim ByteConverter As ASCIIEncoding = New ASCIIEncoding()

            ' get the binary values
            Dim byteText As Byte() = ByteConverter.GetBytes(strData)

            ' create CryptoService Provider
            Dim RSA As RSACryptoServiceProvider = mRSA

            Dim encryptedBytes As Byte() = RSA.Encrypt(byteText, False)

            Return Convert.ToBase64String(encryptedBytes)

        Catch ex As Exception
        End Try

        Return ""

    End Function


    Public Function RSADecrypt(ByVal strData As String) As String

        Try
            ' create byte converter
            Dim ByteConverter As ASCIIEncoding = New ASCIIEncoding()

            ' get the binary values
            Dim byteText As Byte() = Convert.FromBase64String(strData)

            ' create CryptoService Provider
            Dim RSA As RSACryptoServiceProvider = mRSA

            Dim decryptedBytes As Byte() = RSA.Decrypt(byteText, False)

            ' -------------------------------------
            ' this retrieves an ASCII string format 
            ' so best to store as binary values in 
            ' a database (i.e. binary field type)
            ' -------------------------------------
            Dim str As String = ByteConverter.GetString(decryptedBytes)
            Return str

        Catch ex As Exception
        End Try

        Return strData
    End Function

End Module

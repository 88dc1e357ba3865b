Module mdlEncryption

#Region "Encryption Functions"
    Private ByteConverter As New System.Text.ASCIIEncoding
    '  8 byte security key.
    Private mCSPKey As Byte() = ByteConverter.GetBytes("CHANGEME")
    '  8 byte security initialisation vector.
    Private mCSPIV As Byte() = ByteConverter.GetBytes("CHANGEIV")
    Private mCSP As System.Security.Cryptography.SymmetricAlgorithm
    '  One RSA key pair for the module, so RSADecrypt undoes RSAEncrypt.
    Private mRSA As New System.Security.Cryptography.RSACryptoServiceProvider

    Public Function DESEncryptString(ByVal strData As String) As String
        Dim strEncrypted As String = ""
        Try
            Dim bytIn As Byte()
            Dim mStream As System.IO.MemoryStream
            Dim cStream As System.Security.Cryptography.CryptoStream

            mCSP = SetEnc(False)
            mCSP.Key = mCSPKey
            mCSP.IV = mCSPIV
            Dim ct As System.Security.Cryptography.ICryptoTransform = mCSP.CreateEncryptor(mCSP.Key, mCSP.IV)

            '  Transform the string to an array of Bytes.
            bytIn = System.Text.Encoding.UTF8.GetBytes(strData)

            ' The intention is to encrypt and decrypt using a MemoryStream 
            '  to contain the data.
            mStream = New System.IO.MemoryStream

            cStream = New System.Security.Cryptography.CryptoStream(mStream, ct, System.Security.Cryptography.CryptoStreamMode.Write)

            '  Write this to the CryptoStream.
            cStream.Write(bytIn, 0, bytIn.Length)

            '  This transfers all remaining bytes to the stream.
            cStream.FlushFinalBlock()
            cStream.Close()

            '  Convert the encrypted information into "text"
            strEncrypted = Convert.ToBase64String(mStream.ToArray)

        Catch ex As Exception
        End Try

        Return strEncrypted
    End Function

    Public Function DESDecryptString(ByVal strData As String) As String
        Dim strDecrypted As String = ""
        Try
            Dim bytIn() As Byte
            Dim mStream As System.IO.MemoryStream
            Dim cStream As System.Security.Cryptography.CryptoStream

            mCSP = SetEnc(False)
            mCSP.Key = mCSPKey
            mCSP.IV = mCSPIV
            Dim ct As System.Security.Cryptography.ICryptoTransform = mCSP.CreateDecryptor(mCSP.Key, mCSP.IV)

            'transform the text to an array of bytes
            bytIn = System.Convert.FromBase64String(strData)

            '  The intention is to encrypt and decrypt using a MemoryStream 
            '  to contain the data.
            mStream = New System.IO.MemoryStream

            '  Set up the stream for writing the data.
            cStream = New System.Security.Cryptography.CryptoStream(mStream, ct, System.Security.Cryptography.CryptoStreamMode.Write)

            '  Write this to the CryptoStream.
            cStream.Write(bytIn, 0, bytIn.Length)

            '  This transfers all remaining bytes to the stream.
            cStream.FlushFinalBlock()
            cStream.Close()

            '  Convert the decrypted bytes back into text
            strDecrypted = System.Text.Encoding.UTF8.GetString(mStream.ToArray)

        Catch ex As Exception
        End Try

        Return strDecrypted
    End Function

    Private Function SetEnc(ByVal blnTripleDES As Boolean) As System.Security.Cryptography.SymmetricAlgorithm
        ' Create the crypto service provider.
        Try
            If Not blnTripleDES Then
                '  Use DES encryption.
                Return New System.Security.Cryptography.DESCryptoServiceProvider
            Else
                Return New System.Security.Cryptography.TripleDESCryptoServiceProvider
            End If
        Catch ex As Exception
            Return New System.Security.Cryptography.DESCryptoServiceProvider
        End Try
    End Function

    Public Function RSAEncrypt(ByVal strData As String) As String

        Try
            Dim byOriginal() As Byte
            Dim byEncrypted() As Byte

            byOriginal = ByteConverter.GetBytes(strData)

            ' Encrypt the original data without OAEP padding.
            byEncrypted = mRSA.Encrypt(byOriginal, False)

            ' Convert the encrypted information into Base64 "text", which keeps every byte
            RSAEncrypt = Convert.ToBase64String(byEncrypted)
        Catch ex As Exception
        End Try

        Return RSAEncrypt
    End Function

    Public Function RSADecrypt(ByVal strData As String) As String

        Try
            Dim byOriginal() As Byte
            Dim byDecrypted() As Byte

            byOriginal = Convert.FromBase64String(strData)

            ' Decrypt the original data without OAEP padding.
            byDecrypted = mRSA.Decrypt(byOriginal, False)

            ' Convert the decrypted information into "text"
            RSADecrypt = ByteConverter.GetString(byDecrypted)
        Catch ex As Exception
        End Try

        Return RSADecrypt
    End Function
#End Region

End Module

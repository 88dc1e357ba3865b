Option Explicit On

Imports System
Imports System.Security.Principal
Imports System.Security.Cryptography
Imports System.Text
Imports System.IO
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports System.Security.Cryptography.X509Certificates

''' DES encryption, RSA encryption,
Public Class clsSecurity

    'DES Encryption and Decryption functions
    'RSA Encryption and Decryprion functions

    'use one provider for DES
    Private mCSP As SymmetricAlgorithm

    Private ByteConverter As New System.Text.ASCIIEncoding
    Private mCSPKey() As Byte = ByteConverter.GetBytes("<DESKEY>") '8 chars = 8 bytes = 64 bits
    Private mCSPIV() As Byte = ByteConverter.GetBytes("<DES_IV>")

    'one RSA key pair per instance, so RSADecrypt undoes RSAEncrypt
    Private mRSACSP As New System.Security.Cryptography.RSACryptoServiceProvider

    '*******************************************************************************'
    ' Encrypt String using Cryptograhy Services Provider (DESCryptoServiceProvider)'
    '*******************************************************************************'
    Public Function DESEncryptString(ByVal strData As String) As String

        'encrypts a string and returns the encrypted string to function caller
        Dim strRes As String = ""

        Try
            mCSP = SetEnc(False)
            mCSP.Key = mCSPKey
            mCSP.IV = mCSPIV
            Dim transform As ICryptoTransform = mCSP.CreateEncryptor(mCSP.Key, mCSP.IV)

            Dim BufferCipher() As Byte = UTF8Encoding.UTF8.GetBytes(strData)
            Dim ms As New MemoryStream
            Dim CSEncStream As New CryptoStream(ms, transform, CryptoStreamMode.Write)

            'enc a byte array and save in to CSEncStream (toms)
            CSEncStream.Write(BufferCipher, 0, BufferCipher.Length)
            ' write the last block to underlying stream and flush
            CSEncStream.FlushFinalBlock()
            ' close
            CSEncStream.Close()
            ' convert buffer to string for return value
            strRes = Convert.ToBase64String(ms.ToArray)

        Catch exc As Exception

            clsGeneralMethods.WriteToLogFile("clsSecurity:DESEncryptString", vbCrLf & "Exception Number: " & Err.Number.ToString() & vbCrLf & "Exception Information :" & exc.ToString())

        End Try

        Return strRes

    End Function

    '*******************************************************************************'
    ' Decrypt String using Cryptograhy Services Provider (DESCryptoServiceProvider)'
    '*******************************************************************************'
    Public Function DESDecryptString(ByVal strData As String) As String

        'decrypt an already encrypted string
        Dim strRes As String = ""

        Try

            If String.IsNullOrEmpty(strData) Then
                Return ""
            End If

            'set encryption type to DES in mCSP object
            mCSP = SetEnc(False)
            mCSP.Key = mCSPKey
            mCSP.IV = mCSPIV
            Dim transform As ICryptoTransform = mCSP.CreateDecryptor(mCSP.Key, mCSP.IV)

            Dim BufferCipher() As Byte = Convert.FromBase64String(strData)
            Dim ms As New MemoryStream
            Dim CSDecStream As New CryptoStream(ms, transform, CryptoStreamMode.Write)

            CSDecStream.Write(BufferCipher, 0, BufferCipher.Length)
            CSDecStream.FlushFinalBlock()
            CSDecStream.Close()

            'convert buffer to string for return value
            strRes = UTF8Encoding.UTF8.GetString(ms.ToArray)

        Catch exc As Exception
            clsGeneralMethods.WriteToLogFile("clsSecurity:DESDecryptString", vbCrLf & "Exception Number: " & Err.Number.ToString() & vbCrLf & "Exception Information :" & exc.ToString())
        End Try

        Return strRes

    End Function

    '*******************************************************************************'
    '* if double DES then use TripleDES Crypto Provider
    '* this is only used internally by strings above
    '*******************************************************************************'
    Private Function SetEnc(ByVal blnTripleDES As Boolean) As SymmetricAlgorithm

        'set encryption provider
        Try
            If blnTripleDES = False Then
                Return New System.Security.Cryptography.DESCryptoServiceProvider
            Else
                Return New System.Security.Cryptography.TripleDESCryptoServiceProvider
            End If
        Catch exc As Exception
            clsGeneralMethods.WriteToLogFile("clsSecurity:SetEnc", vbCrLf & "Exception Number: " & Err.Number.ToString() & vbCrLf & "Exception Information :" & exc.ToString())
            GoTo default_handler
        End Try

default_handler:

        Return New System.Security.Cryptography.DESCryptoServiceProvider

    End Function

    '*******************************************************************************'
    ' Encrypt String using Cryptograhy Services Provider (RSACryptoServiceProvider)'
    '*******************************************************************************'
    Public Function RSAEncrypt(ByVal strData As String) As String

        'encrypts a string
        Try
            Dim bytBuff() As Byte = ByteConverter.GetBytes(strData)
            Dim bytBuffOut() As Byte

            'encrypt data buffer
            bytBuffOut = mRSACSP.Encrypt(bytBuff, False)

            'convert to Base64 for easy data passing, which keeps every cipher byte
            RSAEncrypt = Convert.ToBase64String(bytBuffOut)


        Catch exc As Exception
            clsGeneralMethods.WriteToLogFile("clsSecurity:RSAEncrypt", vbCrLf & "Exception Number: " & Err.Number.ToString() & vbCrLf & "Exception Information :" & exc.ToString())
        End Try

        Return RSAEncrypt

    End Function

    '*******************************************************************************'
    ' Decrypt String using Cryptograhy Services Provider (RSACryptoServiceProvider)'
    '*******************************************************************************'
    Public Function RSADecrypt(ByVal strData As String) As String

        'decrypts a string
        Try

            Dim bytBuff() As Byte = Convert.FromBase64String(strData)
            Dim bytBuffOut() As Byte

            'decrypt data buffer
            bytBuffOut = mRSACSP.Decrypt(bytBuff, False)

            'convert back to string for easy data passing
            RSADecrypt = ByteConverter.GetString(bytBuffOut)


        Catch exc As Exception
            clsGeneralMethods.WriteToLogFile("clsSecurity:RSADecrypt", vbCrLf & "Exception Number: " & Err.Number.ToString() & vbCrLf & "Exception Information :" & exc.ToString())
        End Try

        Return RSADecrypt

    End Function

    '*******************************************************************************'
    '*******************************************************************************'

    Public Function encryptStringToBytes_AES(ByVal plainText As String, ByVal Key As Byte(), ByVal IV As Byte(), ByRef enc As String) As Byte()

        If plainText Is Nothing OrElse plainText.Length <= 0 Then
            Throw New ArgumentNullException("plainText")
        End If

        If Key Is Nothing OrElse Key.Length <= 0 Then
            Throw New ArgumentNullException("Key")
        End If

        If IV Is Nothing OrElse IV.Length <= 0 Then
            Throw New ArgumentNullException("Key")
        End If

        ' Declare the streams used 
        ' to encrypt to an in memory 
        ' array of Bytes.
        Dim msEncrypt As MemoryStream = Nothing

        ' Declare the RijndaelManaged object 
        ' used to encrypt the data.
        Dim aesAlg As RijndaelManaged = Nothing

        Try
            ' Create a RijndaelManaged object
            ' with the specified key and IV.
            aesAlg = New RijndaelManaged()
            aesAlg.Key = Key
            aesAlg.IV = IV

            ' Create an encryptor to perform the stream transform.
            Dim encryptor As ICryptoTransform = aesAlg.CreateEncryptor(aesAlg.Key, aesAlg.IV)

            ' Create the streams used for encryption. 
            msEncrypt = New MemoryStream()

            Using csEncrypt As New CryptoStream(msEncrypt, encryptor, CryptoStreamMode.Write)
                Using swEncrypt As New StreamWriter(csEncrypt)

                    'Write all data to the stream.
                    swEncrypt.Write(plainText)

                End Using
            End Using

        Finally

            ' Clear the RijndaelManaged object.
            If aesAlg IsNot Nothing Then
                aesAlg.Clear()
            End If

        End Try

        enc = Convert.ToBase64String(msEncrypt.ToArray)

        ' Return the encrypted bytes from the memory stream.
        Return msEncrypt.ToArray()

    End Function

    '*******************************************************************************'
    '*******************************************************************************'

    Public Function decryptStringFromBytes_AES(ByVal cipherText() As Byte, ByVal Key As Byte(), ByVal IV As Byte()) As String

        ' Check arguments.
        If cipherText Is Nothing OrElse cipherText.Length <= 0 Then
            Throw New ArgumentNullException("cipherText")
        End If

        If Key Is Nothing OrElse Key.Length <= 0 Then
            Throw New ArgumentNullException("Key")
        End If

        If IV Is Nothing OrElse IV.Length <= 0 Then
            Throw New ArgumentNullException("Key")
        End If

        ' Declare the RijndaelManaged object 
        ' used to decrypt the data.
        Dim aesAlg As RijndaelManaged = Nothing

        ' Declare the string used to hold 
        ' the decrypted text.
        Dim plaintext As String = Nothing

        Try

            ' Create a RijndaelManaged object
            ' with the specified key and IV.
            aesAlg = New RijndaelManaged()
            aesAlg.Key = Key
            aesAlg.IV = IV

            ' Create a decrytor to perform the stream transform.
            Dim decryptor As ICryptoTransform = aesAlg.CreateDecryptor(aesAlg.Key, aesAlg.IV)

            ' Create the streams used for decryption.
            Using msDecrypt As New MemoryStream(cipherText)

                Using csDecrypt As New CryptoStream(msDecrypt, decryptor, CryptoStreamMode.Read)

                    Using srDecrypt As New StreamReader(csDecrypt)

                        ' Read the decrypted bytes from the decrypting stream
                        ' and place them in a string.
                        plaintext = srDecrypt.ReadToEnd()

                    End Using
                End Using
            End Using
        Finally

            ' Clear the RijndaelManaged object.
            If aesAlg IsNot Nothing Then
                aesAlg.Clear()
            End If

        End Try

        Return plaintext

    End Function

End Class

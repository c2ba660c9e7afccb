Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' Turns UTF-8 text into Base64 DES ciphertext and back, in two pairs: FileEncrypt/FileDecrypt use
''' the IVf vector and DBEncrypt/DBDecrypt use IVdb, while all four share one key built from
''' EncryptionKey. Each call rebuilds the key field from the first eight characters of EncryptionKey
''' before using it, so the methods need no particular call order. Text encrypted by one pair only
''' round-trips through the same pair, because the vectors differ. Every method returns an empty
''' string on any exception, so callers cannot tell a failure from an empty result.
''' </summary>
Public Class School
    Dim key As Byte() = New Byte(-1) {}
    ''' <summary>
    ''' Eight-byte vectors match the DES block size; IVf serves only the File pair and IVdb only the
    ''' DB pair.
    ''' </summary>
    Dim IVf As Byte() = New Byte() {214, 158, 35, 191, 74, 119, 160, 205}
    Dim IVdb As Byte() = New Byte() {209, 172, 138, 167, 4, 233, 30, 80}

    Private Const EncryptionKey As String = "CHANGEME" ' Private 

    Public Function FileDecrypt(ByVal stringToDecrypt As String) As String
        Try
            Dim inputByteArray As Byte() = New Byte(stringToDecrypt.Length) {}
            ' Left keeps at most eight characters, and DES needs an eight-byte key, so a shorter
            ' key makes CreateDecryptor throw and the method return an empty string.
            key = Encoding.UTF8.GetBytes(Left(EncryptionKey, 8))
            Dim des As New DESCryptoServiceProvider()
            ' Input that is not valid Base64 throws a FormatException here and lands in the Catch.
            inputByteArray = Convert.FromBase64String(stringToDecrypt)
            Dim ms As New MemoryStream()
            Dim cs As New CryptoStream(ms, des.CreateDecryptor(key, IVf), CryptoStreamMode.Write)
            cs.Write(inputByteArray, 0, inputByteArray.Length)
            ' FlushFinalBlock checks and strips the padding, so corrupt or truncated ciphertext
            ' can throw here.
            cs.FlushFinalBlock()
            Dim textEncoding As Encoding = Encoding.UTF8
            Return textEncoding.GetString(ms.ToArray())
        Catch generatedExceptionName As Exception
            Return ""
        End Try
    End Function

    Public Function FileEncrypt(ByVal stringToEncrypt As String) As String
        Try
            key = Encoding.UTF8.GetBytes(Left(EncryptionKey, 8))
            Dim des As New DESCryptoServiceProvider()
            Dim inputByteArray As Byte() = Encoding.UTF8.GetBytes(stringToEncrypt)
            Dim ms As New MemoryStream()
            Dim cs As New CryptoStream(ms, des.CreateEncryptor(key, IVf), CryptoStreamMode.Write)
            cs.Write(inputByteArray, 0, inputByteArray.Length)
            cs.FlushFinalBlock()
            ' Padding always adds bytes, so a 5-byte input becomes 8 bytes, or 12 Base64
            ' characters, and even empty input gives a full block.
            Return Convert.ToBase64String(ms.ToArray())
        Catch generatedExceptionName As Exception
            Return ""
        End Try
    End Function
    Public Function DBDecrypt(ByVal stringToDecrypt As String) As String
        Try
            Dim inputByteArray As Byte() = New Byte(stringToDecrypt.Length) {}
            key = Encoding.UTF8.GetBytes(Left(EncryptionKey, 8))
            Dim des As New DESCryptoServiceProvider()
            inputByteArray = Convert.FromBase64String(stringToDecrypt)
            Dim ms As New MemoryStream()
            ' Decrypting with IVdb means File-pair ciphertext does not round-trip correctly here.
            Dim cs As New CryptoStream(ms, des.CreateDecryptor(key, IVdb), CryptoStreamMode.Write)
            cs.Write(inputByteArray, 0, inputByteArray.Length)
            cs.FlushFinalBlock()
            Dim textEncoding As Encoding = Encoding.UTF8
            Return textEncoding.GetString(ms.ToArray())
        Catch generatedExceptionName As Exception
            Return ""
        End Try
    End Function

    Public Function DBEncrypt(ByVal stringToEncrypt As String) As String
        Try
            key = Encoding.UTF8.GetBytes(Left(EncryptionKey, 8))
            Dim des As New DESCryptoServiceProvider()
            Dim inputByteArray As Byte() = Encoding.UTF8.GetBytes(stringToEncrypt)
            Dim ms As New MemoryStream()
            Dim cs As New CryptoStream(ms, des.CreateEncryptor(key, IVdb), CryptoStreamMode.Write)
            cs.Write(inputByteArray, 0, inputByteArray.Length)
            cs.FlushFinalBlock()
            Return Convert.ToBase64String(ms.ToArray())

        Catch generatedExceptionName As Exception
            Return ""
        End Try
    End Function

End Class

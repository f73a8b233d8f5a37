Option Compare Text

Imports System.Security.Cryptography
Imports System.IO
Imports System.Text

''' <summary>
''' Turns strings into Base64 text with DES and back again, using the key held in the instance and a
''' fixed IV.
''' </summary>
Public Class Security

    ''' <summary>
    ''' Protected, so a derived class can read or replace the key that both directions use.
    ''' </summary>
    Protected key As String

    Sub New()
        'Change here the private key to your own
        'Don't do it afterwards, or Strings encrypted befor will not be decrypted!
        key = "CHANGEME"
    End Sub

    ''' <summary>
    ''' Output is Base64, so it can be stored as plain text and passed to decryptString later.
    ''' </summary>
    Public Function encryptString(ByVal strtext As String) As String
        encryptString = Encrypt(strtext, key)
    End Function

    Public Function decryptString(ByVal strtext As String) As String
        decryptString = Decrypt(strtext, key)
    End Function

    Private Function Encrypt(ByVal strText As String, ByVal strEncrKey As String) As String
        Dim byKey As Byte() = New Byte(-1) {}
        ' Decrypt uses the same IV bytes. If the two arrays ever differ, the start of the
        ' decrypted text comes out wrong.
        Dim byIV() As Byte = {&H12, &H34, &H56, &H78, &H90, &HAB, &HCD, &HEF}

        Try
            ' Left keeps at most 8 characters of the key. DES needs exactly 8 key bytes, so a key
            ' that yields another byte count makes CreateEncryptor throw.
            byKey = System.Text.Encoding.UTF8.GetBytes(Left(strEncrKey, 8))

            Dim des As New DESCryptoServiceProvider()
            Dim inputByteArray() As Byte = Encoding.UTF8.GetBytes(strText)

            Dim ms As New MemoryStream()
            Dim cs As New CryptoStream(ms, des.CreateEncryptor(byKey, byIV), CryptoStreamMode.Write)
            cs.Write(inputByteArray, 0, inputByteArray.Length)
            cs.FlushFinalBlock()

            ' FlushFinalBlock writes the padded last block before ms is read. Without it, the
            ' final bytes would be missing from the output.
            Return Convert.ToBase64String(ms.ToArray())
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Reverses Encrypt: decodes the Base64, decrypts with the same key and IV, and reads the
    ''' result as UTF-8.
    ''' </summary>
    Private Function Decrypt(ByVal strText As String, ByVal sDecrKey As String) As String
        Dim byKey As Byte() = New Byte(-1) {}
        Dim IV As Byte() = {&H12, &H34, &H56, &H78, &H90, &HAB, &HCD, &HEF}
        Dim inputByteArray(strText.Length) As Byte

        Try
            byKey = System.Text.Encoding.UTF8.GetBytes(Left(sDecrKey, 8))
            Dim des As New DESCryptoServiceProvider()
            ' Input that is not valid Base64 throws FormatException here. A wrong key usually
            ' fails with CryptographicException at FlushFinalBlock. Both exceptions are rethrown
            ' to the caller.
            inputByteArray = Convert.FromBase64String(strText)
            Dim ms As New MemoryStream()
            Dim cs As New CryptoStream(ms, des.CreateDecryptor(byKey, IV), CryptoStreamMode.Write)
            cs.Write(inputByteArray, 0, inputByteArray.Length)
            cs.FlushFinalBlock()
            Dim textEncoding As Encoding = System.Text.Encoding.UTF8
            Return textEncoding.GetString(ms.ToArray())
        Catch ex As Exception
            Throw
        End Try
    End Function

End Class

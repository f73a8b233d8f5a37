' Stand-in for outside code that can't be had (a zip stream class of a third-party library):
' only the members the program calls. Reading hands on to SharpZipLib: the bytes are a zip
' archive holding one entry (the name given is that entry's name), and Read returns its
' decompressed contents.
Imports System.IO
Imports ICSharpCode.SharpZipLib.Zip

Public Enum ZipStreamMode
    Read
End Enum

Public Class ZipStream

    Private ReadOnly m_Zip As ZipInputStream

    Public Sub New(ByVal baseStream As Stream, ByVal name As String, ByVal mode As ZipStreamMode)
        m_Zip = New ZipInputStream(baseStream)
        If m_Zip.GetNextEntry() Is Nothing Then Throw New InvalidDataException("No entry in the zip data")
    End Sub

    Public Function Read(ByVal buffer() As Byte, ByVal offset As Integer, ByVal count As Integer) As Integer
        Return m_Zip.Read(buffer, offset, count)
    End Function

    Public Sub Close()
        m_Zip.Close()
    End Sub

End Class

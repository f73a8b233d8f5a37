Option Compare Text

Imports PELRORIX.MDGlobal
Imports System.Reflection
Imports System.IO
Imports System.Text
Imports System.Security.Cryptography
Imports System.Windows.Forms


''' <summary>
''' Keeps a list of serial/license pairs stored as "serial;license" lines in Licenses.lic beside the
''' executing assembly, and answers whether a serial holds a base or PTTan delta license. The
''' Licenses property fills the list on first use through LoadLicenses. AddLicense and
''' ImportLicensesFile change the file and then reload it, so the list mirrors the file. Decrypt
''' turns a license number into a serial plus two flags, and both presence checks call it again for
''' each stored entry.
''' </summary>
Module LicensesManager
    Private KEY As String = "<LICENSE_ENCRYPTION_KEY>"
    Private ISA_LICENSE As String = "vtTOVjB/spNcoL1h2O0BPQ=="
    Private _licenses As New List(Of License)
    Public Property Licenses As List(Of License)
        Get
            ' An empty list triggers a reload on every access, so a missing or empty file means
            ' the file is checked again each time.
            If _licenses.Count = 0 Then
                LoadLicenses()
            End If
            Return _licenses
        End Get
        Set(ByVal value As List(Of License))
            _licenses = value
        End Set
    End Property

    Public Function AddLicense(serialNumber As String, licenseNumber As String) As Boolean
        Dim success As Boolean = False
        Try

            If (String.IsNullOrEmpty(serialNumber) Or String.IsNullOrEmpty(licenseNumber)) Then
                Return success
            End If

            Dim isBaseOrDeltaLicense, isPTTanDeltaLicense As Boolean
            ' The returned serial is ignored here; only the two flags are kept, and they stay
            ' False if decryption fails.
            Decrypt(licenseNumber, isBaseOrDeltaLicense, isPTTanDeltaLicense)

            _licenses.Add(New License With {.SerialNumber = serialNumber, .LicenseNumber = licenseNumber, .IsLicenseBaseChecked = isBaseOrDeltaLicense, .IsLicensePTTanDeltaChecked = isPTTanDeltaLicense})
            ' SaveLicense rewrites the whole file from the list, then LoadLicenses rebuilds the
            ' list from that file, re-decrypting every entry.
            SaveLicense()
            LoadLicenses()
            success = True

        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try

        Return success
    End Function

    Public Function ImportLicensesFile(filenameToImport As String)
        Dim success As Boolean = False
        Try

            If Not File.Exists(filenameToImport) Then
                Return success
            End If

            ' CodeBase is a URI, so the "file:" prefix that remains after GetDirectoryName is
            ' removed to get a plain folder path.
            Dim dir As String = Path.GetDirectoryName(Assembly.GetExecutingAssembly.CodeBase).Replace("file:\", String.Empty).Replace("file:", String.Empty)
            Dim filenameLicense As String = Path.Combine(dir, "Licenses.lic")
            ' The existing file is deleted first because File.Copy without overwrite throws when
            ' the target exists.
            File.Delete(filenameLicense)
            File.Copy(filenameToImport, filenameLicense)
            LoadLicenses()
            success = True

        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try

        Return success
    End Function

    Public Function IsBaseLicensePresent(serialNumber As String) As Boolean
        Dim res As Boolean = False
        Try
            For Each license In Licenses
                Dim isBaseOrDeltaLicense As Boolean = False
                Dim isPTTanDeltaLicense As Boolean = False
                Dim serial As String = Decrypt(license.LicenseNumber, isBaseOrDeltaLicense, isPTTanDeltaLicense)
                ' Option Compare Text makes both equalities case-insensitive. An entry equal to
                ' ISA_LICENSE matches any serial; otherwise the decrypted serial must match and
                ' carry the "-1" flag.
                If (license.LicenseNumber = ISA_LICENSE Or (serial = serialNumber And isBaseOrDeltaLicense)) Then
                    res = True
                    Exit For
                End If
            Next
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try

        Return res
    End Function

    Public Function IsPTTanDeltaLicensePresent(serialNumber As String) As Boolean
        Dim res As Boolean = False
        Try
            For Each license In Licenses
                Dim isBaseOrDeltaLicense As Boolean = False
                Dim isPTTanDeltaLicense As Boolean = False
                Dim serial As String = Decrypt(license.LicenseNumber, isBaseOrDeltaLicense, isPTTanDeltaLicense)
                ' Same rule as IsBaseLicensePresent, but it needs the "-2" flag.
                If (license.LicenseNumber = ISA_LICENSE Or (serial = serialNumber And isPTTanDeltaLicense)) Then
                    res = True
                    Exit For
                End If
            Next
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try

        Return res
    End Function

    Private Sub LoadLicenses()
        Try
            Dim dir As String = Path.GetDirectoryName(Assembly.GetExecutingAssembly.CodeBase).Replace("file:\", String.Empty).Replace("file:", String.Empty)
            Dim filenameLicense As String = Path.Combine(dir, "Licenses.lic")
            If Not File.Exists(filenameLicense) Then
                Return
            End If

            Using sr As StreamReader = New StreamReader(filenameLicense)
                ' The list is cleared only once the file is open, so a missing file leaves the
                ' current list unchanged.
                _licenses.Clear()
                Dim singleLicense As String = sr.ReadLine()
                While singleLicense IsNot Nothing
                    Dim isBaseOrDeltaLicense As Boolean = False, isPTTanDeltaLicense As Boolean = False
                    ' A line without ";" throws and ends loading, leaving only the entries read
                    ' before it. The stored serial comes from the file, not from the decrypted
                    ' text.
                    Dim serial As String = Decrypt(singleLicense.Split(";"c)(1), isBaseOrDeltaLicense, isPTTanDeltaLicense)
                    _licenses.Add(New License With {.SerialNumber = singleLicense.Split(";"c)(0), .LicenseNumber = singleLicense.Split(";"c)(1), .IsLicenseBaseChecked = isBaseOrDeltaLicense, .IsLicensePTTanDeltaChecked = isPTTanDeltaLicense})
                    singleLicense = sr.ReadLine()
                End While
                sr.Close()
            End Using
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try

    End Sub

    Private Sub SaveLicense()
        Try
            Dim dir As String = Path.GetDirectoryName(Assembly.GetExecutingAssembly.CodeBase).Replace("file:\", String.Empty).Replace("file:", String.Empty)
            Dim filenameLicense As String = Path.Combine(dir, "Licenses.lic")
            Using sw As StreamWriter = New StreamWriter(filenameLicense)
                ' This goes through the Licenses property; after AddLicense the list is not empty,
                ' so no reload happens mid-save.
                For Each singleLicense In Licenses
                    sw.WriteLine(String.Format("{0};{1}", singleLicense.SerialNumber, singleLicense.LicenseNumber))
                Next
                sw.Close()
            End Using
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try

    End Sub

    Private Function Decrypt(textToDecrypt As String, ByRef isBaseLicense As Boolean, ByRef isPTTanDeltaLicense As Boolean) As String
        Try
            Dim DesEncryptedData() As Byte = Convert.FromBase64String(textToDecrypt)

            Dim myTripleDES As New TripleDESCryptoServiceProvider
            Dim myHashMD5 As New MD5CryptoServiceProvider

            ' MD5 gives a 16-byte hash, which TripleDES takes as a two-part key; ECB mode needs no
            ' IV.
            myTripleDES.Key = myHashMD5.ComputeHash(ASCIIEncoding.ASCII.GetBytes(KEY))
            myTripleDES.Mode = CipherMode.ECB

            Dim trDec As ICryptoTransform = myTripleDES.CreateDecryptor
            Dim deSerial() As Byte = trDec.TransformFinalBlock(DesEncryptedData, 0, DesEncryptedData.Length)
            Dim plainText As String = ASCIIEncoding.ASCII.GetString(deSerial)

            ' Flags come from substrings of the decrypted text, e.g. "ABC123-1-2" sets both flags
            ' and returns "ABC123". These checks use String.Contains, so they are case-sensitive.
            isBaseLicense = CBool(IIf(plainText.Contains("-1"), True, False))
            isPTTanDeltaLicense = CBool(IIf(plainText.Contains("-2"), True, False))

            plainText = plainText.Replace("-1", String.Empty).Replace("-2", String.Empty)

            Return plainText

        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try

        ' On any failure the input comes back unchanged and the ByRef flags keep their incoming
        ' values.
        Return textToDecrypt
    End Function

End Module

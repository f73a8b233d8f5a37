Public Class SmokeTests
    <Fact>
    Public Sub FtpClientConstructs()
        Dim ftp As New FTPClient.cFTP(System.Net.IPAddress.Loopback, 21)
        Assert.NotNull(ftp)
    End Sub
End Class

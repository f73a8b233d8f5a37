Imports PELRORIX
Imports STSPrint

''' <summary>
''' The main window's jobs, run through FrmMain's own handlers after the program's start.
''' </summary>
Public Class MainWindowTests

    <Fact>
    Public Sub Start_ReadsTheSettingsAndOpensTheMainWindow()
        Dim main = ProgramStart.Start()
        Assert.True(main.Visible)
        Assert.Equal("127.0.0.1", MDConnection.Instrument.ConnProperties.IPAddress)
    End Sub

End Class

''' <summary>
''' Shows details of the connected instrument in a dialog. On load it translates the controls, then
''' fills the name, firmware and serial fields and picks a picture by instrument type. Each
''' procedure pushes its name onto gcNomProc on entry and removes the last entry on exit. Errors go
''' to GestError, whose result chooses between retrying, skipping and leaving.
''' </summary>
Public Class FrmInstrumentInfo
    Private Sub EventLoad_frmInstrumentInfo(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        gcNomProc.Add("FrmInstrumentInfo:EventLoad_frmInstrumentInfo")

        On Error GoTo GestError
        g_fMain.Translations.TranslateControls(Me.Name, Me)
        ChangeMessages()
        FillValues()


        GoTo ExitProc
GestError:
        ' GestError's result decides the path: 1 retries the failing statement, 2 continues after
        ' it, and 0 leaves through ExitProc, so the name pushed on entry is still popped.
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                GoTo ExitProc
        End Select

ExitProc:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    Private Sub FillValues()
        gcNomProc.Add("FrmInstrumentInfo:FillValues")

        On Error GoTo GestError

        Dim str As String

        ' The picture path starts from the executable's folder. When the instrument is not
        ' connected, all fields are blanked and unconnected.jpg is used.
        str = Application.StartupPath & "\"

        If Instrument.Connected = False Then
            Me.txtInstrument.Text = ""
            Me.txtFirmwareVersion.Text = ""
            Me.txtSerialNumber.Text = ""
            str = str & "unconnected.jpg"
        Else
            Me.txtInstrument.Text = GetMachineName()
            ' FWMachine holds the version times 100, so 215 becomes 2.15 before ourStr formats it.
            Me.txtFirmwareVersion.Text = ourStr(CSng(Instrument.FWMachine / 100))
            Me.txtSerialNumber.Text = CStr(Instrument.FWMachine)
            Select Case Instrument.InstrumentType
                Case INSTRUMENT_TYPE.STS_3000
                    str = str & "STS_3000.jpg."
                Case INSTRUMENT_TYPE.STS_4000
                    str = str & "STS_4000.jpg."
                Case INSTRUMENT_TYPE.STS_5000
                    str = str & "STS_5000.jpg."
            End Select
        End If

        ' If the file is missing, or no instrument type case matched and only the folder path
        ' remains, the picture box keeps its current image.
        If System.IO.File.Exists(str) Then
            pbInstrument.Image = New Bitmap(str)
        End If


        GoTo ExitProc
GestError:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                GoTo ExitProc
        End Select

ExitProc:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    Public Sub ChangeMessages()
        gcNomProc.Add("FrmInstrumentInfo:ChangeMessages")

        On Error GoTo GestError



        GoTo ExitProc
GestError:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                GoTo ExitProc
        End Select

ExitProc:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    Public Sub SetHelpProvider(ByRef _HelpNamespace As String)
        ' The help provider uses this namespace as the help file it opens for the form.
        Me.MyHelpProvider.HelpNamespace = _HelpNamespace
    End Sub

    Private Sub EventClick_btnOK(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

  
End Class

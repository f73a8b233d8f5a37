' Edits the application's environment preferences and licences in a dialog. On Load, LoadSettings
' copies the global g_EnvironmentPref values and logo into the controls and form fields, and
' LoadLicencesGrid lists LicensesManager's licences. Only OK runs SaveSettings, which writes the
' values back, persists them and refreshes the main form. m_NotValidField and m_NeedRestart are
' shared by the Validating, SelectedIndexChanged and button handlers to decide whether OK may
' save. Option Compare Text makes every string "=" here case-insensitive, including the duplicate
' serial-number check.
Option Compare Text

Imports System.IO

Public Class FrmSettings

    Private m_LogoPath As String
    ''' <summary>
    ''' Bitmap owned by this dialog until SaveSettings hands it to g_LogoImage; FormClosed disposes
    ''' it only if it was never handed over.
    ''' </summary>
    Private m_LogoImage As Image

    ''' <summary>
    ''' False while controls are being filled, so SelectedIndexChanged raised by loading or
    ''' translating does not count as a user change.
    ''' </summary>
    Private m_IsLoaded As Boolean

    Private Enum NOT_VALID_FIELD
        OK
        IPADDRESS
        PORTNUMBER
        NEEDRESTART
    End Enum
    ''' <summary>
    ''' Outcome of the last validation; NEEDRESTART makes OK skip validation and warn before saving.
    ''' </summary>
    Private m_NotValidField As NOT_VALID_FIELD
    ''' <summary>
    ''' Stays True once a restart-relevant combo changed, so a later successful validation can
    ''' restore NEEDRESTART.
    ''' </summary>
    Private m_NeedRestart As Boolean

#Region "Properties"

#End Region

#Region "Private methods"

    ''' <summary>
    ''' gcNomProc works as a call-name stack: each procedure pushes its name here and pops the last
    ''' entry at ExitProc.
    ''' </summary>
    Private Sub LoadSettings()
        gcNomProc.Add("FrmSettings:LoadSettings")
        On Error GoTo ErrorHandler

        m_IsLoaded = False

        Combos.LoadComboSTSModel(cmbSTSModel)
        Combos.SetComboSTSModel(cmbSTSModel, g_EnvironmentPref.HW_STSModel)
        chkTDOption.Checked = g_EnvironmentPref.HW_TdOption
        ' These two boxes are forced checked on every load whatever was stored, and SaveSettings
        ' writes them back as shown.
        chkSTCSOption.Checked = True
        chkBUXOption.Checked = True

        Combos.LoadComboPhaseNotation(cmbPhaseNotation)
        Combos.SetComboPhaseNotation(cmbPhaseNotation, g_EnvironmentPref.SW_PhaseNotation)
        Combos.LoadComboPFNaming(cmbPFNaming)
        Combos.SetComboPFNaming(cmbPFNaming, g_EnvironmentPref.SW_PFNaming)
        Combos.LoadComboPFValue(cmbPFValue)
        Combos.SetComboPFValue(cmbPFValue, g_EnvironmentPref.SW_PFValue)
        Combos.LoadComboLineFrequency(cmbLineFrequency)
        Combos.SetComboLineFrequency(cmbLineFrequency, g_EnvironmentPref.SW_LineFrequency)
        Combos.LoadComboBUX(cmbBUX)
        Combos.SetComboBUX(cmbBUX, g_EnvironmentPref.HW_ExtBUXType)

        With cmbDIAG_V_Voltage.Items
            .Clear()
            .Add("110 V")
            .Add("230 V")
        End With
        ' The threshold maps any stored voltage to the two entries: a saved 110 gives index 0, a
        ' saved 220 gives index 1 because 220 is not below 160.
        If g_EnvironmentPref.DIAG_V_Voltage < 160 Then
            cmbDIAG_V_Voltage.SelectedIndex = 0
        Else
            cmbDIAG_V_Voltage.SelectedIndex = 1
        End If

        ' An empty path stays empty and keeps the current global logo. If the file
        ' is missing, the previous m_LogoImage is kept.
        If g_EnvironmentPref.PrintLogoPath = "" Then
            m_LogoPath = ""
            m_LogoImage = g_LogoImage
        Else
            m_LogoPath = g_EnvironmentPref.PrintLogoPath
            If File.Exists(g_EnvironmentPref.PrintLogoPath) Then
                ' Copying into a new Bitmap and disposing the loaded image releases the file
                ' handle that Image.FromFile keeps open, so the logo file is not left locked.
                Dim logoFileImage As Image = Image.FromFile(g_EnvironmentPref.PrintLogoPath)
                m_LogoImage = New Bitmap(logoFileImage)
                logoFileImage.Dispose()
            End If
        End If

        Combos.LoadComboInstrumentType(cmbInstrumentType)
        Combos.SetComboInstrumentType(cmbInstrumentType, g_EnvironmentPref.HW_STSModel)

        txtIPAddress.Text = g_EnvironmentPref.ConnTCPIPAddress
        txtPortNumber.PT_TxtValue = g_EnvironmentPref.ConnTCPPortNumber
        txtPortRemoteControl.PT_TxtValue = g_EnvironmentPref.ConnTCPPortRemoteControl

        m_IsLoaded = True
        GoTo ExitProc

ErrorHandler:
        nGestError = GestError(False)
        ' GestError decides recovery: 1 retries the failing statement, 2 resumes after it, 0 falls
        ' through to ExitProc so the name is still popped.
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select

ExitProc:
        gcNomProc.Remove(gcNomProc.Count)

    End Sub

    Private Sub SaveSettings()
        gcNomProc.Add("FrmSettings:SaveSettings")
        On Error GoTo ErrorHandler

        g_EnvironmentPref.HW_TdOption = chkTDOption.Checked
        g_EnvironmentPref.HW_STCSOption = chkSTCSOption.Checked
        g_EnvironmentPref.HW_BUXOption = chkBUXOption.Checked

        g_EnvironmentPref.SW_PhaseNotation = Combos.GetOutputPhaseNotation(cmbPhaseNotation.SelectedIndex)
        g_EnvironmentPref.SW_PFNaming = Combos.GetOutputPFNaming(cmbPFNaming.SelectedIndex)
        g_EnvironmentPref.SW_PFValue = Combos.GetOutputPFValue(cmbPFValue.SelectedIndex)
        g_EnvironmentPref.SW_LineFrequency = Combos.GetOutputLineFrequency(cmbLineFrequency.SelectedIndex)
        g_EnvironmentPref.HW_ExtBUXType = Combos.GetOutputBUX(cmbBUX.SelectedIndex)

        ' Runs after the notation, PF, frequency and BUX values are stored and before the voltage,
        ' logo and connection values.
        InitializeDefaultStructures()

        If cmbDIAG_V_Voltage.SelectedIndex = 0 Then
            ' Index 0 stores 110 and anything else 220; LoadSettings turns these back into the
            ' same index through its 160 threshold.
            g_EnvironmentPref.DIAG_V_Voltage = 110
        Else
            g_EnvironmentPref.DIAG_V_Voltage = 220
        End If

        g_EnvironmentPref.PrintLogoPath = m_LogoPath
        ' The old global logo is disposed only when it is a different object; after this
        ' assignment both fields share one bitmap, which FormClosed then leaves alone.
        If g_LogoImage IsNot Nothing AndAlso g_LogoImage IsNot m_LogoImage Then g_LogoImage.Dispose()
        g_LogoImage = m_LogoImage

        g_EnvironmentPref.HW_STSModel = Combos.GetInstrumentType(cmbInstrumentType.SelectedIndex)
        ' The main form's model follows the new setting only outside remote control.
        If g_fMain.RemoteControl = False Then
            g_fMain.instrumentModel = g_EnvironmentPref.HW_STSModel
        End If

        g_EnvironmentPref.ConnTCPIPAddress = txtIPAddress.Text
        g_EnvironmentPref.ConnTCPPortNumber = txtPortNumber.PT_TxtValue
        g_EnvironmentPref.ConnTCPPortRemoteControl = txtPortRemoteControl.PT_TxtValue

        ' Preferences are persisted before the main form refreshes its results state.
        SaveIniFile()

        g_fMain.RefreshResultsState()
        GoTo ExitProc

ErrorHandler:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select

ExitProc:
        gcNomProc.Remove(gcNomProc.Count)

    End Sub

    Private Sub ChangeMessages()
    End Sub

    Private Sub LoadLicencesGrid()

        Try
            dgvLicenses.Rows.Clear()

            For Each l As License In LicensesManager.Licenses
                dgvLicenses.Rows.Add(l.SerialNumber, l.IsLicenseBaseChecked, l.IsLicensePTTanDeltaChecked, l.LicenseNumber)
            Next
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Returns True only in the OK state; for IP address or port errors it fills PromptMsg with the
    ''' translated message, otherwise PromptMsg is left unchanged and False is returned.
    ''' </summary>
    Private Function ValidateField(ByRef PromptMsg As String) As Boolean
        If m_NotValidField = NOT_VALID_FIELD.OK Then Return True

        Select Case m_NotValidField
            Case NOT_VALID_FIELD.IPADDRESS
                PromptMsg = g_fMain.Translations.GetString("messageBox(21)", "")
            Case NOT_VALID_FIELD.PORTNUMBER
                PromptMsg = g_fMain.Translations.GetString("messageBox(22)", "")
        End Select

        Return False
    End Function

    Private Sub EventClick_Buttons(sender As Object, e As EventArgs) Handles btnOk.Click, btnCancel.Click
        ' A validation failure returns without closing so the user can correct the field; a
        ' pending restart shows a warning and still saves.
        If sender Is btnOk Then
            If m_NotValidField <> NOT_VALID_FIELD.NEEDRESTART Then
                Dim msg As String = ""
                If Not ValidateField(msg) Then
                    MessageBox.Show(msg, "PADS", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return
                End If
            Else
                MessageBox.Show(g_fMain.Translations.GetString("Messages(525)", ""), "PADS", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            SaveSettings()

        ElseIf sender Is btnCancel Then

        End If

        Me.Close()

    End Sub

    ''' <summary>
    ''' Only txtIPAddress is wired to this handler.
    ''' </summary>
    Private Sub EventValidating_Textboxes(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtIPAddress.Validating
        ' Each validation starts from OK; a pending restart is restored afterwards when the field is valid.
        m_NotValidField = NOT_VALID_FIELD.OK

        If sender Is txtIPAddress Then
            Dim Ip As System.Net.IPAddress = Nothing
            If Not System.Net.IPAddress.TryParse(txtIPAddress.Text, Ip) Then
                m_NotValidField = NOT_VALID_FIELD.IPADDRESS
            End If
        End If

        If m_NotValidField <> NOT_VALID_FIELD.OK Then
            Dim msg As String = ""
            ValidateField(msg)
            MessageBox.Show(msg, "PADS", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' Cancelling the Validating event keeps focus in the invalid text box.
            e.Cancel = True
        End If
        If m_NotValidField = NOT_VALID_FIELD.OK AndAlso m_NeedRestart Then m_NotValidField = NOT_VALID_FIELD.NEEDRESTART
    End Sub

    Private Sub EventFormClosed_FrmSettings(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' Disposes the dialog's own bitmap only if SaveSettings did not hand it to g_LogoImage,
        ' for example after Cancel.
        If m_LogoImage IsNot Nothing AndAlso m_LogoImage IsNot g_LogoImage Then
            m_LogoImage.Dispose()
            m_LogoImage = Nothing
        End If
    End Sub

#End Region

#Region "Event functions"

    Private Sub EventLoad_FrmSettings(sender As Object, e As EventArgs) Handles MyBase.Load
        gcNomProc.Add("FrmSettings:EventLoad_FrmSettings")
        On Error GoTo ErrorHandler

        ChangeMessages()

        LoadSettings()
        LoadLicencesGrid()

        ' LoadSettings already set the flag to True; it is cleared again while controls are
        ' translated and set back afterwards.
        m_IsLoaded = False

        g_fMain.Translations.TranslateControls(Me.Name, Me)
        Me.Text = g_fMain.Translations.GetString("FrmSettings.Text", String.Empty)

        m_IsLoaded = True
        GoTo ExitProc

ErrorHandler:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select

ExitProc:
        gcNomProc.Remove(gcNomProc.Count)

    End Sub

    Private Sub TextBox_TextChanged(sender As Object, e As EventArgs) Handles txtSN.TextChanged, txtLicenseNumber.TextChanged
        Try
            ' Both text boxes must be non-empty before a licence can be added.
            If String.IsNullOrEmpty(txtSN.Text) Or String.IsNullOrEmpty(txtLicenseNumber.Text) Then
                btnAddLicense.Enabled = False
                Return
            End If
        Catch ex As Exception
        End Try
        btnAddLicense.Enabled = True
    End Sub

    Private Sub btnAddLicense_Click(sender As Object, e As EventArgs) Handles btnAddLicense.Click

        Try
            ' The duplicate check compares serial numbers case-insensitively under Option Compare
            ' Text, so "ab1" matches "AB1".
            For Each l As License In LicensesManager.Licenses
                If l.SerialNumber = txtSN.Text Then
                    MessageBox.Show(g_fMain.Translations.GetString("messageBox(24)", ""), g_fMain.Translations.GetString("messageBoxWarningCaption", ""),
                                    MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return
                End If
            Next

            ' The inputs are cleared and the grid rebuilt only when LicensesManager reports
            ' success.
            If LicensesManager.AddLicense(txtSN.Text, txtLicenseNumber.Text) Then
                txtSN.Text = String.Empty
                txtLicenseNumber.Text = String.Empty
                LoadLicencesGrid()
            End If
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try

    End Sub

    Private Sub btnImportLicenses_Click(sender As Object, e As EventArgs) Handles btnImportLicenses.Click
        Dim dialog As OpenFileDialog

        Try
            dialog = New OpenFileDialog
            With dialog
                .Title = g_fMain.Translations.GetString("messageBox(23)", "")
                .AddExtension = True
                .CheckPathExists = True
                .Multiselect = False
                .DefaultExt = ".lic"
                .Filter = "License file (.lic)|*.lic"
            End With

            Dim res As DialogResult = dialog.ShowDialog()
            ' Closing or cancelling the dialog leaves the licences unchanged.
            If res <> DialogResult.OK Then
                Return
            End If

            If LicensesManager.ImportLicensesFile(dialog.FileName) Then
                LoadLicencesGrid()
            End If

        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' One handler serves the phase notation, PF naming and PF value combos; any user change to
    ''' them marks the settings as needing a restart.
    ''' </summary>
    Private Sub cmbPhaseNotation_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbPhaseNotation.SelectedIndexChanged, cmbPFNaming.SelectedIndexChanged, cmbPFValue.SelectedIndexChanged
        If m_IsLoaded = False Then Return

        m_NotValidField = NOT_VALID_FIELD.NEEDRESTART
        m_NeedRestart = True
    End Sub

#End Region

End Class

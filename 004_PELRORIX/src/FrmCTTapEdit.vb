' A form for editing one CT tap record. Assigning PT_CTTap stores the result of the value's Clone
' and fills the controls; reading it first writes the controls back into that stored record, then
' returns its Clone, so edits made in the form are included. The current knee is shown in mA but
' kept in the record as 1/1000 of that. FillControlValues and SaveControlValues each push their
' name onto gcNomProc on entry and remove it on exit.
Imports STSPRO.MDGlobal
Public Class FrmCTTapEdit

    Private m_CTTap As STSPrint.structures.struct_CTTAP

    Public Property PT_CTTap() As STSPrint.structures.struct_CTTAP
        Get
            ' Without this call the getter would return the values from the last assignment and
            ' lose the user's edits.
            SaveControlValues()
            Return CType(m_CTTap.Clone, STSPrint.structures.struct_CTTAP)
        End Get
        Set(ByVal value As STSPrint.structures.struct_CTTAP)
            m_CTTap = CType(value.Clone, STSPrint.structures.struct_CTTAP)
            FillControlValues()
        End Set
    End Property


    Private Sub FillControlValues()
        gcNomProc.Add("FrmCTTapEdit:FillControlValues")

        On Error GoTo ErrorLabel

        '--> Titulo
        Me.Text = String.Format("{0} {1}", g_fMain.Translations.GetString("FrmCTTapEdit.lblTaps.Text", Me.Text), m_CTTap.Number)

        '--> Taps
        Combos.LoadComboTaps(cmbTaps)
        ' Number is 1-based, so tap 3 selects index 2; a number out of range leaves the selection
        ' unchanged.
        If (m_CTTap.Number > 0) And (m_CTTap.Number <= cmbTaps.Items.Count) Then
            cmbTaps.SelectedIndex = m_CTTap.Number - 1
        End If
        cmbTaps.Enabled = False

        '--> Nombre
        txtName.Text = m_CTTap.Name

        '--> Corriente de primario
        Utilities.SetTextBoxValue(txtPrimaryCurrent, m_CTTap.PrimaryCurrent, g_fMain.Translations.GetString("unitofmeas(1)", "A"), True)

        '--> Current knee
        Utilities.SetTextBoxValue(txtCurrentKnee, m_CTTap.CurrentKnee * 1000.0R, "mA", True)

        '--> Voltage knee
        Utilities.SetTextBoxValue(txtVoltageKnee, m_CTTap.VoltageKnee, "V", True)

        ' Jumps past the error handler so a normal run goes straight to removing the name.
        GoTo ExitLabel

ErrorLabel:
        nGestError = GestError(False)
        ' A result of 1 retries the failing line, 2 goes on with the next one, and 0 falls through
        ' to the exit.
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select

ExitLabel:
        ' Removes the last entry, the one added on entry to this method, on both the normal path
        ' and the error path.
        gcNomProc.Remove(gcNomProc.Count)
    End Sub


    ''' <summary>
    ''' Reverses FillControlValues; the current knee is entered in mA and divided by 1000, so 250 is
    ''' stored as 0.25.
    ''' </summary>
    Private Sub SaveControlValues()
        gcNomProc.Add("FrmCTTapEdit:SaveControlValues")

        On Error GoTo ErrorLabel

        '--> Nombre
        m_CTTap.Name = txtName.Text

        '--> Corriente de primario
        m_CTTap.PrimaryCurrent = txtPrimaryCurrent.PT_TxtValue

        '--> Current knee
        m_CTTap.CurrentKnee = txtCurrentKnee.PT_TxtValue / 1000.0R

        '--> Voltage knee
        m_CTTap.VoltageKnee = txtVoltageKnee.PT_TxtValue

        GoTo ExitLabel

ErrorLabel:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select

ExitLabel:
        gcNomProc.Remove(gcNomProc.Count)

    End Sub

    Private Sub FrmCTTapEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            '---> Traduzco los controles
            g_fMain.Translations.TranslateControls(Me.Name, Me)
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub
End Class

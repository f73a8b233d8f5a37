' Keeps a current-transformer header record and the controls of this user control in step, in both
' directions. Assigning PT_CT_HEADER stores a clone and calls FillControlValues. That method sets
' enable states and translated captions, then writes each field into its control. Reading
' PT_CT_HEADER first calls SaveControlValues, which copies the controls back into the stored
' record. All of them read settings from m_MyData: the power-factor naming, the PF value mode and
' the read-only flag. Each method pushes its name onto gcNomProc and routes errors through
' GestError before popping it.
Imports STSPrint

Partial Public Class ucCTHeader
    Inherits System.Windows.Forms.UserControl

#Region "New Variables and Properties"

    ''' <summary>
    ''' The setter only stores the value and rebuilds no controls. Assign it before PT_CT_HEADER,
    ''' because filling the controls reads its SwInfo and FileHeader fields.
    ''' </summary>
    Friend Property PT_MyData() As MDDatabase.structDatabase
        Get
            Return m_MyData
        End Get
        Set(value As MDDatabase.structDatabase)
            m_MyData = value
        End Set
    End Property


    Friend Property PT_CT_HEADER() As structures.struct_CT_HEADER
        Get
            ' The getter overwrites m_CT_Header with what the controls currently show, so edits
            ' made in the form are part of the returned value. Fields that SaveControlValues does
            ' not map keep their stored values, such as the captured streams and the taps.
            SaveControlValues()
            Return m_CT_Header
        End Get
        Set(value As structures.struct_CT_HEADER)


            ' The result of value.Clone is stored, not value itself, and every control is then
            ' rebuilt from the stored copy.
            m_CT_Header = value.Clone
            FillControlValues()

        End Set
    End Property

#End Region

#Region "New Events"

#End Region


    ''' <summary>
    ''' Sets the user control messages in according with software settings
    ''' </summary>
    Private Sub ChangeUserControlMessages()

        Const cProcName As String = "ucCTHeader:ChangeUserControlMessages"

        ' The procedure name is pushed onto gcNomProc here and removed at exit by removing the
        ' item at gcNomProc.Count, so each entry must be popped in the reverse order of pushing.
        gcNomProc.Add(cProcName, vbNullString)
        On Error GoTo ChangeUserControlMessagesErr

        ' The §§§ placeholder in the translated caption is replaced by the description GetTDDesc
        ' returns for the current naming setting.
        gboTanDelta.Text = g_fMain.Translations.GetString("ucCTHeader.gboTanDelta.Text", "").Replace("§§§", GetTDDesc(m_MyData.SwInfo.SW_PFNaming))

        ' Both value labels use the same description with "n" appended.
        lblTd1.Text = GetTDDesc(m_MyData.SwInfo.SW_PFNaming) & "n"
        lblTd2.Text = GetTDDesc(m_MyData.SwInfo.SW_PFNaming) & "n"

        chkDF.Text = GetTDDesc(m_MyData.SwInfo.SW_PFNaming)

GoTo ChangeUserControlMessagesXt
ChangeUserControlMessagesErr:
        ' A GestError result of 1 retries the failing statement and 2 skips it. Any other result
        ' falls through to the exit label, which still pops gcNomProc.
        nGestError = GestError(False)
        Select Case nGestError
            Case Is = 1
                Resume
            Case Is = 2
                Resume Next
        End Select
ChangeUserControlMessagesXt:
        gcNomProc.Remove(gcNomProc.Count)

    End Sub

    Private Sub SetUserControlLayout()

        Const cProcName As String = "ucCTHeader:SetUserControlLayout"

        gcNomProc.Add(cProcName, vbNullString)
        On Error GoTo SetUserControlLayoutErr

        ' Each tolerance box is enabled from the flag in the stored header, not from its checkbox,
        ' so it reflects the header as it was when filled. The VA, knee and resistance checks have
        ' no tolerance box here.
        txtTolRatio.Enabled = m_CT_Header.Tolerances.ChkRatio
        txtTolPolarity.Enabled = m_CT_Header.Tolerances.ChkPolarity
        txtTolBurdenCosFi.Enabled = m_CT_Header.Tolerances.ChkBurdenCosFi
        txtTolClamp.Enabled = m_CT_Header.Tolerances.ChkClamp
        txtTolCapacitance.Enabled = m_CT_Header.Tolerances.ChkCapacitance
        txtTolDF.Enabled = m_CT_Header.Tolerances.ChkDF

        ' A read-only file disables the description, nominal and tolerance tab pages.
        Utilities.EnableControls(tbpDescription, Not m_MyData.FileHeader.ReadOnly_)
        Utilities.EnableControls(tbpNominals, Not m_MyData.FileHeader.ReadOnly_)
        Utilities.EnableControls(tbpTolerances, Not m_MyData.FileHeader.ReadOnly_)

GoTo SetUserControlLayoutXt
SetUserControlLayoutErr:
        nGestError = GestError(False)
        Select Case nGestError
            Case Is = 1
                Resume
            Case Is = 2
                Resume Next
        End Select
SetUserControlLayoutXt:
        gcNomProc.Remove(gcNomProc.Count)

    End Sub


    Private Sub SaveControlValues()


        Const cProcName As String = "ucCTHeader:SaveControlValues"

        gcNomProc.Add(cProcName, vbNullString)
        On Error GoTo DisplayXmlDataErr

        ' The factor is 100 when SW_PFValue is PERCENTAGE and 1 otherwise. Displayed Td values are
        ' divided by it, so 0.5 typed in percentage mode is stored as 0.005.
        Dim TD_PF_Value As Double = If(m_MyData.SwInfo.SW_PFValue = CommonEnums.SWINFO_PF_VALUE.PERCENTAGE, 100, 1)

        With m_CT_Header

            .Substation = txtSubstation.Text
            .Feeder = txtFeeder.Text
            .Phase = Combos.GetOutputComboPhases(cmbPhase)
            .Location = txtLocation.Text
            .Operator_ = txtOperator.Text
            .Manufacturer = txtManufacturer.Text
            .Model = txtModel.Text
            .SerialNumber = txtSerialNumber.Text
            .SecondaryCurrent = txtSecondaryCurrent.PT_TxtValue

            ' Standard must be assigned before Class_ below, because the class index is converted
            ' using it.
            .Standard = Combos.GetOutputStandard(cmbStandard.SelectedIndex)
            .CTType = Combos.GetOutputCTType(cmbType.SelectedIndex)

            ' The same class combo index is converted by a different helper depending on the CT
            ' type just read.
            If .CTType = structures.CT_TYPE.MEASURING_ Then
                .Class_ = Combos.GetOutputMeasuringClasses(cmbClass.SelectedIndex, .Standard)
            Else
                .Class_ = Combos.GetOutputProtectionClasses(cmbClass.SelectedIndex, .Standard)
            End If
            .Burden = txtBurden.PT_TxtValue
            .Factor = txtFactor.PT_TxtValue
            .PowerFactor = txtPowerFactor.PT_TxtValue
            .Cn1 = txtCn1.PT_TxtValue
            ' Only Td1 and Td2 are scaled. TolDF is stored exactly as typed, in both this method
            ' and FillControlValues.
            .Td1 = txtTd1.PT_TxtValue / TD_PF_Value
            .Cn2 = txtCn2.PT_TxtValue
            .Td2 = txtTd2.PT_TxtValue / TD_PF_Value

            .Tolerances.ChkAll = chkAllTolerances.Checked
            .Tolerances.ChkRatio = chkRatio.Checked
            .Tolerances.TolRatio = txtTolRatio.PT_TxtValue

            .Tolerances.ChkBurdenVA = chkBurdenVA.Checked
            .Tolerances.ChkBurdenCosFi = chkBurdenCosFi.Checked
            .Tolerances.TolBurdenCosFi = txtTolBurdenCosFi.PT_TxtValue

            .Tolerances.ChkClamp = chkClamp.Checked
            .Tolerances.TolClamp = txtTolClamp.PT_TxtValue
            .Tolerances.ChkPolarity = chkPolarity.Checked
            .Tolerances.TolPolarity = txtTolPolarity.PT_TxtValue
            .Tolerances.ChkKneeV = chkKneeV.Checked
            .Tolerances.ChkKneeI = chkKneeI.Checked
            .Tolerances.ChkResistance = chkResistance.Checked
            .Tolerances.ChkCapacitance = chkCapacitance.Checked
            .Tolerances.TolCapacitance = txtTolCapacitance.PT_TxtValue
            .Tolerances.ChkDF = chkDF.Checked
            .Tolerances.TolDF = txtTolDF.PT_TxtValue

            ' Any state other than optConventional being checked is saved as IEC61850_9_.
            .TrasfoType = IIf(optConventional.Checked, structures.enum_TRASFOTYPE.TRADITIONAL_, structures.enum_TRASFOTYPE.IEC61850_9_)
            .IEC9PrimaryCurrent = txtIEC9PrimaryCurrent.PT_TxtValue

            .NominalIEC61850_9.MACAddressSender = txtMACSender.Text
            .NominalIEC61850_9.MACAddressDestination = txtMACDestination.Text
            ' Number and Stream are both taken from the stream box. Val reads leading numeric text
            ' and yields 0 when there is none.
            .NominalIEC61850_9.Number = Val(txtStreamNumber.Text)
            .NominalIEC61850_9.AppID = Val(txtAppId.Text)
            .NominalIEC61850_9.Stream = Val(txtStreamNumber.Text)
            .NominalIEC61850_9.svID = txtsvID.Text
            .NominalIEC61850_9.AdapterID = Val(txtAdapterId.Text)

        End With


GoTo DisplayXmlDataXt
DisplayXmlDataErr:
        nGestError = GestError(False)
        Select Case nGestError
            Case Is = 1
                Resume
            Case Is = 2
                Resume Next
        End Select
DisplayXmlDataXt:
        gcNomProc.Remove(gcNomProc.Count)

    End Sub
  
    Private Sub FillControlValues()

        Const cProcName As String = "ucCTHeader:FillControlValues"

        gcNomProc.Add(cProcName, vbNullString)
        On Error GoTo DisplayXmlErr

        ' m_IsLoaded stays False while the controls are being rewritten and is set True again at
        ' the end. Because errors resume within this method, it is set True even after a skipped
        ' statement.
        m_IsLoaded = False

        ' Layout and captions run first. They read only m_CT_Header and m_MyData, which are
        ' already set when this method is called.
        SetUserControlLayout()
        ChangeUserControlMessages()

        Dim TD_PF_Value As Double = If(m_MyData.SwInfo.SW_PFValue = CommonEnums.SWINFO_PF_VALUE.PERCENTAGE, 100, 1)


        With m_CT_Header

            txtSubstation.Text = .Substation
            txtFeeder.Text = .Feeder
            ' The phase items are reloaded on every fill before the stored phase is selected.
            Combos.LoadComboPhases(cmbPhase)
            Combos.SetComboPhases(cmbPhase, .Phase)
            txtLocation.Text = .Location
            txtOperator.Text = .Operator_
            txtManufacturer.Text = .Manufacturer
            txtModel.Text = .Model
            txtSerialNumber.Text = .SerialNumber
            Utilities.SetTextBoxValue(txtSecondaryCurrent, .SecondaryCurrent, "A", True)

            Combos.LoadComboNomMethod(cmbStandard)
            Combos.SetComboNomMethod(cmbStandard, .Standard)

            Combos.LoadComboCTType(cmbType)
            Combos.SetComboCTType(cmbType, .CTType)

            ' The class list and the factor caption both depend on the CT type. Measuring types
            ' get message 545 and the measuring classes for the standard, and every other type
            ' gets 546 and the protection classes.
            If .CTType = structures.CT_TYPE.MEASURING_ Then
                Combos.LoadComboMeasuringClasses(cmbClass, .Standard)
                Combos.SetComboMeasuringClasses(cmbClass, .Standard, .Class_)
                lblFactor.Text = MDMessages.Messages(545)
            Else
                Combos.LoadComboProtectionClasses(cmbClass, .Standard)
                Combos.SetComboProtectionClasses(cmbClass, .Standard, .Class_)
                lblFactor.Text = MDMessages.Messages(546)
            End If


            Utilities.SetTextBoxValue(txtBurden, .Burden, "VA", True)
            Utilities.SetTextBoxValue(txtFactor, .Factor, "", True)
            Utilities.SetTextBoxValue(txtPowerFactor, .PowerFactor, "", True)
            Utilities.SetTextBoxValue(txtCn1, .Cn1, "F", True)
            ' A stored 0.005 shows as 0.5 when SW_PFValue is PERCENTAGE. The unit text follows the
            ' same setting.
            Utilities.SetTextBoxValue(txtTd1, .Td1 * TD_PF_Value, GetTDUOM(m_MyData.SwInfo.SW_PFValue), True)
            Utilities.SetTextBoxValue(txtCn2, .Cn2, "F", True)
            Utilities.SetTextBoxValue(txtTd2, .Td2 * TD_PF_Value, GetTDUOM(m_MyData.SwInfo.SW_PFValue), True)


            chkAllTolerances.Checked = .Tolerances.ChkAll

            chkRatio.Checked = .Tolerances.ChkRatio
            Utilities.SetTextBoxValue(txtTolRatio, .Tolerances.TolRatio, "%", False)

            chkBurdenVA.Checked = .Tolerances.ChkBurdenVA
            chkBurdenCosFi.Checked = .Tolerances.ChkBurdenCosFi
            Utilities.SetTextBoxValue(txtTolBurdenCosFi, .Tolerances.TolBurdenCosFi, "", True)

            chkClamp.Checked = .Tolerances.ChkClamp
            Utilities.SetTextBoxValue(txtTolClamp, .Tolerances.TolClamp, "%", False)
            chkPolarity.Checked = .Tolerances.ChkPolarity
            Utilities.SetTextBoxValue(txtTolPolarity, .Tolerances.TolPolarity, "°", True)
            chkKneeV.Checked = .Tolerances.ChkKneeV
            chkKneeI.Checked = .Tolerances.ChkKneeI
            chkResistance.Checked = .Tolerances.ChkResistance
            chkCapacitance.Checked = .Tolerances.ChkCapacitance
            Utilities.SetTextBoxValue(txtTolCapacitance, .Tolerances.TolCapacitance, "%", True)


            chkDF.Checked = .Tolerances.ChkDF
            ' The unit follows the PF value mode, but the stored tolerance is not multiplied,
            ' unlike Td1 and Td2.
            Utilities.SetTextBoxValue(txtTolDF, .Tolerances.TolDF, GetTDToleranceUOM(m_MyData.SwInfo.SW_PFValue), True)

            ' Any value other than IEC61850_9_ is shown as conventional.
            If .TrasfoType = structures.enum_TRASFOTYPE.IEC61850_9_ Then
                optNotConventional.Checked = True
            Else
                optConventional.Checked = True
            End If

            Utilities.SetTextBoxValue(txtIEC9PrimaryCurrent, .IEC9PrimaryCurrent, "A", True)


            txtMACSender.Text = .NominalIEC61850_9.MACAddressSender
            txtMACDestination.Text = .NominalIEC61850_9.MACAddressDestination
            txtsvID.Text = .NominalIEC61850_9.svID

            ' A stream of 0 is shown as an empty box. Saving an empty box gives 0 again through
            ' Val, so the value survives a fill and save. AppID and AdapterID are shown even when
            ' they are 0.
            txtStreamNumber.Text = IIf(.NominalIEC61850_9.Stream = 0, String.Empty, .NominalIEC61850_9.Stream)
            txtAppId.Text = .NominalIEC61850_9.AppID
            txtAdapterId.Text = .NominalIEC61850_9.AdapterID

            ' Captured streams and taps are only displayed here. SaveControlValues does not copy
            ' them back, so the header keeps the cloned values.
            LoadStreams(.CapturedIEC61850_9)

            LoadTaps(.Taps)

        End With

        m_IsLoaded = True

GoTo DisplayXmlXt
DisplayXmlErr:
        nGestError = GestError(False)
        Select Case nGestError
            Case Is = 1
                Resume
            Case Is = 2
                Resume Next
        End Select
DisplayXmlXt:
        gcNomProc.Remove(gcNomProc.Count)

    End Sub

End Class

' Computes derived results for manual-measure rows and keeps the control's inputs in step with the
' stored test data. ExecuteCalc turns one row's two readings into a struct_complex, reading each
' reading as a magnitude plus a phase in degrees. ResetDummyData loads a working copy,
' m_DummyData, from the current test plan, the manual-measure list or the defaults. UpdateUI
' pushes that copy into the controls, SaveValues pulls the control values back into it,
' SaveControlValues stores it into m_MyData, and Save then passes m_MyData to the owning
' FrmResult. m_IsLoaded is cleared while UpdateUI refills the controls, so the click handler does
' nothing during a refresh.
Option Compare Text

Imports STSPrint.structures
Imports STSPrint.CommonEnums
Imports DPFormLibraryNS
Imports STSPrint

Partial Public Class ucManMeasures
    Inherits System.Windows.Forms.UserControl

#Region "Variables"

#End Region

#Region "Functions"
    ''' <summary>
    ''' Reads its operands from m_DummyData.Measures(rownr), not from m1 or m2. m2 is used only for
    ''' the zero checks in the two ratio cases. The returned value/phase pair is not always a
    ''' magnitude and an angle: several cases put a cosine, a real part or an imaginary part into
    ''' phase.
    ''' </summary>
    Private Function ExecuteCalc(ByVal rownr As Integer, ByVal calc As MANMEASURE_CALC, ByVal m1 As struct_complex, ByVal m2 As struct_complex) As struct_complex
        Dim rc_cmplx As New struct_complex
        Select Case calc
            Case MANMEASURE_CALC.OFF_
                'off
                rc_cmplx.value = 0
                rc_cmplx.phase = 0
            ' The TRIGGER_ case assigns nothing, so the result is returned just as New created it.
            Case MANMEASURE_CALC.TRIGGER_
                'trigger
                Exit Select
            ' Example: Meas1 = 8 and Meas2 = 4 give 2. A zero m2.value gives 0 instead of
            ' dividing.
            Case MANMEASURE_CALC.RATIO1_
                'ratio(1)
                If m2.value <> 0 Then
                    rc_cmplx.value = m_DummyData.Measures(rownr).Meas1.value / m_DummyData.Measures(rownr).Meas2.value
                    rc_cmplx.phase = 0
                Else
                    rc_cmplx.value = 0
                    rc_cmplx.phase = 0
                End If
            ' Same as RATIO1_ but scaled by 5. Example: Meas1 = 2 and Meas2 = 4 give 5 * 2 / 4 =
            ' 2.5.
            Case MANMEASURE_CALC.RATIO5_
                'ratio(5)
                If m2.value <> 0 Then
                    rc_cmplx.value = 5 * m_DummyData.Measures(rownr).Meas1.value / m_DummyData.Measures(rownr).Meas2.value
                    rc_cmplx.phase = 0
                Else
                    rc_cmplx.value = 0
                    rc_cmplx.phase = 0
                End If
            Case MANMEASURE_CALC.DIFF_
                'diff
                'modulo- return differenza tra il numero complesso m1 con angolo convertito in ang1 e m2 con angolo convertito in ang2
                Dim re1, re2, im1, im2, re_ris, im_ris As Double

                ' Converts both readings to rectangular form, turning degrees into radians with PI
                ' / 180.
                re1 = m_DummyData.Measures(rownr).Meas1.value * Math.Cos(m_DummyData.Measures(rownr).Meas1.phase * Math.PI / 180)
                re2 = m_DummyData.Measures(rownr).Meas2.value * Math.Cos(m_DummyData.Measures(rownr).Meas2.phase * Math.PI / 180)
                im1 = m_DummyData.Measures(rownr).Meas1.value * Math.Sin(m_DummyData.Measures(rownr).Meas1.phase * Math.PI / 180)
                im2 = m_DummyData.Measures(rownr).Meas2.value * Math.Sin(m_DummyData.Measures(rownr).Meas2.phase * Math.PI / 180)

                re_ris = re1 - re2
                im_ris = im1 - im2

                ' Example: 10∠0 minus 10∠90 gives re_ris ≈ 10 and im_ris = -10, so value ≈ 14.14
                ' and Atan2 gives about -45 degrees.
                rc_cmplx.value = Math.Sqrt(re_ris ^ 2 + im_ris ^ 2)
                ' The phase is forced to ±90 only when the real parts cancel exactly. Equal
                ' imaginary parts, which means a zero difference, fall to -90.
                If (re_ris = 0) Then
                    If (im1 > im2) Then
                        rc_cmplx.phase = 90
                    Else
                        rc_cmplx.phase = -90
                    End If
                Else
                    ' Atan2 uses the signs of both parts, so the angle lands in the correct
                    ' quadrant, in the range -180 to 180 degrees.
                    rc_cmplx.phase = Math.Atan2(im_ris, re_ris) * 180 / Math.PI
                End If

            ' value is the product of the two magnitudes. phase holds the cosine of the wrapped
            ' phase difference, not an angle.
            Case MANMEASURE_CALC.AC_S_

                Dim Prodotto, e_teta As Double

                'calcolo il prodotto
                Prodotto = m_DummyData.Measures(rownr).Meas1.value * m_DummyData.Measures(rownr).Meas2.value
                'calcolo la differenza di fase
                e_teta = Math.Cos(Math.PI / 180 * CastTo180(m_DummyData.Measures(rownr).Meas1.phase - m_DummyData.Measures(rownr).Meas2.phase))
                'compongo la rc_cmplx
                rc_cmplx.value = Prodotto
                rc_cmplx.phase = e_teta

            ' value is the product of the magnitudes times the cosine of the phase difference, and
            ' phase holds that same cosine. Example: 10 and 5 with a 60 degree difference give 50
            ' * 0.5 = 25, with phase 0.5.
            Case MANMEASURE_CALC.AC_P_

                Dim Prodotto, e_teta, ParteReale As Double

                'calcolo il prodotto
                Prodotto = m_DummyData.Measures(rownr).Meas1.value * m_DummyData.Measures(rownr).Meas2.value
                'calcolo la differenza di fase
                e_teta = Math.Cos(Math.PI / 180 * CastTo180(m_DummyData.Measures(rownr).Meas1.phase - m_DummyData.Measures(rownr).Meas2.phase))
                ParteReale = e_teta

                'compongo la rc_cmplx
                rc_cmplx.value = Prodotto * ParteReale
                rc_cmplx.phase = e_teta

            ' value is the product of the magnitudes times the sine of the phase difference, and
            ' phase holds its cosine. Example: 10 and 5 with a 30 degree difference give 50 * 0.5
            ' = 25, with phase ≈ 0.866.
            Case MANMEASURE_CALC.AC_Q_
                Dim Prodotto, e_teta, ParteReale, ParteImmaginaria As Double

                'calcolo il prodotto
                Prodotto = m_DummyData.Measures(rownr).Meas1.value * m_DummyData.Measures(rownr).Meas2.value
                'calcolo la differenza di fase
                e_teta = Math.Cos(Math.PI / 180 * CastTo180(m_DummyData.Measures(rownr).Meas1.phase - m_DummyData.Measures(rownr).Meas2.phase))
                ParteReale = e_teta
                ParteImmaginaria = Math.Sin(Math.PI / 180 * CastTo180(m_DummyData.Measures(rownr).Meas1.phase - m_DummyData.Measures(rownr).Meas2.phase))

                'compongo la rc_cmplx
                rc_cmplx.value = Prodotto * ParteImmaginaria
                rc_cmplx.phase = ParteReale

            Case MANMEASURE_CALC.AC_Z_

                ' The branch depends on the configured measure type m_DummyData.Meas1, not on the
                ' row data. When Meas1 is one of the listed current measures, Meas2 is divided by
                ' Meas1; otherwise Meas1 is divided by Meas2. Example: Meas1 = 2∠0 (current) and
                ' Meas2 = 10∠30 give 5 with phase CastTo180(30). A zero divisor gives 0 and 0.
                Select Case m_DummyData.Meas1

                    Case MANMEASURE_MEASURE.INIAC_, _
                                MANMEASURE_MEASURE.OUTIAC_, _
                                 MANMEASURE_MEASURE.OUTIAC_2KV_, _
                                 MANMEASURE_MEASURE.OUTIAC_3KA_

                        If m_DummyData.Measures(rownr).Meas1.value <> 0 Then
                            rc_cmplx.value = m_DummyData.Measures(rownr).Meas2.value / m_DummyData.Measures(rownr).Meas1.value
                            rc_cmplx.phase = CastTo180(m_DummyData.Measures(rownr).Meas2.phase - m_DummyData.Measures(rownr).Meas1.phase)
                        Else
                            rc_cmplx.value = 0
                            rc_cmplx.phase = 0
                        End If

                    Case Else
                        'resto- entrambi a tensione
                        If m_DummyData.Measures(rownr).Meas2.value <> 0 Then
                            rc_cmplx.value = m_DummyData.Measures(rownr).Meas1.value / m_DummyData.Measures(rownr).Meas2.value
                            rc_cmplx.phase = CastTo180(m_DummyData.Measures(rownr).Meas1.phase - m_DummyData.Measures(rownr).Meas2.phase)
                        Else
                            rc_cmplx.value = 0
                            rc_cmplx.phase = 0
                        End If
                End Select

            ' Computes the same quotient as AC_Z_ and then converts it to rectangular form. value
            ' holds the real part and phase the imaginary part. Example: Z = 5 and Fi = 30 give
            ' 4.33 and 2.5. A zero divisor leaves both at 0.
            Case MANMEASURE_CALC.AC_RX_

                Dim Z As Double
                Dim Fi As Double

                Z = 0
                Fi = 0
                Select Case m_DummyData.Meas1

                    Case MANMEASURE_MEASURE.INIAC_, _
                                MANMEASURE_MEASURE.OUTIAC_, _
                                 MANMEASURE_MEASURE.OUTIAC_2KV_, _
                                 MANMEASURE_MEASURE.OUTIAC_3KA_
                        If m_DummyData.Measures(rownr).Meas1.value <> 0 Then
                            Z = m_DummyData.Measures(rownr).Meas2.value / m_DummyData.Measures(rownr).Meas1.value
                            Fi = CastTo180(m_DummyData.Measures(rownr).Meas2.phase - m_DummyData.Measures(rownr).Meas1.phase)
                        Else
                            Z = 0
                            Fi = 0
                        End If

                    Case Else
                        'resto- entrambi a tensione

                        If m_DummyData.Measures(rownr).Meas2.value <> 0 Then
                            Z = m_DummyData.Measures(rownr).Meas1.value / m_DummyData.Measures(rownr).Meas2.value
                            Fi = CastTo180(m_DummyData.Measures(rownr).Meas1.phase - m_DummyData.Measures(rownr).Meas2.phase)
                        Else
                            Z = 0
                            Fi = 0
                        End If
                End Select

                Dim re, im As Double

                re = Z * Math.Cos(Fi * Math.PI / 180)
                im = Z * Math.Sin(Fi * Math.PI / 180)

                rc_cmplx.value = re
                rc_cmplx.phase = im
            ' Plain product of the two magnitudes with phase 0. Example: 2 and 10 give 20.
            Case MANMEASURE_CALC.DC_P_
                ' W   codice seq.

                Dim itmp As Double

                itmp = m_DummyData.Measures(rownr).Meas1.value * m_DummyData.Measures(rownr).Meas2.value
                rc_cmplx.value = itmp
                rc_cmplx.phase = 0
            Case MANMEASURE_CALC.DC_R_
                ' R    codice seq.

                Select Case m_DummyData.Meas1
                    ' Divides by whichever operand is the listed DC current measure. Example:
                    ' Meas1 of type INIDC_ reading 2, with Meas2 = 10, gives 5. A zero divisor
                    ' gives 0, and phase is always 0 here.
                    Case MANMEASURE_MEASURE.INIDC_, _
                           MANMEASURE_MEASURE.OUTIDC_
                        If m_DummyData.Measures(rownr).Meas1.value <> 0 Then
                            rc_cmplx.value = m_DummyData.Measures(rownr).Meas2.value / m_DummyData.Measures(rownr).Meas1.value
                        Else
                            rc_cmplx.value = 0
                        End If

                    Case Else

                        If m_DummyData.Measures(rownr).Meas2.value <> 0 Then
                            rc_cmplx.value = m_DummyData.Measures(rownr).Meas1.value / m_DummyData.Measures(rownr).Meas2.value
                        Else
                            rc_cmplx.value = 0
                        End If

                End Select
                rc_cmplx.phase = 0
            ' RsLs_, RpCp_ and any calc value not listed return the struct exactly as New created
            ' it.
            Case MANMEASURE_CALC.RsLs_

            Case MANMEASURE_CALC.RpCp_

        End Select
        Return rc_cmplx
    End Function

#End Region

#Region "Init/Update/Save"

    ''' <summary>
    ''' Flips the feedback between V_10V_ and V_3V_; any feedback other than V_10V_ becomes V_10V_.
    ''' SaveValues runs first so that other pending control edits reach m_DummyData before UpdateUI
    ''' reloads every control from it.
    ''' </summary>
    Private Sub lblBUXVoltageSelector_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblBUXVoltageSelector.Click

        If (m_IsLoaded = False) Then Exit Sub

        If (m_DummyData.TestSettings.TestFeedback = BUX_FEEDBACK.V_10V_) Then
            m_DummyData.TestSettings.TestFeedback = BUX_FEEDBACK.V_3V_
        Else
            m_DummyData.TestSettings.TestFeedback = BUX_FEEDBACK.V_10V_
        End If
        SaveValues(m_DummyData)
        UpdateUI(m_DummyData)

    End Sub

    ''' <summary>
    ''' Backed by m_FormResult. Save and SaveOnlyCurrentChange skip the owner call while it is
    ''' Nothing.
    ''' </summary>
    Public Property Owner() As FrmResult
        Get
            Return m_FormResult
        End Get
        Set(ByVal value As FrmResult)
            m_FormResult = value
        End Set
    End Property

    ''' <summary>
    ''' Initialize the object setting parent form
    ''' </summary>
    ''' <param name="FormParent"></param>
    ''' <remarks></remarks>
    Public Sub Init(ByVal FormParent As Object)
        ' CType raises InvalidCastException for an object that is not a FrmResult. Nothing passes
        ' through and leaves Owner empty.
        Owner = CType(FormParent, FrmResult)
        ResetDummyData()
    End Sub
    ''' <summary>
    ''' Picks the working copy in priority order. First comes the stored test for the plan's first
    ''' ordinal key. Next comes the first Man_Measure entry, but only for the MANUAL_MEASURE test
    ''' type. Otherwise a clone of the defaults is used.
    ''' </summary>
    Private Sub ResetDummyData()

        If Not PlanTest.OrdinalKey Is Nothing Then
            If PlanTest.OrdinalKey.Length > 0 Then
                m_DummyData = CType(m_MyData.GetTest(PlanTest.testtype, PlanTest.OrdinalKey(0)), struct_MANMEASURE).Clone
                Exit Sub
            End If
        End If


        If Not m_MyData.Man_Measure Is Nothing Then
            If PlanTest.testtype = MODULE_ID.MANUAL_MEASURE And (m_MyData.Man_Measure.Length > 0) Then
                m_DummyData = m_MyData.Man_Measure(0)
            Else
                m_DummyData = CType(defaults.def_MANMEASURE.Clone(), STSPrint.structures.struct_MANMEASURE)
            End If
        Else
            m_DummyData = CType(defaults.def_MANMEASURE.Clone(), STSPrint.structures.struct_MANMEASURE)
        End If
    End Sub
    ''' <summary>
    ''' Three button states: ordinal keys present allow only removal, an empty key array allows only
    ''' adding, and a Nothing key array disables both buttons.
    ''' </summary>
    Public Sub CheckTap()
        If Not PlanTest.OrdinalKey Is Nothing Then
            If PlanTest.OrdinalKey.Length > 0 Then
                'disabilito tasto Aggiungi
                btnAddTap.Enabled = False
                btnRemoveTap.Enabled = True
            Else
                btnAddTap.Enabled = True
                btnRemoveTap.Enabled = False
            End If
        Else
            btnAddTap.Enabled = False
            btnRemoveTap.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Control values go into m_MyData first, so the owner receives the current edits.
    ''' </summary>
    Public Sub Save()
        SaveControlValues()
        If Not Owner Is Nothing Then Owner.Save(m_MyData)
    End Sub
    ''' <summary>
    ''' For MANUAL_MEASURE the working copy is added as a test outside the plan before the controls
    ''' are saved and the owner is told.
    ''' </summary>
    Public Sub SaveOnlyCurrentChange()
        If (m_ModuleID = MODULE_ID.MANUAL_MEASURE) Then
            m_MyData.AddTestNotTestPlan(m_ModuleID, m_DummyData)
        End If
        SaveControlValues()
        If Not Owner Is Nothing Then Owner.SaveOnlyCurrentChange(m_MyData)
    End Sub

    Private Sub SetBUXSelectorVisibility()
        ' The BUX selector is shown only for these outputs. Its image index is 0 for V_10V_ and 1 for
        ' any other feedback.
        If (m_DummyData.TestSettings.Output = RANGE_OUTPUTS.EXT_3000A_) Or _
           (m_DummyData.TestSettings.Output = RANGE_OUTPUTS.EXT_2000A_) Or _
           (m_DummyData.TestSettings.Output = RANGE_OUTPUTS.EXT_5000A_) Or _
           (m_DummyData.TestSettings.Output = RANGE_OUTPUTS.EXT_7000A_) Or _
           (m_DummyData.TestSettings.Output = RANGE_OUTPUTS.EXT_5000A_2) Or _
           (m_DummyData.TestSettings.Output = RANGE_OUTPUTS.EXT_5000A_4) Then


            lblBUXVoltageSelector.Visible = True
        Else
            lblBUXVoltageSelector.Visible = False
        End If

        If (m_DummyData.TestSettings.TestFeedback = BUX_FEEDBACK.V_10V_) Then
            lblBUXVoltageSelector.ImageIndex = 0
        Else
            lblBUXVoltageSelector.ImageIndex = 1
        End If
    End Sub

    Private Sub UpdateUI(ByRef Item As STSPrint.structures.struct_MANMEASURE)

        ' Cleared so that handlers such as lblBUXVoltageSelector_Click ignore the events raised
        ' while the combos are refilled. It is set again at the end of this method.
        m_IsLoaded = False
        SetLblExecuted(lblExecuted, Item.Evaluation.execution)
        SetLblEvaluated(lblEvaluated, Item.Evaluation.evaluated)
        Combos.LoadComboManMeasBinType(cmbStartBinType)
        Combos.LoadComboManMeasBinStatus(cmbStartBinStatus)
        Combos.LoadComboManMeasBinType(cmbBinType)
        Combos.LoadComboManMeasBinStatus(cmbBinStatus)
        Combos.LoadComboOutputsHIGHIAC(cmbOutput, MODULE_ID.MANUAL_MEASURE, m_MyData)
        SetTestSettingsValues()
        Combos.LoadComboManMeasure(cmbMeas1)
        Combos.SetComboManMeasure(cmbMeas1, Item.Meas1)
        Combos.LoadComboManMeasure(cmbMeas2)
        Combos.SetComboManMeasure(cmbMeas2, Item.Meas2)
        ' The calc combos are loaded after the measure combos because their entries and selection
        ' depend on Item.Meas1 and Item.Meas2.
        Combos.LoadComboManMeasCalc(cmbCalc1, Item.Meas1, Item.Meas2)
        Combos.SetComboManMeasCalc(cmbCalc1, Item.Meas1, Item.Meas2, Item.Calc1)
        Combos.LoadComboManMeasCalc(cmbCalc2, Item.Meas1, Item.Meas2)
        Combos.SetComboManMeasCalc(cmbCalc2, Item.Meas1, Item.Meas2, Item.Calc2)
        LoadGridMeasures(Item.Measures)
        ' The measure selectors lock once there is more than one measure row. When Measures is
        ' Nothing, their Enabled state is left as it was.
        If Item.Measures IsNot Nothing Then
            cmbMeas2.Enabled = (Item.Measures.Length <= 1)
            cmbMeas1.Enabled = (Item.Measures.Length <= 1)
        End If

        ' The stop and start trigger groups, including their binary inputs, are editable only
        ' while the grid has at most one row.
        If griMeasures.RowCount <= 1 Then
            gboTrigger.Enabled = True
            SetBinaryEnabled(True)
            gboStartTrigger.Enabled = True
            SetStartBinaryEnabled(True)
        Else
            gboTrigger.Enabled = False
            SetBinaryEnabled(False)
            gboStartTrigger.Enabled = False
            SetStartBinaryEnabled(False)
        End If

        SetBUXSelectorVisibility()

        m_IsLoaded = True

    End Sub

    ''' <summary>
    ''' Mirror of UpdateUI. It copies control values into Item, which is passed ByRef, so callers
    ''' pass m_DummyData to update it in place.
    ''' </summary>
    Private Sub SaveValues(ByRef Item As STSPrint.structures.struct_MANMEASURE)

        Item.Evaluation.execution = CType(GetLblExecuted(lblExecuted), EXECUTION_)
        Item.Evaluation.evaluated = CType(GetLblEvaluated(lblEvaluated), EVALUATED_)

        ' Combo positions 0 to 5 map to the trigger values. An index outside that range, such as
        ' -1 when nothing is selected, leaves the previous Trigger unchanged.
        Select Case (cmbTrigger).SelectedIndex
            Case 0
                Item.TestSettings.Trigger = MANMEASURE_TRIGGER.OFF_
            Case 1
                Item.TestSettings.Trigger = MANMEASURE_TRIGGER.BINARY_
            Case 2
                Item.TestSettings.Trigger = MANMEASURE_TRIGGER.SEL300V_MORETHAN_
            Case 3
                Item.TestSettings.Trigger = MANMEASURE_TRIGGER.SEL300V_LESSTHAN_
            Case 4
                Item.TestSettings.Trigger = MANMEASURE_TRIGGER.SEL10V_MORETHAN_
            Case 5
                Item.TestSettings.Trigger = MANMEASURE_TRIGGER.SEL10V_LESSTHAN_
        End Select

        ' The selected index is cast straight to the enum, so the combo order has to match the
        ' enum order.
        Item.TestSettings.BinaryType = CType((cmbBinType).SelectedIndex, BINARY_TYPE)
        Item.TestSettings.BinaryStatus = CType((cmbBinStatus).SelectedIndex, BINARY_STATUS)

        Item.TestSettings.TriggerTime = txtTriggerTime.PT_TxtValue
        Item.TestSettings.TriggerThreshold = txtTriggerThreshold.PT_TxtValue

        Select Case (cmbStartTrigger).SelectedIndex
            Case 0
                Item.TestSettings.TriggerStart = MANMEASURE_TRIGGER.OFF_
            Case 1
                Item.TestSettings.TriggerStart = MANMEASURE_TRIGGER.BINARY_
            Case 2
                Item.TestSettings.TriggerStart = MANMEASURE_TRIGGER.SEL300V_MORETHAN_
            Case 3
                Item.TestSettings.TriggerStart = MANMEASURE_TRIGGER.SEL300V_LESSTHAN_
            Case 4
                Item.TestSettings.TriggerStart = MANMEASURE_TRIGGER.SEL10V_MORETHAN_
            Case 5
                Item.TestSettings.TriggerStart = MANMEASURE_TRIGGER.SEL10V_LESSTHAN_
        End Select

        Item.TestSettings.BinaryTypeStart = CType((cmbStartBinType).SelectedIndex, BINARY_TYPE)
        Item.TestSettings.BinaryStatusStart = CType((cmbStartBinStatus).SelectedIndex, BINARY_STATUS)

        Item.TestSettings.TriggerTimeStart = txtStartTriggerTime.PT_TxtValue
        Item.TestSettings.TriggerThresholdStart = txtStartTriggerThreshold.PT_TxtValue

        Item.TestSettings.Frequency = txtFrequency.PT_TxtValue

        Item.TestSettings.Output = Combos.GetOutputHIGHIAC(cmbOutput.SelectedIndex, m_ModuleID, m_MyData)
        Item.TestSettings.OutputValue = txtOutputValue.PT_TxtValue

        Item.TestSettings.SyncV1AC = chkSyncV1AC.Checked
        Item.Meas1 = Combos.GetOutputMeasureManMeasure((cmbMeas1).SelectedIndex)
        Item.Meas2 = Combos.GetOutputMeasureManMeasure((cmbMeas2).SelectedIndex)
        ' Calc is read after Meas1 and Meas2 because the index-to-calc mapping uses the newly read
        ' measures.
        Item.Calc1 = Combos.GetOutputMeasureCalc(Item.Meas1, Item.Meas2, (cmbCalc1).SelectedIndex)
        Item.Calc2 = Combos.GetOutputMeasureCalc(Item.Meas1, Item.Meas2, (cmbCalc2).SelectedIndex)
    End Sub
#End Region

#Region "Events"
    ''' <summary>
    ''' Save the values of the controls
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SaveControlValues()
        ' Pushes this routine's name onto gcNomProc; ExitProc pops it on every path out.
        gcNomProc.Add("ucCBHeader:SaveControlValues")
        On Error GoTo ErrHandler
        SaveValues(m_DummyData)
        ' Writes into m_MyData only when m_ManualTesting is False. Otherwise the edits stay in
        ' m_DummyData.
        If m_ManualTesting = False Then m_MyData.SaveTest(PlanTest.testtype, m_DummyData)
        GoTo ExitProc
ErrHandler:
        ' GestError's result chooses the recovery: 1 retries the failing statement, 2 continues
        ' after it, and 0 or any other value falls through to ExitProc.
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
    ''' <summary>
    ''' Adds the working copy to the current plan, then updates the buttons and saves.
    ''' </summary>
    Private Sub BtnAddTap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddTap.Click
        Try
            'gestione del salvataggio test
            If (PlanTest.OrdinalKey.Length > 0) Then Exit Sub
            ' Module IDs other than these five add nothing, but CheckTap and Save still run.
            Select Case m_ModuleID

                Case MODULE_ID.CT_MANUAL_MEASURE
                    m_MyData.AddTestNoTap(m_MyData.CT_TestPlan(PlanTestIndex), m_DummyData)
                Case MODULE_ID.VT_MANUAL_MEASURE
                    m_MyData.AddTestNoTap(m_MyData.VT_TestPlan(PlanTestIndex), m_DummyData)
                Case MODULE_ID.PT_MANUAL_MEASURE
                    m_MyData.AddTestNoTap(m_MyData.PT_TestPlan(PlanTestIndex), m_DummyData)
                Case MODULE_ID.CB_MANUAL_MEASURE
                    m_MyData.AddTestNoTap(m_MyData.CB_TestPlan(PlanTestIndex), m_DummyData)
                Case MODULE_ID.GG_MANUAL_MEASURE
                    m_MyData.AddTestNoTap(m_MyData.GG_TestPlan(PlanTestIndex), m_DummyData)
            End Select

            'disabilito tasto Aggiungi
            CheckTap()
            'Save
            Save()
        Catch ex As Exception
            MDGlobal.g_fMain.ManageInternalError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Removes the plan's test, then rebuilds the working copy, refills the controls and saves.
    ''' </summary>
    Private Sub btnRemoveTap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveTap.Click
        Try
            Select Case m_ModuleID
                Case MODULE_ID.CT_MANUAL_MEASURE
                    m_MyData.RemoveTestNoTap(m_MyData.CT_TestPlan(PlanTestIndex))
                Case MODULE_ID.VT_MANUAL_MEASURE
                    m_MyData.RemoveTestNoTap(m_MyData.VT_TestPlan(PlanTestIndex))
                Case MODULE_ID.PT_MANUAL_MEASURE
                    m_MyData.RemoveTestNoTap(m_MyData.PT_TestPlan(PlanTestIndex))
                Case MODULE_ID.CB_MANUAL_MEASURE
                    m_MyData.RemoveTestNoTap(m_MyData.CB_TestPlan(PlanTestIndex))
                Case MODULE_ID.GG_MANUAL_MEASURE
                    m_MyData.RemoveTestNoTap(m_MyData.GG_TestPlan(PlanTestIndex))
            End Select
            ' The plan's key set has just changed, so ResetDummyData may now fall back to the
            ' manual-measure entry or to the defaults.
            Call ResetDummyData()
            FillControlValues()
            Save()
        Catch ex As Exception
            MDGlobal.g_fMain.ManageInternalError(ex)

        End Try
    End Sub

#End Region

#Region "Properties"

    ''' <summary>
    ''' Selects the plan array that matches m_ModuleID and returns its entry at PlanTestIndex. Other
    ''' module IDs return Nothing. The value is recomputed on every access.
    ''' </summary>
    Public ReadOnly Property PlanTest() As STSPrint.structures.struct_Testplan
        Get
            Select Case m_ModuleID
                Case MODULE_ID.CT_MANUAL_MEASURE
                    Return m_MyData.CT_TestPlan(PlanTestIndex)
                Case MODULE_ID.VT_MANUAL_MEASURE
                    Return m_MyData.VT_TestPlan(PlanTestIndex)
                Case MODULE_ID.PT_MANUAL_MEASURE
                    Return m_MyData.PT_TestPlan(PlanTestIndex)
                Case MODULE_ID.CB_MANUAL_MEASURE
                    Return m_MyData.CB_TestPlan(PlanTestIndex)
                Case MODULE_ID.GG_MANUAL_MEASURE
                    Return m_MyData.GG_TestPlan(PlanTestIndex)
            End Select
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property IsRunningLevel() As Boolean
        Get
            ' True only while the connected device reports the RUNNING level.
            Return MDGlobal.g_fMain.TCPProtocol.Device.Level = ProtocolEnums.DeviceLevel.RUNNING
        End Get
    End Property

#End Region

End Class

' A user control that shows phase-by-phase voltage and current measurements in a grid and a chart,
' and lets the user change test settings for the selected tap. All edits go to a working copy,
' m_DummyData. ResetDummyData fills it, either by cloning a stored test found by plan row, winding
' side and tap, or by building one from defaults and the transformer header. Handlers push control
' values into that copy, recompute derived quantities, rebuild the grid table and ask the Owner
' form to save m_MyData. Procedures with an error handler add their name to gcNomProc on entry and
' remove the last entry at Exit_.
Option Compare Text

Imports STSResources.Translations
Imports STSPrint.MDCultures
Imports STSPrint.structures
Imports STSPrint.RecordStateEnum


Partial Public Class ucPTNoLoadI
    Inherits System.Windows.Forms.UserControl

#Region "Private Functions and Sub"

    ''' <summary>
    ''' Redraws the controls from the working copy. The Add/Remove tap buttons are updated only when
    ''' IsRunningLevel is false. Callers must first replace m_DummyData (tap change, SetTest,
    ''' UpdateData), because nothing is reloaded here.
    ''' </summary>
    Private Sub FillControlValues()
        Const ProcName As String = "FillControlValues"
        ' The Remove(gcNomProc.Count) at Exit_ undoes this entry, so every exit path must go
        ' through Exit_ to keep the list balanced.
        gcNomProc.Add("ucPTNoLoadI" & ":" & ProcName)

        On Error GoTo Err_
        Call UpdateUI(m_DummyData)
        If Not IsRunningLevel() Then
            Call CheckTap()
        End If

Exit_:
        gcNomProc.Remove(gcNomProc.Count)
        Exit Sub

Err_:
        ' GestError decides the recovery: 1 runs the failing statement again, 2 continues after
        ' it, and 0 leaves through Exit_.
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                GoTo Exit_
        End Select
    End Sub

    ''' <summary>
    ''' Builds a new DataTable on every call and binds it to griMeasures, so the grid always shows
    ''' the array passed in and never merges with earlier rows.
    ''' </summary>
    Private Sub LoadGridPTNoLoadIMeasures(ByVal Measures() As STSPrint.structures.struct_noloadmeasures, ByVal GroupPrimary As Combos.GROUP_PRIMARY_)
        Const ProcName As String = "LoadGridPTNoLoadIMeasures"
        gcNomProc.Add("ucPTNoLoadI" & ":" & ProcName)

        On Error GoTo Err_

        Dim i As Integer
        Dim idIMG As Integer
        Dim row As DataRow = Nothing
        Dim dtMeasures As New DataTable("PTNOLOADI_MEASURES")
        With dtMeasures
            .Rows.Clear()

            With .Columns
                .Clear()
                ' The executed and evaluated columns hold Bitmap objects, so they are typed
                ' Object. Every measured value is stored as an already formatted string.
                .Add("colExecuted", Type.GetType("System.Object"))
                .Add("colPhase", Type.GetType("System.String"))
                .Add("colVout", Type.GetType("System.String"))
                .Add("colFrequency", Type.GetType("System.String"))
                .Add("colVoutMis", Type.GetType("System.String"))
                .Add("colIoutMis", Type.GetType("System.String"))
                .Add("colIoutAtVRef", Type.GetType("System.String"))
                .Add("colFiIout", Type.GetType("System.String"))
                .Add("colIExct", Type.GetType("System.String"))
                .Add("colIExctAtVRef", Type.GetType("System.String"))
                .Add("colWattLoss", Type.GetType("System.String"))
                .Add("colWattLossAtVRef", Type.GetType("System.String"))
                .Add("colReactance", Type.GetType("System.String"))
                .Add("colEvaluated", Type.GetType("System.Object"))
            End With

            If Measures IsNot Nothing Then
                ' Bounds come from the array itself. A Nothing array produces an empty table that
                ' is still bound, with column visibility still applied.
                For i = Measures.GetLowerBound(0) To Measures.GetUpperBound(0)
                    row = .NewRow

                    With Measures(i)
                        'EXECUTION
                        If .evaluation.execution >= 0 And .evaluation.execution < Me.imgExecuted.Images.Count Then
                            idIMG = .evaluation.execution
                        Else
                            idIMG = 0
                        End If
                        ' Each row gets its own Bitmap copied from the image list, rather than a
                        ' shared list image.
                        row("colExecuted") = New Bitmap(Me.imgExecuted.Images(idIMG))
                        'PHASE, VOUT, FREQUENCY
                        Select Case Measures(i).phase
                            Case PT_PHASE_.PHASE_C
                                row("colPhase") = "C"
                            Case PT_PHASE_.PHASE_B
                                row("colPhase") = "B"
                            Case Else
                                row("colPhase") = "A"
                        End Select
                        row("colVout") = FormatValue(Measures(i).Vout, " ", 1, True)
                        row("colFrequency") = FormatValue(Measures(i).Frequency, " ", 1, True)
                        'MEASURES
                        If Measures(i).evaluation.execution = EXECUTION_.EXECUTED_ Or Measures(i).evaluation.execution = EXECUTION_.EXECUTING_ Then
                            row("colVoutMis") = FormatValue(Measures(i).VoutMis, " ", 1, True)
                            row("colIoutMis") = FormatValue(Measures(i).IoutMis, " ", 3, True)
                            row("colIoutAtVRef") = FormatValue(Measures(i).IoutAtVRef, " ", 3, True)
                            row("colFiIout") = FormatValue(Measures(i).FiIout, " ", 2, True)
                            ' The excitation component is I·sin(phi), with phi converted from
                            ' degrees. For example, IoutMis 0.5 at FiIout 30 gives 0.5·0.5 = 0.25
                            ' before formatting.
                            row("colIExct") = FormatValue(Measures(i).IoutMis * Math.Sin(Measures(i).FiIout * Math.PI / 180), " ", 2, True)
                            row("colIExctAtVRef") = FormatValue(Measures(i).IoutAtVRef * Math.Sin(Measures(i).FiIout * Math.PI / 180), " ", 2, True)
                            row("colWattLoss") = FormatValue(Measures(i).WattLoss, " ", 3, True)
                            row("colWattLossAtVRef") = FormatValue(Measures(i).WattLossAtVRef, " ", 3, True)
                            row("colReactance") = FormatValue(Measures(i).Reactance, " ", 3, True)
                            If Measures(i).evaluation.evaluated >= 0 And Measures(i).evaluation.evaluated < Me.imgEvaluated.Images.Count Then
                                idIMG = Measures(i).evaluation.evaluated
                            Else
                                idIMG = 0
                            End If
                            row("colEvaluated") = New Bitmap(Me.imgEvaluated.Images(idIMG))
                        Else
                            row("colVoutMis") = ""
                            row("colIoutMis") = ""
                            row("colIoutAtVRef") = ""
                            row("colFiIout") = ""
                            row("colIExct") = ""
                            row("colIExctAtVRef") = ""
                            row("colWattLoss") = ""
                            row("colWattLossAtVRef") = ""
                            row("colReactance") = ""
                            ' UNDETERMINED_ is used directly as an image index, so imgEvaluated
                            ' must hold at least that many images plus one.
                            row("colEvaluated") = New Bitmap(Me.imgEvaluated.Images(EVALUATED_.UNDETERMINED_))
                        End If
                    End With

                    .Rows.Add(row)
                Next
            End If

            ' The grid must already define columns with these names. The reference checkbox swaps
            ' each measured column for its at-VRef counterpart, so only one of each pair is
            ' visible.
            With Me.griMeasures
                .Columns("colIoutMis").Visible = Not Me.chkSetReference.Checked
                .Columns("colIoutAtVRef").Visible = Me.chkSetReference.Checked

                .Columns("colIExct").Visible = Not Me.chkSetReference.Checked
                .Columns("colIExctAtVRef").Visible = Me.chkSetReference.Checked

                .Columns("colWattLoss").Visible = Not Me.chkSetReference.Checked
                .Columns("colWattLossAtVRef").Visible = Me.chkSetReference.Checked

                'Disable the sort mode of all columns
                For i = 0 To .Columns.Count - 1
                    .Columns(i).Resizable = DataGridViewTriState.False
                    .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
                Next

                ' Column settings are applied before binding. The new table then replaces whatever
                ' was bound before.
                .DataSource = dtMeasures
            End With
        End With

Exit_:
        gcNomProc.Remove(gcNomProc.Count)
        Exit Sub

Err_:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                GoTo Exit_
        End Select
    End Sub

    ''' <summary>
    ''' When either tap changer sits on the LV side, the tap counts as defined only if TapIdx is in
    ''' m_TapsIdxs. Otherwise the result depends only on PlanTest having a non-empty OrdinalKey. A
    ''' Nothing or empty key reaches End Function and returns the default False.
    ''' </summary>
    Private Function CheckTapNrIsDefined(ByVal TapIdx As Integer) As Boolean
        Dim i As Integer
        If m_MyData.PT_Header(0).DETCside = PT_WINDING_SIDE.LV_ Or m_MyData.PT_Header(0).OLTCside = PT_WINDING_SIDE.LV_ Then
            If m_TapsIdxs Is Nothing Then Return False
            For i = m_TapsIdxs.GetLowerBound(0) To m_TapsIdxs.GetUpperBound(0)
                If m_TapsIdxs(i) = TapIdx Then Return True
            Next
            Return False
        Else
            With Me.PlanTest
                If .OrdinalKey IsNot Nothing Then
                    If Me.PlanTest.OrdinalKey.Length > 0 Then
                        Return True
                    End If
                End If
            End With
        End If
    End Function

    ''' <summary>
    ''' Export bmp
    ''' </summary>
    Private Function ExportBMP() As Boolean
        Const ProcName As String = "ExportBMP"
        gcNomProc.Add("ucPTNoLoadI" & ":" & ProcName)

        On Error GoTo Err_

        Dim oSaveFile As New SaveFileDialog
        Dim sFilename As String, hBMP As Integer, wBMP As Integer

        ' The export uses the on-screen chart's size but draws on a separate CustomChart, so the
        ' displayed chart is not redrawn.
        wBMP = Me.chartPTNoLoadI.Width
        hBMP = Me.chartPTNoLoadI.Height

        With oSaveFile
            .Title = "Export bitmap"
            .Filter = "Bitmap file (*.bmp)|*.bmp"
            .DefaultExt = "bmp"
            .OverwritePrompt = True

            ' Cancelling leaves before any chart is built or file written.
            If .ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                GoTo Exit_
            End If

            sFilename = .FileName
        End With
        Dim exportChart As New CustomChart.CustomChart
        Dim img As Bitmap

        With exportChart
            .Width = wBMP
            .Height = hBMP
            Call MDPTNoLoadI.PrepareChartPTNoLoadI(exportChart)
            ' m_LastSelectedTap is 1-based, so tap 3 reads element 2. When the index is outside
            ' the array, the prepared but empty chart is saved.
            If m_LastSelectedTap - 1 >= Me.m_PT_NoLoadI.GetLowerBound(0) And m_LastSelectedTap - 1 <= Me.m_PT_NoLoadI.GetUpperBound(0) Then
                Call MDPTNoLoadI.RedrawGraphPTNoLoadI(exportChart, m_PT_NoLoadI(m_LastSelectedTap - 1).Clone, m_LastSelectedTap, Me.m_PT_NoLoadI, False)
            End If
            img = .GetBitmap
            img.Save(sFilename, System.Drawing.Imaging.ImageFormat.Bmp)
            ' The bitmap is disposed once written, so the file handle is not held.
            img.Dispose()
            img = Nothing
        End With
Exit_:
        gcNomProc.Remove(gcNomProc.Count)
        Exit Function

        'Error managment
Err_:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                GoTo Exit_
        End Select
    End Function

    ''' <summary>
    ''' Check if license of this instrument is enabled. Enable/disable controls.
    ''' </summary>
    Private Sub CheckLicense()
        Const ProcName As String = "CheckLicense"
        gcNomProc.Add("ucPTNoLoadI" & ":" & ProcName)

        On Error GoTo Err_

        'Start, stop, evaluate and clear button
        Me.BtnStart.Visible = g_fMain.isPTTanDeltaLicenseValid
        Me.BtnStop.Visible = g_fMain.isPTTanDeltaLicenseValid
        Me.btnEvaluate.Visible = g_fMain.isPTTanDeltaLicenseValid
        Me.btnClear.Visible = g_fMain.isPTTanDeltaLicenseValid

Exit_:
        gcNomProc.Remove(gcNomProc.Count)
        Exit Sub

Err_:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                GoTo Exit_
        End Select
    End Sub

#End Region

#Region "Events"

    ''' <summary>
    ''' m_IsLoaded stays False while translation and layout change control values, so handlers that
    ''' check it ignore those events. If an error leaves through Exit_, it stays False and those
    ''' handlers keep ignoring input.
    ''' </summary>
    Private Sub EventLoad_UserControl(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Const ProcName As String = "EventLoad_UserControl"
        gcNomProc.Add("ucPTNoLoadI" & ":" & ProcName)

        On Error GoTo Err_
        m_IsLoaded = False

        Call CheckLicense()

        g_fMain.Translations.TranslateControls(Me.Name, Me)
        Call SetUserControlLayout()
        Call ChangeUserControlMessages()

        m_IsLoaded = True

Exit_:
        gcNomProc.Remove(gcNomProc.Count)
        Exit Sub

Err_:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                GoTo Exit_
        End Select

    End Sub

    ''' <summary>
    ''' Control values are saved into the current working copy before it is replaced. SelectedIndex
    ''' is 0-based and taps are 1-based, so index 0 becomes tap 1. The copy for that tap is then
    ''' loaded and shown.
    ''' </summary>
    Private Sub EventSelectedIndexChanged_cmbTaps(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not m_IsLoaded Then Exit Sub

        Dim sel As Integer
        Call SaveControlValues()
        sel = (CType(sender, ComboBox).SelectedIndex + 1)
        m_LastSelectedTap = sel
        Call ResetDummyData()
        Call FillControlValues()

    End Sub

    Private Sub EventClick_ExportGraphToolStripMenuItem(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExportGraphToolStripMenuItem.Click
        ' Exports only when the menu is a ContextMenuStrip opened over the chart named
        ' chartPTNoLoadI. Any other source is ignored.
        Dim ownerMnuItem = CType(sender, ToolStripMenuItem).Owner

        If TypeOf (ownerMnuItem) Is ContextMenuStrip Then
            Dim sourceControl = CType(ownerMnuItem, ContextMenuStrip).SourceControl
            If TypeOf (sourceControl) Is CustomChart.CustomChart Then
                Select Case CType(sourceControl, CustomChart.CustomChart).Name
                    Case "chartPTNoLoadI"
                        Call ExportBMP()
                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shared by both combos. SaveControlValues runs first so OutputRange and TestFrequency already
    ''' reflect the new selection. A range not listed leaves the voltage limit at 0.
    ''' </summary>
    Private Sub EventSelectedIndexChanged_cmbPTPhases(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbOutputRange.SelectedIndexChanged, cmbPTPhases.SelectedIndexChanged

        If Not m_IsLoaded Then Exit Sub

        'Save dummy data
        Call SaveControlValues()

        Dim maxOutput As Double = 0

        'Set max test voltage output depend of output range selected
        Select Case m_DummyData.OutputRange
            Case CommonEnums.RANGE_OUTPUTS.AC_500V_
                maxOutput = ranges.GetMaxOutput(CommonEnums.RANGE_OUTPUTS.AC_500V_, m_DummyData.TestFrequency, False)

            Case CommonEnums.RANGE_OUTPUTS.AC_1kV_
                maxOutput = ranges.GetMaxOutput(CommonEnums.RANGE_OUTPUTS.AC_1kV_, m_DummyData.TestFrequency, False)

            Case CommonEnums.RANGE_OUTPUTS.AC_2kV_
                maxOutput = ranges.GetMaxOutput(CommonEnums.RANGE_OUTPUTS.AC_2kV_, m_DummyData.TestFrequency, False)

            Case CommonEnums.RANGE_OUTPUTS.TD_12KV_
                maxOutput = ranges.GetMaxOutput(CommonEnums.RANGE_OUTPUTS.TD_12KV_, m_DummyData.TestFrequency, False)
        End Select

        'Set max test voltage output depend of output range selected
        txtTestVoltage.PT_TxtMaxValue = maxOutput

        Call UpdateUI(m_DummyData)
    End Sub

    ''' <summary>
    ''' Recomputes the voltage limit, then asks for confirmation if any measure has already been
    ''' executed. Answering No only redraws from the unchanged working copy. Answering Yes, or
    ''' having nothing executed, saves the values and rebuilds the measures, which drops earlier
    ''' results.
    ''' </summary>
    Private Sub txtTestVoltage_Validate(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTestVoltage.Validated
        If Not m_IsLoaded Then Exit Sub


        'Set max test voltage output depend of output range selected
        Dim maxOutput As Double = 0

        'Set max test voltage output depend of output range selected
        Select Case m_DummyData.OutputRange
            Case CommonEnums.RANGE_OUTPUTS.AC_500V_
                maxOutput = ranges.GetMaxOutput(CommonEnums.RANGE_OUTPUTS.AC_500V_, m_DummyData.TestFrequency, False)

            Case CommonEnums.RANGE_OUTPUTS.AC_1kV_
                maxOutput = ranges.GetMaxOutput(CommonEnums.RANGE_OUTPUTS.AC_1kV_, m_DummyData.TestFrequency, False)

            Case CommonEnums.RANGE_OUTPUTS.AC_2kV_
                maxOutput = ranges.GetMaxOutput(CommonEnums.RANGE_OUTPUTS.AC_2kV_, m_DummyData.TestFrequency, False)

            Case CommonEnums.RANGE_OUTPUTS.TD_12KV_
                maxOutput = ranges.GetMaxOutput(CommonEnums.RANGE_OUTPUTS.TD_12KV_, m_DummyData.TestFrequency, False)
        End Select

        'Set max test voltage output depend of output range selected
        txtTestVoltage.PT_TxtMaxValue = maxOutput


        Dim i As Integer

        'Check if Result is changed
        i = 0
        ' Measures must already be allocated. Only the first executed entry triggers the prompt,
        ' and Exit For stops after a Yes.
        For i = 0 To m_DummyData.Measures.GetUpperBound(0)
            If m_DummyData.Measures(i).evaluation.execution = EXECUTION_.EXECUTED_ Then
                If MessageBox.Show(g_fMain.Translations.GetString("messageBox(12)", ""), "PADS", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                    Call UpdateUI(m_DummyData)
                    Exit Sub
                End If
                Exit For
            End If

        Next
        Call SaveValues(m_DummyData)
        Call UpdateMeasures()
        Call LoadGridPTNoLoadIMeasures(m_DummyData.Measures, m_DummyData.ptConfiguration.VectorGroup.Primary)

    End Sub

    ''' <summary>
    ''' Derived values are recomputed only when the box becomes checked. Unchecking keeps the last
    ''' computed values and just switches the visible columns. The owner save is skipped while
    ''' IsRunningLevel is true.
    ''' </summary>
    Private Sub chkSetReference_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSetReference.CheckedChanged

        If Not m_IsLoaded Then Exit Sub

        Call SaveValues(m_DummyData)
        If chkSetReference.Checked Then UpdateMeasuresWithVReference()

        If Not IsRunningLevel() Then Call Owner.SaveBeforeSwitch()

        Call LoadGridPTNoLoadIMeasures(m_DummyData.Measures, m_DummyData.ptConfiguration.VectorGroup.Primary)

        Call RedrawChart(PlanTestIndex)

    End Sub

    Private Sub txtReferenceV_Validate(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtReferenceV.Validated
        If Not m_IsLoaded Then Exit Sub
        ' When the reference box is unchecked, a new reference voltage is neither saved nor
        ' applied here.
        If chkSetReference.Checked Then
            Call SaveValues(m_DummyData)
            UpdateMeasuresWithVReference()
            If Not IsRunningLevel() Then Call Owner.SaveBeforeSwitch()
            Call LoadGridPTNoLoadIMeasures(m_DummyData.Measures, m_DummyData.ptConfiguration.VectorGroup.Primary)
            Call RedrawChart(PlanTestIndex)
        End If


    End Sub


    ''' <summary>
    ''' Scales each executed or executing measure to ReferenceV. For example, IoutMis 0.2, VoutMis
    ''' 100, ReferenceV 110 and FiIout 60 give IoutAtVRef 0.22, WattLoss 0.2·100·0.5 = 10,
    ''' WattLossAtVRef 0.22·110·0.5 = 12.1 and Reactance 500·0.866 ≈ 433. Any exception is
    ''' swallowed, leaving the values written so far.
    ''' </summary>
    Private Sub UpdateMeasuresWithVReference()
        Try
            Dim i As Integer = 0
            For i = m_DummyData.Measures.GetLowerBound(0) To m_DummyData.Measures.GetUpperBound(0)
                If m_DummyData.Measures(i).evaluation.execution = EXECUTION_.EXECUTED_ Or m_DummyData.Measures(i).evaluation.execution = EXECUTION_.EXECUTING_ Then
                    m_DummyData.Measures(i).IoutAtVRef = m_DummyData.Measures(i).IoutMis * m_DummyData.ReferenceV / m_DummyData.Measures(i).VoutMis
                    m_DummyData.Measures(i).WattLoss = m_DummyData.Measures(i).IoutMis * m_DummyData.Measures(i).VoutMis * Math.Cos(m_DummyData.Measures(i).FiIout * Math.PI / 180)
                    m_DummyData.Measures(i).WattLossAtVRef = m_DummyData.Measures(i).IoutAtVRef * m_DummyData.ReferenceV * Math.Cos(m_DummyData.Measures(i).FiIout * Math.PI / 180)
                    m_DummyData.Measures(i).Reactance = m_DummyData.Measures(i).VoutMis / m_DummyData.Measures(i).IoutMis * Math.Sin(m_DummyData.Measures(i).FiIout * Math.PI / 180)
                Else
                    ' Entries not yet run are zeroed, so they never carry values from an earlier
                    ' pass.
                    m_DummyData.Measures(i).IoutAtVRef = 0
                    m_DummyData.Measures(i).WattLoss = 0
                    m_DummyData.Measures(i).WattLossAtVRef = 0
                    m_DummyData.Measures(i).Reactance = 0
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region "Public property"
    ''' <summary>
    ''' Save, SaveOnlyCurrentChange and the reference handlers call through this property, so Init
    ''' must set it before any of them run.
    ''' </summary>
    Property Owner() As FrmResult
        Get
            Return m_FormResult
        End Get
        Set(ByVal Value As FrmResult)
            m_FormResult = Value
        End Set
    End Property
#End Region

#Region "Public Functions and Sub"

    ''' <summary>
    ''' A negative OK is ignored. Every stored test whose OrdinalKey belongs to the current plan row
    ''' is checked, and the last match sets the tap. The working copy is not reloaded before the
    ''' redraw.
    ''' </summary>
    Public Sub SetTest(ByVal OK As Integer)
        Dim i As Integer

        If OK < 0 Then Exit Sub

        ' Init replaces a Nothing array with an empty one. The empty array gives bounds 0 to -1,
        ' so the loop body never runs.
        For i = m_MyData.PT_NoLoadI.GetLowerBound(0) To m_MyData.PT_NoLoadI.GetUpperBound(0)
            If m_MyData.CT_TestPlan(m_TestPlanIndex).ContainsOrdinalKey(m_MyData.PT_NoLoadI(i).OrdinalKey) Then
                m_LastSelectedTap = m_MyData.PT_NoLoadI(i).Tap
            End If
        Next

        Call FillControlValues()


    End Sub

    ''' <summary>
    ''' Order matters: Owner is set and the array ensured before ResetDummyData reads m_MyData.
    ''' </summary>
    Public Sub Init(ByVal FormParent As Object)

        Owner = FormParent
        m_RunMode = False
        ' A new plan row has no stored test yet; Start and the device callback walk the array.
        If m_MyData.PT_NoLoadI Is Nothing Then m_MyData.PT_NoLoadI = New STSPrint.structures.struct_PT_NOLOADI() {}

        Call ResetDummyData()

    End Sub

    Private Sub ResetDummyData()
        Dim Dup As Boolean
        Dim tmp As STSPrint.structures.struct_PT_NOLOADI

        Try
            ' The found test is cloned first. If Dup comes back False, that clone is replaced by
            ' defaults below.
            tmp = m_MyData.GetTestByKey(PlanTest, m_LastSelectedWindingSide, m_LastSelectedTap, Dup)
            With tmp
                m_DummyData = .Clone
            End With

            If Dup Then Exit Sub


            m_DummyData = defaults.def_PTNOLOADI.Clone

            m_DummyData.ptConfiguration = m_MyData.PT_Header(0).PtConfiguration
            ' Winding side 0, 1 and 2 pick the primary, secondary and tertiary voltage. Any other
            ' side keeps the default NominalV.
            If m_LastSelectedWindingSide = 0 Then
                m_DummyData.NominalV = m_DummyData.ptConfiguration.PrimaryVoltage

            ElseIf m_LastSelectedWindingSide = 1 Then
                m_DummyData.NominalV = m_DummyData.ptConfiguration.SecondaryVoltage
            ElseIf m_LastSelectedWindingSide = 2 Then
                m_DummyData.NominalV = m_DummyData.ptConfiguration.TertiaryVoltage
            End If


            If m_MyData.PT_Header(0).DETCpresent Then
                If Not IsNothing(m_MyData.PT_Header(0).DETCtaps) Then
                    If m_MyData.PT_Header(0).DETCside = 0 And m_LastSelectedWindingSide = PT_WINDING_SIDE.HV_ Then

                        ' Taps are 1-based and only the upper bound is checked. With 5 taps, tap 5
                        ' reads element 4, while tap 6 keeps the winding voltage.
                        If m_LastSelectedTap <= m_MyData.PT_Header(0).DETCtaps.Length Then
                            m_DummyData.NominalV = m_MyData.PT_Header(0).DETCtaps(m_LastSelectedTap - 1).Voltage
                        End If

                    ElseIf m_MyData.PT_Header(0).DETCside = 1 And m_LastSelectedWindingSide = PT_WINDING_SIDE.LV_ Then

                        If m_LastSelectedTap <= m_MyData.PT_Header(0).DETCtaps.Length Then
                            m_DummyData.NominalV = m_MyData.PT_Header(0).DETCtaps(m_LastSelectedTap - 1).Voltage
                        End If

                    End If
                End If
            End If

            ' OLTC is checked after DETC, so when both match the same side, the OLTC tap voltage
            ' wins.
            If m_MyData.PT_Header(0).OLTCpresent Then
                If Not IsNothing(m_MyData.PT_Header(0).OLTCtaps) Then
                    If m_MyData.PT_Header(0).OLTCside = PT_WINDING_SIDE.HV_ And m_LastSelectedWindingSide = PT_WINDING_SIDE.HV_ Then

                        If m_LastSelectedTap <= m_MyData.PT_Header(0).OLTCtaps.Length Then
                            m_DummyData.NominalV = m_MyData.PT_Header(0).OLTCtaps(m_LastSelectedTap - 1).Voltage
                        End If

                    ElseIf m_MyData.PT_Header(0).OLTCside = PT_WINDING_SIDE.LV_ And m_LastSelectedWindingSide = PT_WINDING_SIDE.LV_ Then

                        If m_LastSelectedTap <= m_MyData.PT_Header(0).OLTCtaps.Length Then
                            m_DummyData.NominalV = m_MyData.PT_Header(0).OLTCtaps(m_LastSelectedTap - 1).Voltage
                        End If

                    End If
                End If
            End If

            Call UpdateMeasures()


            Exit Sub
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' A THREE_ configuration gets entries 0..2 for phases A, B and C. Any other configuration gets
    ''' a single entry for PTOnePhase. ReDim without Preserve discards all earlier results.
    ''' </summary>
    Private Sub UpdateMeasures()
        If m_DummyData.ptConfiguration.PTPhase = PT_PHASES.THREE_ Then
            ReDim m_DummyData.Measures(2)

            'V Exct 
            Call defaults.ResetNoLoadIMeasure(m_DummyData, 0, structures.PT_PHASE_.PHASE_A)
            Call defaults.ResetNoLoadIMeasure(m_DummyData, 1, structures.PT_PHASE_.PHASE_B)
            Call defaults.ResetNoLoadIMeasure(m_DummyData, 2, structures.PT_PHASE_.PHASE_C)
        Else
            ReDim m_DummyData.Measures(0)

            'V Exct 
            Call defaults.ResetNoLoadIMeasure(m_DummyData, 0, m_DummyData.ptConfiguration.PTOnePhase)
        End If

    End Sub

    ''' <summary>
    ''' Replaces the working copy with a clone of Data, shows it, then saves through the owner. Any
    ''' exception goes to ManageInternalError.
    ''' </summary>
    Public Sub UpdateData(ByVal Data As STSPrint.structures.struct_PT_NOLOADI)

        Try

            m_DummyData = Data.Clone

            Call FillControlValues()

            Call Save()

            Exit Sub
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try

    End Sub

    Public Sub CheckTap()
        Try
            ' m_Keys is indexed by winding side and tap, where 1 marks a tap already added. An
            ' out-of-range index is reported and leaves the buttons unchanged.
            If m_Keys(m_DummyData.WindingSide, m_DummyData.Tap) = 1 Then 'tab already inserted
                Me.BtnAddTap.Enabled = False
                Me.BtnRemoveTap.Enabled = True
            Else 'tap not inserted
                Me.BtnAddTap.Enabled = True
                Me.BtnRemoveTap.Enabled = False
            End If
            Exit Sub

        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Control values are copied in first so the owner receives current edits. Both save methods
    ''' pass the whole m_MyData, differing only in which owner method is called.
    ''' </summary>
    Public Sub Save()
        Call SaveControlValues()
        Owner.Save(m_MyData)
    End Sub

    Public Sub SaveOnlyCurrentChange()
        Call SaveControlValues()
        Owner.SaveOnlyCurrentChange(m_MyData)
    End Sub
#End Region

End Class

' Holds the tap-changer, test-range and export logic of a user control that edits automatic
' winding-resistance test settings. The user edits a working copy, m_DummyData, of one entry in
' m_MyData.PT_WindingAuto. SyncTap and SyncSTCS copy that copy's test settings and tap-changer
' settings onto the matching entries, and ResetMeasures clears results that a new test current
' makes stale. Event handlers do nothing until the Load handler sets m_IsLoaded at its end. Each
' procedure that uses On Error adds its name to gcNomProc on entry and removes it at the GestError
' label, so every exit path must pass through that label. Option Compare Text makes string
' comparisons in this file case-insensitive.
Option Compare Text

Imports STSPrint.structures
Imports STSPrint

Partial Public Class ucPTWindingAuto
    Inherits System.Windows.Forms.UserControl

#Region "VARIABLES"
#End Region

#Region "FUNCTIONS"
#Region "EXPORT BMP"
    ''' <summary>
    ''' Draws the winding graph into a new CustomChart sized like chartWinding, from m_DummyData and
    ''' the entries returned by GetLocalWinding, then saves that chart's bitmap in BMP format. A
    ''' cancelled dialog jumps straight to cleanup, leaving the function's default False as the
    ''' result.
    ''' </summary>
    Private Function ExportBMP() As Boolean
        gcNomProc.Add("ucPTWindingAuto:ExportBMP")
        On Error GoTo MngError

        Dim fileBitMapSave As New SaveFileDialog
        Dim ChartWidth As Integer = chartWinding.Width
        Dim ChartHeight As Integer = chartWinding.Height

        With fileBitMapSave
            .Title = "Export bitmap"
            .Filter = "Bitmap file (*.bmp)|*.bmp"
            .DefaultExt = "bmp"
            .OverwritePrompt = True
            ' Cancel goes to GestError rather than exiting directly, so the name added to
            ' gcNomProc above is still removed.
            If .ShowDialog() = DialogResult.Cancel Then
                GoTo GestError
            End If

            Dim sFile As String = .FileName

            Dim Chart As New CustomChart.CustomChart

            Chart.Width = ChartWidth
            Chart.Height = ChartHeight

            Call PrepareChartWinding(Chart)

            Call RedrawGraphWinding(Chart, m_DummyData, GetLocalWinding, True)


            ' Load chart graphic
            Dim bmp As Bitmap = Chart.GetBitmap()
            bmp.Save(sFile, System.Drawing.Imaging.ImageFormat.Bmp)
            bmp.Dispose()
            bmp = Nothing
            Chart.Dispose()
            ExportBMP = True
        End With
        ' Jumps over MngError so that the normal path never runs the error dispatcher.
        GoTo GestError

' GestError decides how to continue: 1 retries the failing statement, 2 resumes at the statement
' after it, and 0 falls through to cleanup.
MngError:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select

GestError:
        ' Removes the entry at position Count, which is the name this procedure added on entry.
        gcNomProc.Remove(gcNomProc.Count)
    End Function
#End Region

#Region "SET OPTIONS VISIBILITY"
    ''' <summary>
    ''' Shows or hides the stepping controls from AutoTap. Skip OLTC is hidden for both NONE_ and
    ''' OLTC_. The Both Directions label shows image 2 when the flag is on and image 0 when it is
    ''' off. The phase combo is refilled and reselected from Item.TapChanger.Phase each time
    ''' AutoPhase is not NONE_.
    ''' </summary>
    Private Sub SetSTCSOptionsVisibility(ByRef Item As STSPrint.structures.struct_PT_WINDINGAUTO)
        ' With NONE_ every stepping option is hidden, including Skip OLTC.
        If Item.TapChanger.AutoTap = STSPrint.CommonEnums.PT_TAPTYPE.NONE_ Then
            lblBothDirections.Visible = False
            lblSTCSActualTap.Visible = False
            cmbSTCSActualTap.Visible = False
            lblSTCSPulse.Visible = False
            txtSTCSPulse.Visible = False
            lblSTCSStartTap.Visible = False
            cmbSTCSStartTap.Visible = False
            lblSTCSStopTap.Visible = False
            cmbSTCSStopTap.Visible = False
            lblSkipOLTC.Visible = False
            chkSkipOLTC.Visible = False
        Else
            lblBothDirections.Visible = True
            lblSTCSActualTap.Visible = True
            cmbSTCSActualTap.Visible = True
            lblSTCSPulse.Visible = True
            txtSTCSPulse.Visible = True
            lblSTCSStartTap.Visible = True
            cmbSTCSStartTap.Visible = True
            lblSTCSStopTap.Visible = True
            cmbSTCSStopTap.Visible = True

            'If the source of test comes from the OLTC we have to disable the Skip OLTC option.
            lblSkipOLTC.Visible = Not Item.TapChanger.AutoTap = STSPrint.CommonEnums.PT_TAPTYPE.OLTC_
            chkSkipOLTC.Visible = Not Item.TapChanger.AutoTap = STSPrint.CommonEnums.PT_TAPTYPE.OLTC_

            If Item.TapChanger.BothDirections Then
                lblBothDirections.ImageIndex = 2
            Else
                lblBothDirections.ImageIndex = 0
            End If
        End If

        'SET THE PHASE VISIBILITY.   
        If Item.TapChanger.AutoPhase = STSPrint.CommonEnums.PT_TAPPHASE.NONE_ Then
            cmbSTCSPhase.Visible = False
        Else
            cmbSTCSPhase.Visible = True
            ' The phase list is loaded before the selection is set, so the Set call always works
            ' on a filled combo.
            Combos.LoadComboSTCSPhases(cmbSTCSPhase)
            Combos.SetComboSTCSPhases(cmbSTCSPhase, Item.TapChanger.Phase)
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Resets every measure of Item in place; with a zero-length Measures array the loop does
    ''' nothing. Example: a measure with Rnom 0.5 reset with TestI 10 keeps Rnom 0.5 and its Phase,
    ''' gets Itest 10 and markers {-1,-1,-1,-1}, and loses all other results.
    ''' </summary>
    Private Sub ResetMeasures(ByRef Item As struct_PT_WINDINGAUTO, ByVal TestI As Double)
        Dim T, Rnom, Phase As Object

        T = 0

        For T = 0 To Item.Measures.GetUpperBound(0)
            ' When i change the test current, I want to reset the start and stop resistance
            ' But we want maintain the tap and the phase
            Phase = Item.Measures(T).Phase
            Rnom = Item.Measures(T).Rnom
            ' Only Rnom and Phase survive the reset. Every other field goes back to the structure
            ' default, the four shifting markers on each side start at -1, and Itest takes the new
            ' current. ByRef makes the change land in the caller's array element.
            Item.Measures(T) = New struct_PTWinding_Measures With {.TimingShiftingMarkerDown = {-1, -1, -1, -1}, .TimingShiftingMarkerUp = {-1, -1, -1, -1}}
            Item.Measures(T).Rnom = Rnom

            Item.Measures(T).Itest = TestI
            Item.Measures(T).Phase = Phase
        Next

    End Sub

    ''' <summary>
    ''' Pushes the working copy's test range, current and resistance limits to every entry of the
    ''' current test plan on the same winding side, and clears the measures of those entries. If
    ''' CheckResults is True, executed results first trigger a Yes/No prompt. No returns False with
    ''' nothing changed. On an exception the error is reported and False is returned.
    ''' </summary>
    Private Function SyncTap(ByVal CheckResults) As Boolean
        Dim b As Object
        Dim Measures As Object
        Dim Tap As Integer
        Dim CreateNewOrdinalKey As Boolean

        Try

            b = 0
            Measures = 0
            Tap = 0
            CreateNewOrdinalKey = False

            ' An OrdinalKey of 0 on the working copy skips the check, so the reset goes ahead
            ' without asking.
            If CheckResults = True AndAlso m_DummyData.OrdinalKey <> 0 Then
                For b = 0 To m_MyData.PT_WindingAuto.GetUpperBound(0)
                    ' An entry is checked if it is the working copy's own entry, or if it is on
                    ' the same winding side and its key is in the current test plan.
                    If m_DummyData.OrdinalKey = m_MyData.PT_WindingAuto(b).OrdinalKey OrElse (m_MyData.PT_WindingAuto(b).WindingSide = m_DummyData.WindingSide AndAlso Array.IndexOf(m_MyData.PT_TestPlan(m_TestPlanIndex).OrdinalKey, m_MyData.PT_WindingAuto(b).OrdinalKey) >= 0) Then
                        For Measures = 0 To m_MyData.PT_WindingAuto(b).Measures.GetUpperBound(0)
                            If m_MyData.PT_WindingAuto(b).Measures(Measures).Evaluate.execution = structures.EXECUTION_.EXECUTED_ AndAlso CreateNewOrdinalKey = False Then
                                Dim objDecode As New DecodeErrorMessage
                                If MessageBox.Show(objDecode.HandleProgramMessage(9), "PADS", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                                    Return False
                                End If
                                ' CreateNewOrdinalKey is used here only to stop further prompts,
                                ' so the user is asked at most once however many executed measures
                                ' exist.
                                CreateNewOrdinalKey = True
                            End If
                        Next
                    End If
                Next
            End If


            'Reset measures.
            ResetMeasures(m_DummyData, m_DummyData.TestI)

            ' The outer loop walks the plan's keys and the inner loop finds the entries that carry
            ' each key. An entry whose key appears twice in the plan is simply reset twice with
            ' the same values.
            For Tap = 0 To m_MyData.PT_TestPlan(m_TestPlanIndex).OrdinalKey.GetUpperBound(0)
                Dim TmpOrdinalKey As Integer = m_MyData.PT_TestPlan(m_TestPlanIndex).OrdinalKey(Tap)
                For b = 0 To m_MyData.PT_WindingAuto.GetUpperBound(0)
                    If TmpOrdinalKey = m_MyData.PT_WindingAuto(b).OrdinalKey Then
                        With m_MyData.PT_WindingAuto(b)
                            'Update the test range of the current selected phase, for the others row, that match the current OrdinalKey.
                            If .WindingSide = m_DummyData.WindingSide Then
                                .TestRange = m_DummyData.TestRange
                                .TestI = m_DummyData.TestI
                                .TestMinRes = m_DummyData.TestMinRes
                                .TestMaxRes = m_DummyData.TestMaxRes

                                ' The array element is passed ByRef, so the reset changes the
                                ' stored entry itself and not a copy.
                                ResetMeasures(m_MyData.PT_WindingAuto(b), m_DummyData.TestI)
                            End If
                        End With
                    End If
                Next
            Next

            ' Controls are refreshed only after all the stored data has changed, so they show the
            ' reset state.
            RefreshControlsByProtocol()

            Return True

        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Function

    ''' <summary>
    ''' Gives each entry on m_LastSelectedWindingSide its own Clone of the working tap-changer
    ''' settings. The match is on the last selected side, not on the working copy's WindingSide.
    ''' </summary>
    Private Sub SyncSTCS()
        Dim X As Object
        Try
            X = 0
            For X = 0 To m_MyData.PT_WindingAuto.GetUpperBound(0)
                'Syncro if different in other tap(Only in the other same winding side).
                If m_MyData.PT_WindingAuto(X).WindingSide = m_LastSelectedWindingSide Then m_MyData.PT_WindingAuto(X).TapChanger = m_DummyData.TapChanger.Clone
            Next
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Each limit is a fixed numerator divided by TestI. For example, DC_400A_ at 100 A gives a
    ''' minimum of 0.000002 and a maximum of 0.05. DC_6A_ at 5 A on DC_10V_ gives 0.001 and 1.4.
    ''' Output or input ranges not listed leave the previous value unchanged. A TestI of 0 sets both
    ''' limits to 0 and avoids a division by zero.
    ''' </summary>
    Private Sub CalcMinMaxRes()
        'Calculte the dimension of the test.
        If m_DummyData.TestI <> 0 Then
            Select Case m_DummyData.TestRange
                Case CommonEnums.RANGE_OUTPUTS.DC_400A_
                    m_DummyData.TestMinRes = 0.0002 / m_DummyData.TestI
                    m_DummyData.TestMaxRes = 5 / m_DummyData.TestI

                Case CommonEnums.RANGE_OUTPUTS.DC_6A_
                    m_DummyData.TestMinRes = 0.005 / m_DummyData.TestI
                    Select Case m_DummyData.InputRange
                        Case CommonEnums.RANGE_INPUTS.AC_V1_300V_
                            m_DummyData.TestMaxRes = 35 / m_DummyData.TestI
                        Case CommonEnums.RANGE_INPUTS.DC_10V_
                            m_DummyData.TestMaxRes = 7 / m_DummyData.TestI
                    End Select

                Case CommonEnums.RANGE_OUTPUTS.EXT_3000A_
                    m_DummyData.TestMinRes = 0.005 / m_DummyData.TestI
                    Select Case m_DummyData.InputRange
                        Case CommonEnums.RANGE_INPUTS.AC_V1_300V_
                            m_DummyData.TestMaxRes = 25 / m_DummyData.TestI
                        Case CommonEnums.RANGE_INPUTS.DC_10V_
                            m_DummyData.TestMaxRes = 7 / m_DummyData.TestI
                    End Select
            End Select
        Else
            m_DummyData.TestMinRes = 0
            m_DummyData.TestMaxRes = 0
        End If
    End Sub

    ''' <summary>
    ''' Returns the grid's current row index when that row maps to a measure whose execution is
    ''' EXECUTED_. It returns -1 when there is no current row, when the row is past the end of
    ''' Measures, when the measure is not executed, or when an exception occurs. Grid row i is read
    ''' as Measures(i).
    ''' </summary>
    Private Function ExistMeasureEvaluated() As Integer
        Dim i As Integer

        Try
            'Check if the iSlot passes is good else return.
            If Me.griMeasures.CurrentRow Is Nothing Then Return -1
            i = Me.griMeasures.CurrentRow.Index

            If i > m_DummyData.Measures.GetUpperBound(0) Then
                Return -1

            ElseIf m_DummyData.Measures(i).Evaluate.execution = structures.EXECUTION_.EXECUTED_ Then
                Return i

            Else
                Return -1

            End If

        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Clear and Evaluate are always shown or hidden together. This overrides any visibility that
    ''' CheckLicense gave them.
    ''' </summary>
    Private Sub CheckEvaluateClear()
        If ExistMeasureEvaluated() <> -1 Then
            btnClear.Visible = True
            btnEvaluate.Visible = True
        Else
            btnClear.Visible = False
            btnEvaluate.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' All five action buttons are visible exactly when isPTTanDeltaLicenseValid is true.
    ''' </summary>
    Private Sub CheckLicense()
        gcNomProc.Add("ucPTWindingAuto:CheckLicense")
        On Error GoTo MngError

        btnStart.Visible = g_fMain.isPTTanDeltaLicenseValid
        btnStop.Visible = g_fMain.isPTTanDeltaLicenseValid
        btnKeepValues.Visible = g_fMain.isPTTanDeltaLicenseValid
        btnEvaluate.Visible = g_fMain.isPTTanDeltaLicenseValid
        btnClear.Visible = g_fMain.isPTTanDeltaLicenseValid
        GoTo GestError

MngError:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select

GestError:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    ''' <summary>
    ''' Keeps the entries whose OrdinalKey PlanTest.ContainsOrdinalKey accepts, in their stored
    ''' order. If none match, the result is an empty array. If an exception occurs, the result is
    ''' Nothing, not an array.
    ''' </summary>
    Private Function GetLocalWinding() As struct_PT_WINDINGAUTO()
        Try
            Dim Winding As New List(Of struct_PT_WINDINGAUTO)
            For i As Integer = 0 To m_MyData.PT_WindingAuto.GetUpperBound(0)
                If PlanTest.ContainsOrdinalKey(m_MyData.PT_WindingAuto(i).OrdinalKey) Then
                    Winding.Add(m_MyData.PT_WindingAuto(i))
                End If
            Next
            Return Winding.ToArray
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

#End Region

#Region "EVENTS"
    Private Sub EventLoad_UserControl(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        gcNomProc.Add("ucPTWindingAuto:EventLoad_UserControl")
        On Error GoTo MngError

        ' Cleared first so the SelectedIndex assignments below, which raise change events, are
        ' ignored by the handlers that check m_IsLoaded.
        m_IsLoaded = False

        CheckLicense()
        SetUserControlLayout()

        ' The up and down plot combos get the same items: a source formatted as "text(unit)" plus
        ' a second source, and three zoom types. Each starts at the first item.
        cmbPlotDownSource.Items.Add(String.Format("{0}({1})", ReportMessages(118), UnitOfMeasures(1)))
        cmbPlotDownSource.Items.Add(ReportMessages(644))
        cmbPlotDownSource.SelectedIndex = 0

        cmbPlotDownZoomType.Items.Add(ReportMessages(917))
        cmbPlotDownZoomType.Items.Add(ReportMessages(918))
        cmbPlotDownZoomType.Items.Add(ReportMessages(919))
        cmbPlotDownZoomType.SelectedIndex = 0

        cmbPlotUpSource.Items.Add(String.Format("{0}({1})", ReportMessages(118), UnitOfMeasures(1)))
        cmbPlotUpSource.Items.Add(ReportMessages(644))
        cmbPlotUpSource.SelectedIndex = 0

        cmbPlotUpZoomType.Items.Add(ReportMessages(917))
        cmbPlotUpZoomType.Items.Add(ReportMessages(918))
        cmbPlotUpZoomType.Items.Add(ReportMessages(919))
        cmbPlotUpZoomType.SelectedIndex = 0

        ' Translation runs after the combos are filled, once every control exists with its items.
        g_fMain.Translations.TranslateControls(Me.Name, Me)

        m_IsLoaded = True
        GoTo GestError

MngError:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select

GestError:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    Private Sub EventCheckedChanged_chkTapSTCS(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSTCS.CheckedChanged
        If Not m_IsLoaded Then Exit Sub

        m_DummyData.TapChanger.STCS = chkSTCS.Checked
        ' The tap-changer panel follows the check box, and the flag is stored in the working copy.
        PnlTapChanger.Visible = CType(sender, CheckBox).Checked
    End Sub

    ''' <summary>
    ''' Handles both the auto-tap and the auto-phase combos. The tap combos list tap numbers from 1,
    ''' so SelectedIndex + 1 is stored, and no selection (-1) is stored as 0. The values are read
    ''' before the combos are reloaded, and the same numbers are then used to reselect.
    ''' </summary>
    Private Sub EventSelectedIndexChanged_cmbSTCSAutoTap(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSTCSAutoPhase.SelectedIndexChanged, cmbSTCSAutoTap.SelectedIndexChanged
        If Not m_IsLoaded Then Exit Sub

        m_DummyData.TapChanger.AutoTap = Combos.GetOutputTrasfoAutoTap(cmbSTCSAutoTap.SelectedIndex)
        m_DummyData.TapChanger.ActualTap = cmbSTCSActualTap.SelectedIndex + 1
        m_DummyData.TapChanger.StartTap = cmbSTCSStartTap.SelectedIndex + 1
        m_DummyData.TapChanger.StopTap = cmbSTCSStopTap.SelectedIndex + 1

        If m_DummyData.TapChanger.STCS And (m_DummyData.TapChanger.AutoTap = STSPrint.CommonEnums.PT_TAPTYPE.OLTC_ Or m_DummyData.TapChanger.AutoTap = STSPrint.CommonEnums.PT_TAPTYPE.DETC_) Then
            Combos.LoadComboSTCSTaps(cmbSTCSActualTap, m_DummyData.TapChanger.AutoTap, m_MyData.PT_Header)
            ' A tap is reselected only when it lies within 1..Count. For example, StartTap 4 in a
            ' 9-item list selects index 3, while 0 or 12 leaves the reloaded combo as the load
            ' left it.
            If m_DummyData.TapChanger.ActualTap > 0 And m_DummyData.TapChanger.ActualTap <= cmbSTCSActualTap.Items.Count Then
                cmbSTCSActualTap.SelectedIndex = m_DummyData.TapChanger.ActualTap - 1
            End If

            Combos.LoadComboSTCSTaps(cmbSTCSStartTap, m_DummyData.TapChanger.AutoTap, m_MyData.PT_Header)
            If m_DummyData.TapChanger.StartTap > 0 And m_DummyData.TapChanger.StartTap <= cmbSTCSStartTap.Items.Count Then
                cmbSTCSStartTap.SelectedIndex = m_DummyData.TapChanger.StartTap - 1
            End If

            Combos.LoadComboSTCSTaps(cmbSTCSStopTap, m_DummyData.TapChanger.AutoTap, m_MyData.PT_Header)
            If m_DummyData.TapChanger.StopTap > 0 And m_DummyData.TapChanger.StopTap <= cmbSTCSStopTap.Items.Count Then
                cmbSTCSStopTap.SelectedIndex = m_DummyData.TapChanger.StopTap - 1
            End If

            'If the source of test comes from the OLTC we have to disable the Skip OLTC option.
            If m_DummyData.TapChanger.AutoTap = STSPrint.CommonEnums.PT_TAPTYPE.OLTC_ Or m_DummyData.TapChanger.AutoTap = STSPrint.CommonEnums.PT_TAPTYPE.NONE_ Then
                lblSkipOLTC.Visible = False
                chkSkipOLTC.Visible = False
            Else
                lblSkipOLTC.Visible = True
                chkSkipOLTC.Visible = True
            End If
        End If

        ' Saved before the visibility update, which then reads the same working copy.
        SaveValues(m_DummyData)
        SetSTCSOptionsVisibility(m_DummyData)
    End Sub

    Private Sub lblBothDirections_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblBothDirections.Click
        ' Flips the flag, saves it, and lets UpdateUI redraw the label image. Unlike the other
        ' handlers, this one has no m_IsLoaded check.
        m_DummyData.TapChanger.BothDirections = Not m_DummyData.TapChanger.BothDirections
        SaveValues(m_DummyData)
        UpdateUI(m_DummyData)
    End Sub

    Private Sub EventSelectedIndexChanged_cmbDataKey(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTap.SelectedIndexChanged, cmbWindingSide.SelectedIndexChanged
        gcNomProc.Add("ucPTWindingAuto:EventSelectedIndexChanged_cmbDataKey")
        On Error GoTo MngError

        If Not m_IsLoaded Then GoTo GestError

        ' Saves the working copy before the key changes, so pending edits go to the previously
        ' selected entry.
        SaveValues(m_DummyData)

        If sender Is cmbWindingSide Then
            ' A new winding side reloads the auto-tap choices for that side. The choice is set
            ' from the AutoTap value still held by the working copy, before that copy is reset.
            m_LastSelectedWindingSide = Combos.GetOutputWindingSide(CType(sender, ComboBox).SelectedIndex)
            Combos.LoadComboTrasfoAutoTap(m_LastSelectedWindingSide, m_MyData.PT_Header(0), cmbSTCSAutoTap)
            Combos.SetComboTrasfoAutoTap(cmbSTCSAutoTap, m_DummyData.TapChanger.AutoTap)
        ElseIf sender Is cmbTap Then
            ' Taps are numbered from 1, so the combo index is shifted by one.
            m_LastSelectedTap = cmbTap.SelectedIndex + 1
        End If

        ' Rebuilds the working copy for the new side or tap, then fills the controls from it.
        ResetDummyData()
        FillControlValues()
        GoTo GestError

MngError:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select

GestError:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub
#End Region
End Class

' Builds and validates the automatic tan-delta test list for this control, turning the sweep-mode
' radio buttons, the value grid and m_DummyData settings into entries in m_DummyData.Tests.
' Voltages are capped by a frequency-dependent rating: 6000 V above 400 Hz, 300 V per Hz below 40
' Hz, and 12000 V otherwise. CheckMaxVoltage warns the user against that cap before AddTests
' appends a test that applies the same cap, and AddTests then calls LoadTDTests. Compensation
' factors come from interpolated temperature tables and are copied into each new test. Most
' routines push their name onto gcNomProc and pop it at ExitSub, and send errors through
' Utilities.GestError, whose code chooses between Resume, Resume Next and leaving through ExitSub.
Imports STSPrint
Imports STSPrint.structures
Imports STSPrint.MDDatabase
Imports STSPrint.CommonEnums
Imports System.IO
Imports OxyPlot
Imports OxyPlot.Series
Imports OxyPlot.Annotations
Imports OxyPlot.Axes
Imports OxyPlot.WindowsForms

Partial Public Class ucTANDeltaAuto
    Inherits System.Windows.Forms.UserControl

#Region "Variables"

#End Region

#Region "Functions"

    ''' <summary>
    ''' Refreshes the controls from m_DummyData, then re-evaluates the tap controls through
    ''' CheckTap.
    ''' </summary>
    Private Sub FillControlValues()
        gcNomProc.Add("ucTANDeltaAuto:FillControlValues")

        ' The handler pattern below is shared by every On Error routine here: GestError returns a
        ' code, and eRESUME_LABEL retries the failing line, eRESUME_NEXT skips it, and eRAISE or
        ' any other code falls through to ExitSub.
        On Error GoTo ErrorManager
        UpdateUI(m_DummyData)
        CheckTap()

        GoTo ExitSub
ErrorManager:
        nGestError = Utilities.GestError
        Select Case nGestError
            Case HYBERROR_CODE.eRESUME_LABEL : Resume
            Case HYBERROR_CODE.eRESUME_NEXT : Resume Next
            Case HYBERROR_CODE.eRAISE
        End Select
ExitSub:
        ' This runs on the error path too, so once the first fill has been attempted the event
        ' handlers stop ignoring their events, because they all test m_IsLoaded.
        m_IsLoaded = True

        ' Pops the entry pushed at entry, so every path must leave through ExitSub to keep the
        ' name trace balanced.
        gcNomProc.Remove(gcNomProc.Count)
    End Sub
    ''' <summary>
    ''' Renders the last auto test into an off-screen chart and saves it as a BMP, returning True
    ''' only once the file is written.
    ''' </summary>
    Private Function ExportBMP(ByVal TDGraphDef As enum_TDGRAPH_YAXIS) As Boolean
        ExportBMP = False
        gcNomProc.Add("ucTANDeltaAuto:ExportBMP")

        On Error GoTo ErrorManager
        ' Without tests or a selected test there is nothing to draw, so the function returns False
        ' without opening the dialog.
        If m_DummyData.Tests Is Nothing = True Then GoTo ExitSub
        If m_LastTDTestAutoNumber = -1 Then GoTo ExitSub

        Dim sfd As New SaveFileDialog()
        Dim finalAccFileName As String
        Dim dwChartHeight As Integer
        Dim dwChartWidth As Integer

        ' The off-screen chart takes the size of the matching on-screen chart, so the exported
        ' image has the same pixel dimensions the user sees.
        If TDGraphDef = enum_TDGRAPH_YAXIS.CAPACITANCE_ Then
            dwChartWidth = chartCapacitance.Width
            dwChartHeight = chartCapacitance.Height
        Else
            dwChartWidth = chartTANDelta.Width
            dwChartHeight = chartTANDelta.Height
        End If

        With sfd
            .Title = "Export bitmap"
            .Filter = "Bitmap file (*.bmp)|*.bmp"
            .DefaultExt = "bmp"
            .OverwritePrompt = True
            ' Cancelling leaves the result False and writes no file.
            If .ShowDialog() = Windows.Forms.DialogResult.Cancel Then GoTo ExitSub
            finalAccFileName = .FileName

            Dim left_TANDelta As New CustomChart.CustomChart
            left_TANDelta.Width = dwChartWidth
            left_TANDelta.Height = dwChartHeight
            MDTanDelta.PrepareChartTanDelta(left_TANDelta)

            ' When the stored index is past the end of Tests, the prepared but empty chart is
            ' still saved.
            If m_LastTDTestAutoNumber <= m_DummyData.Tests.GetUpperBound(0) Then
                MDTanDelta.RedrawGraphTanDelta(left_TANDelta, m_DummyData.Tests(m_LastTDTestAutoNumber), TDGraphDef, m_MyData.SwInfo)
            End If

            Dim bmp As Bitmap = left_TANDelta.GetBitmap
            bmp.Save(finalAccFileName, System.Drawing.Imaging.ImageFormat.Bmp)
            ' The flag is set only after Save returns; if Save raises, control goes to
            ' ErrorManager with the result still False.
            ExportBMP = True
            bmp.Dispose()
            bmp = Nothing
        End With

        GoTo ExitSub
ErrorManager:
        nGestError = Utilities.GestError
        Select Case nGestError
            Case HYBERROR_CODE.eRESUME_LABEL : Resume
            Case HYBERROR_CODE.eRESUME_NEXT : Resume Next
            Case HYBERROR_CODE.eRAISE
        End Select
ExitSub:
        gcNomProc.Remove(gcNomProc.Count)
        Return ExportBMP
    End Function
    ''' <summary>
    ''' Copies the grid into the sweep array for the selected mode, taking column 0 as the point
    ''' number and column 2 as the value, and does nothing when no sweep is selected.
    ''' </summary>
    Private Sub SyncValueGrid()
        Dim dt As DataTable = griValues.DataSource
        Dim rdx As Integer
        If rdVoltage.Checked Then
            ' The array is re-created with one element per grid row, so an empty grid gives a
            ' zero-length array rather than Nothing.
            ReDim m_DummyData.VSweepVoltage(dt.Rows.Count - 1)

            For rdx = 0 To dt.Rows.Count - 1
                m_DummyData.VSweepVoltage(rdx).Number = Convert.ToInt32(dt.Rows(rdx)(0))
                m_DummyData.VSweepVoltage(rdx).Voltage = Convert.ToDouble(dt.Rows(rdx)(2))
            Next
        ElseIf rdFrequency.Checked Then
            ReDim m_DummyData.FSweepFrequency(dt.Rows.Count - 1)

            For rdx = 0 To dt.Rows.Count - 1
                m_DummyData.FSweepFrequency(rdx).Number = Convert.ToInt32(dt.Rows(rdx)(0))
                m_DummyData.FSweepFrequency(rdx).Frequency = Convert.ToDouble(dt.Rows(rdx)(2))
            Next
        End If
    End Sub

    ''' <summary>
    ''' Returns True when the configured voltages fit the frequency rating or the user accepts the
    ''' warning with OK, and returns the cap in maxv.
    ''' </summary>
    Private Function CheckMaxVoltage(ByRef maxv As Double) As Boolean
        CheckMaxVoltage = True
        Dim maxvRated As Double = 0
        Dim maxvUsed As Double = Double.MaxValue


        If rdNone.Checked Then
            ' Rating rule: a 50 Hz setting gives 12000 V, 25 Hz gives 300*25 = 7500 V and 500 Hz
            ' gives 6000 V; both 40 Hz and 400 Hz fall into the 12000 V band.
            If m_DummyData.SingleFrequency > 400 Then
                maxvRated = 6000
            ElseIf m_DummyData.SingleFrequency < 40 Then
                maxvRated = 300 * m_DummyData.SingleFrequency
            Else
                maxvRated = 12000
            End If

            If maxvUsed > maxvRated Then
                maxvUsed = maxvRated
            End If
            If m_DummyData.SingleVoltage > maxvUsed Then
                CheckMaxVoltage = False
            Else
                ' When the voltage fits, maxv reports the requested voltage rather than the
                ' rating, e.g. 5000 V at 50 Hz returns 5000, not 12000.
                maxvUsed = m_DummyData.SingleVoltage
            End If
            maxv = maxvUsed
            If Not CheckMaxVoltage Then
                ' OK means go on with the capped voltage; Cancel leaves the result False.
                If MessageBox.Show(CStr(Messages(257)), CStr(Messages(0)), MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = DialogResult.OK Then
                    Return True
                End If
            End If

        ElseIf rdVoltage.Checked Then
            Dim i As Integer
            Dim c As Integer = 0
            If m_DummyData.VSweepVoltage Is Nothing Then
                c = 0
            Else
                c = m_DummyData.VSweepVoltage.Length
            End If

            ' A voltage sweep runs at one frequency, so a single rating applies to every grid
            ' point.
            If m_DummyData.VSweepFrequency > 400 Then
                maxvRated = 6000
            ElseIf m_DummyData.VSweepFrequency < 40 Then
                maxvRated = 300 * m_DummyData.VSweepFrequency
            Else
                maxvRated = 12000
            End If
            If maxvUsed > maxvRated Then
                maxvUsed = maxvRated
            End If
            For i = 0 To c - 1
                If m_DummyData.VSweepVoltage(i).Voltage > maxvUsed Then
                    CheckMaxVoltage = False
                End If
                ' maxv is set only inside the loop, so with no sweep points it keeps the caller's
                ' value.
                maxv = maxvUsed
            Next

            ' This is reached only when at least one voltage exceeded the cap, so VSweepVoltage is
            ' not Nothing here. If some voltages are not above the cap, the user may continue.
            ' If none are, only OK is offered and the result stays False.
            If Not CheckMaxVoltage Then
                Dim DoSomething As Boolean = False
                For i = 0 To m_DummyData.VSweepVoltage.Length - 1
                    If m_DummyData.VSweepVoltage(i).Voltage <= maxvUsed Then
                        DoSomething = True
                        Exit For
                    End If
                Next
                If DoSomething Then
                    If MessageBox.Show(CStr(Messages(258) & Math.Round(maxv, 0) & "V." & Chr(10) & Messages(259)), CStr(Messages(0)), MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = DialogResult.OK Then
                        Return True
                    End If
                Else
                    MessageBox.Show(CStr(Messages(258) & Math.Round(maxv, 0) & "V." & Chr(10) & Messages(352)), CStr(Messages(0)), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            End If
        ElseIf rdFrequency.Checked Then
            Dim i As Integer
            Dim c As Integer = 0
            If m_DummyData.FSweepFrequency Is Nothing Then
                c = 0
            Else
                c = m_DummyData.FSweepFrequency.Length
            End If
            ' Each sweep frequency lowers the running minimum, so the cap is the rating of the
            ' most restrictive point, e.g. points at 20 Hz and 60 Hz cap the voltage at 6000 V.
            For i = 0 To c - 1
                If m_DummyData.FSweepFrequency(i).Frequency > 400 Then
                    maxvRated = 6000
                ElseIf m_DummyData.FSweepFrequency(i).Frequency < 40 Then
                    maxvRated = 300 * m_DummyData.FSweepFrequency(i).Frequency
                Else
                    maxvRated = 12000
                End If
                If maxvUsed > maxvRated Then
                    maxvUsed = maxvRated
                End If
            Next
            ' Exceeding the cap at any frequency triggers the warning even though AddTests later
            ' caps each point on its own.
            If m_DummyData.FSweepVoltage > maxvUsed Then
                CheckMaxVoltage = False
            Else
                maxvUsed = m_DummyData.FSweepVoltage
            End If
            maxv = maxvUsed

            If Not CheckMaxVoltage Then
                If MessageBox.Show(CStr(Messages(257)), CStr(Messages(0)), MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = DialogResult.OK Then
                    Return True
                End If
            End If
        End If
    End Function
    ''' <summary>
    ''' Appends one test built from m_DummyData and the grid, then reloads the test list through
    ''' LoadTDTests.
    ''' </summary>
    Private Sub AddTests(ByVal maxv As Double)
        Try

            ' A Nothing array becomes an empty one, so the Preserve resize below always yields a
            ' new last element.
            If m_DummyData.Tests Is Nothing Then ReDim m_DummyData.Tests(-1)
            ReDim Preserve m_DummyData.Tests(UBound(m_DummyData.Tests) + 1)

            With m_DummyData.Tests(UBound(m_DummyData.Tests))
                ' The number is the new element count, e.g. the third test appended gets Number 3.
                .Number = UBound(m_DummyData.Tests) + 1
                .TDType = m_DummyData.TDTestType
                .TDCap = m_DummyData.TDCapacitance
                .UseNominal = m_DummyData.SetNominals
                .Cnom = m_DummyData.Cnominal
                .DFNom = m_DummyData.DFNominal
                .UseCompensation = m_DummyData.Compensation
                ' The compensation factor is copied now, so CalculateCompensationFactor must have
                ' set m_DummyData.k before the test is added.
                .k = m_DummyData.k

                If rdNone.Checked Then
                    Dim maxvRated As Double = 0
                    ' A single test keeps one detail point whose voltage is cut to the rating,
                    ' e.g. 9000 V requested at 25 Hz is stored as 7500 V.
                    Dim maxvUsed As Double = m_DummyData.SingleVoltage

                    If m_DummyData.SingleFrequency > 400 Then
                        maxvRated = 6000
                    ElseIf m_DummyData.SingleFrequency < 40 Then
                        maxvRated = 300 * m_DummyData.SingleFrequency
                    Else
                        maxvRated = 12000
                    End If

                    If maxvUsed > maxvRated Then
                        maxvUsed = maxvRated
                    End If

                    .Sweep = TDTESTSWEEP.NONE_
                    .Mode = m_DummyData.SingleMode
                    .Voltage = maxvUsed
                    .Frequency = m_DummyData.SingleFrequency

                    ReDim .TestDetails(0)
                    With .TestDetails(0)
                        .Number = 1
                        .Frequency = m_DummyData.SingleFrequency
                        .Voltage = maxvUsed
                    End With

                ElseIf rdVoltage.Checked Then
                    Dim maxvRated As Double = 0

                    If m_DummyData.VSweepFrequency > 400 Then
                        maxvRated = 6000
                    ElseIf m_DummyData.VSweepFrequency < 40 Then
                        maxvRated = 300 * m_DummyData.VSweepFrequency
                    Else
                        maxvRated = 12000
                    End If

                    .Sweep = TDTESTSWEEP.VOLTAGE_
                    .Mode = m_DummyData.VSweepMode
                    .Frequency = m_DummyData.VSweepFrequency
                    ' -1 marks that the voltage varies per detail point.
                    .Voltage = -1

                    Dim dt As DataTable = griValues.DataSource
                    Dim rdx As Integer
                    Dim val As Double
                    ReDim .TestDetails(-1)

                    For rdx = 0 To dt.Rows.Count - 1
                        ' Both '.' and ',' become the current decimal separator so the text parses
                        ' under either convention, e.g. "1,5" and "1.5" both give 1.5; a cell
                        ' holding both characters (such as "1,000.5") would then hold two
                        ' separators.
                        val = Convert.ToDouble(dt.Rows(rdx)(2).ToString.Replace(".", System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator).Replace(",", System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator))
                        ' Points above the rating are left out rather than capped, and the others
                        ' keep their grid row number, so the numbers can have gaps, e.g. 1, 2, 4.
                        If val <= maxvRated Then
                            ReDim Preserve .TestDetails(.TestDetails.Length)
                            .TestDetails(.TestDetails.Length - 1).Number = rdx + 1
                            .TestDetails(.TestDetails.Length - 1).Frequency = m_DummyData.VSweepFrequency
                            .TestDetails(.TestDetails.Length - 1).Voltage = val
                        End If
                    Next
                ElseIf rdFrequency.Checked Then
                    Dim maxvRated As Double = 0
                    Dim maxvUsed As Double = m_DummyData.FSweepVoltage

                    .Sweep = TDTESTSWEEP.FREQUENCY_
                    .Mode = m_DummyData.FSweepMode
                    .Voltage = m_DummyData.FSweepVoltage
                    ' -1 marks that the frequency varies per detail point.
                    .Frequency = -1

                    Dim dt As DataTable = griValues.DataSource
                    Dim rdx As Integer
                    Dim val As Double

                    ' Unlike the voltage sweep, every grid row becomes a detail point, and only
                    ' its voltage is capped.
                    ReDim .TestDetails(dt.Rows.Count - 1)

                    For rdx = 0 To dt.Rows.Count - 1
                        With .TestDetails(rdx)
                            val = Convert.ToDouble(dt.Rows(rdx)(2).ToString.Replace(".", System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator).Replace(",", System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator))
                            ' The rating is read from FSweepFrequency by row index, which assumes
                            ' SyncValueGrid has already filled that array with the same rows as
                            ' the grid, while the stored frequency comes from the grid cell.
                            If m_DummyData.FSweepFrequency(rdx).Frequency > 400 Then
                                maxvRated = 6000
                            ElseIf m_DummyData.FSweepFrequency(rdx).Frequency < 40 Then
                                maxvRated = 300 * m_DummyData.FSweepFrequency(rdx).Frequency
                            Else
                                maxvRated = 12000
                            End If
                            ' Reset for each point so one low-frequency row does not lower the
                            ' voltage of the rows after it, e.g. at 30 Hz the cap is 9000 V, but
                            ' the next row at 50 Hz gets the full FSweepVoltage again.
                            maxvUsed = m_DummyData.FSweepVoltage
                            If maxvUsed > maxvRated Then
                                maxvUsed = maxvRated
                            End If
                            .Number = rdx + 1
                            .Frequency = val
                            .Voltage = maxvUsed
                        End With
                    Next
                End If

            End With

            LoadTDTests()

        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try

    End Sub
    Public Function GetTempInC(ByVal tempInF As Double) As Double
        ' 212 °F gives (212-32)*5/9 = 100 °C.
        GetTempInC = (tempInF - 32) * 5 / 9
    End Function

    Public Function GetTempInF(ByVal tempInC As Double) As Double
        ' 100 °C gives 100*9/5+32 = 212 °F.
        GetTempInF = tempInC * 9 / 5 + 32
    End Function

    ''' <summary>
    ''' The power-transformer oil sample is compensated by ambient temperature, and every other
    ''' capacitance by oil temperature.
    ''' </summary>
    Private Sub CalculateCompensationFactor()
        Try
            Dim temp As Double = m_DummyData.AmbientCondition.OilT
            Select Case m_DummyData.TDCapacitance
                Case TDCAPACITANCE.PT_BUSHING_HOTCOLLAR_
                    temp = m_DummyData.AmbientCondition.AmbientT
                Case Else
                    temp = m_DummyData.AmbientCondition.OilT
            End Select
            ' The compensation tables are indexed in Celsius, so a Fahrenheit reading is converted
            ' before the lookup.
            If m_MyData.SwInfo.SW_TemperatureIn = SWINFO_TEMPERATURE.FAHRENHEIT Then
                'I need to work in Celsius, to compare with my compensations table
                temp = GetTempInC(temp)
            End If
            ' The factor is stored in m_DummyData.k, shown in txtK, and copied into each test that
            ' AddTests creates later.
            m_DummyData.k = GetCompensationFactor(m_DummyData.TDCapacitance, m_DummyData.AmbientCondition.BushingType, temp)
            Utilities.SetTextBoxValue(txtK, m_DummyData.k)
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Fills TdCalc and CosPhiCalc for every detail of one test, from either the compensated or the
    ''' raw measured values, and does nothing when the test has no details.
    ''' </summary>
    Private Sub RecalculateCompensationResults(ByVal testidx As Integer)
        If m_DummyData.Tests(testidx).TestDetails Is Nothing = False Then
            Dim i As Integer
            For i = 0 To m_DummyData.Tests(testidx).TestDetails.Length - 1
                If m_DummyData.Tests(testidx).UseCompensation Then
                    ' tan(π/2 - acos(x)) equals x/√(1-x²), the tan delta of the scaled power
                    ' factor x = CosPhi*k; e.g. CosPhi 0.01 and k 1.2 give x 0.012 and TdCalc ≈
                    ' 0.0120009. If x falls outside [-1, 1], Acos returns NaN.
                    m_DummyData.Tests(testidx).TestDetails(i).TdCalc = Math.Tan((Math.PI / 2) - Math.Acos(m_DummyData.Tests(testidx).TestDetails(i).CosPhi * m_DummyData.Tests(testidx).k))
                    m_DummyData.Tests(testidx).TestDetails(i).CosPhiCalc = m_DummyData.Tests(testidx).TestDetails(i).CosPhi * m_DummyData.Tests(testidx).k
                Else
                    m_DummyData.Tests(testidx).TestDetails(i).TdCalc = m_DummyData.Tests(testidx).TestDetails(i).Td
                    m_DummyData.Tests(testidx).TestDetails(i).CosPhiCalc = m_DummyData.Tests(testidx).TestDetails(i).CosPhi
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Chooses the compensation table for the capacitance and bushing type, then finds the
    ''' temperature band that contains temp and either interpolates within it or returns the band's
    ''' upper value.
    ''' </summary>
    Public Function GetCompensationFactor(ByVal capacitance As TDCAPACITANCE, ByVal bushingtype As BUSHING_TYPE, ByVal temp As Double) As Double
        Dim compensation As struct_Compensations
        Select Case capacitance
            Case TDCAPACITANCE.PT_BUSHING_C1_, TDCAPACITANCE.PT_BUSHING_C2_
                Select Case bushingtype
                    Case BUSHING_TYPE.OIP_ : compensation = g_Compensations.OIP
                    Case BUSHING_TYPE.RBP_ : compensation = g_Compensations.RBP
                    Case BUSHING_TYPE.RIP_ : compensation = g_Compensations.RIP
                    ' Unrecognised bushing types use the OIP table.
                    Case Else : compensation = g_Compensations.OIP
                End Select
            Case Else : compensation = g_Compensations.Winding
        End Select

        ' The limits are expected in ascending temperature order; the loop takes the first
        ' breakpoint whose temperature is not below temp.
        Dim s_Comp_limits() As struct_COMPENSATION_LIMITS = compensation.limits.Clone
        For i As Integer = 1 To s_Comp_limits.Length - 1
            If temp <= s_Comp_limits(i).temp Then
                ' The lower breakpoint's mode chooses how its band is evaluated.
                Select Case s_Comp_limits(i - 1).mode
                    Case enumLIMITS_MODE.INTERPOLATE_
                        Dim slope As Double
                        slope = (s_Comp_limits(i).value - s_Comp_limits(i - 1).value) / (s_Comp_limits(i).temp - s_Comp_limits(i - 1).temp)
                        ' With breakpoints (10 °C, 0.8) and (30 °C, 1.2) in INTERPOLATE mode, 20
                        ' °C gives slope 0.4/20 = 0.02 and returns 0.8 + 0.02*10 = 1.0; a temp
                        ' below the first breakpoint is extrapolated along the first band.
                        Return s_Comp_limits(i - 1).value + slope * (temp - s_Comp_limits(i - 1).temp)
                    Case enumLIMITS_MODE.LIMIT_
                        ' LIMIT mode returns the upper breakpoint's value flat across the whole
                        ' band.
                        Return s_Comp_limits(i).value
                End Select
            End If
        Next
    End Function

    ''' <summary>
    ''' Clamps a sweep value to 0..12000 for voltage sweeps and 1..500 for frequency sweeps, e.g.
    ''' 15000 becomes 12000 and 0 Hz becomes 1; with no sweep selected the value is returned
    ''' unchanged.
    ''' </summary>
    Private Function CheckMinMaxSweepValue(ByVal Value As Integer) As Integer
        CheckMinMaxSweepValue = Value
        If rdVoltage.Checked Then
            CheckMinMaxSweepValue = Math.Min(12000, CheckMinMaxSweepValue)
            CheckMinMaxSweepValue = Math.Max(0, CheckMinMaxSweepValue)
        ElseIf rdFrequency.Checked Then
            CheckMinMaxSweepValue = Math.Min(500, CheckMinMaxSweepValue)
            CheckMinMaxSweepValue = Math.Max(1, CheckMinMaxSweepValue)
        End If

    End Function

#End Region

#Region "Events"

    Private Sub CheckLicense()
        gcNomProc.Add("ucTANDeltaAuto:CheckLicense")

        On Error GoTo ErrorManager
        ' The start and stop buttons show only when the PT tan-delta licence is valid.
        btnStart.Visible = g_fMain.isPTTanDeltaLicenseValid
        btnStop.Visible = g_fMain.isPTTanDeltaLicenseValid
        ' The clear button is hidden whatever the licence state.
        btnClear.Visible = False

        GoTo ExitSub
ErrorManager:
        nGestError = Utilities.GestError
        Select Case nGestError
            Case HYBERROR_CODE.eRESUME_LABEL : Resume
            Case HYBERROR_CODE.eRESUME_NEXT : Resume Next
            Case HYBERROR_CODE.eRAISE
        End Select
ExitSub:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub
    ''' <summary>
    ''' A radio switch raises CheckedChanged on both the radio being cleared and the one being set,
    ''' so the layout is rebuilt twice per switch.
    ''' </summary>
    Private Sub EventCheckedChanged_rdSweepMode(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdFrequency.CheckedChanged, rdVoltage.CheckedChanged, rdNone.CheckedChanged
        gcNomProc.Add("ucTANDeltaAuto:EventCheckedChanged_rdSweepMode")

        On Error GoTo ErrorManager
        ' Changes raised while the control is still being filled are ignored until
        ' FillControlValues has run.
        If m_IsLoaded = False Then GoTo ExitSub

        SetTestSweepLayoutAndData()

        GoTo ExitSub
ErrorManager:
        nGestError = Utilities.GestError
        Select Case nGestError
            Case HYBERROR_CODE.eRESUME_LABEL : Resume
            Case HYBERROR_CODE.eRESUME_NEXT : Resume Next
            Case HYBERROR_CODE.eRAISE
        End Select
ExitSub:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    ''' <summary>
    ''' Handles both combos: a new test type resets the working data, while a new capacitance
    ''' reloads the nominal values from the header for the result type; both paths then rebuild the
    ''' sweep defaults, layout and display.
    ''' </summary>
    Private Sub EventSelectedIndexChanged_cmbDataKey(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTDTestType.SelectedIndexChanged, cmbTDCapacitance.SelectedIndexChanged
        gcNomProc.Add("ucTANDeltaAuto:EventSelectedIndexChanged_cmbDataKey")

        On Error GoTo ErrorManager
        If m_IsLoaded = False Then GoTo ExitSub
        ' Saves pending edits into m_DummyData before it is changed or reset.
        SaveControlValues()

        Dim obj As ComboBox = sender
        Dim idx As Integer = obj.SelectedIndex
        Dim ResultType As MD_STSPRO.RESULT_TYPE = MD_STSPRO.GetResultType(m_MyData)

        If sender Is cmbTDTestType Then
            Dim testType As TDTESTTYPE
            Select Case ResultType
                Case MD_STSPRO.RESULT_TYPE.VOLTAGE_TRANSFORMER
                    testType = Combos.GetOutputTDTestTypeVT(idx)
                Case MD_STSPRO.RESULT_TYPE.CURRENT_TRANSFORMER
                    testType = Combos.GetOutputTDTestTypeCT(idx)
                Case MD_STSPRO.RESULT_TYPE.CIRCUIT_BREAKER
                    testType = Combos.GetOutputTDTestTypeCB(idx)
                Case MD_STSPRO.RESULT_TYPE.POWER_TRANSFORMER
                    testType = Combos.GetOutputTDTestTypePT(idx)
                Case MD_STSPRO.RESULT_TYPE.REACTOR
                    ' Reactor indices 0..5 map to the phases and phase pairs in combo order, and
                    ' any other index gives CUSTOM_.
                    Select Case idx
                        Case 0 : testType = TDTESTTYPE.REACTOR_A_
                        Case 1 : testType = TDTESTTYPE.REACTOR_B_
                        Case 2 : testType = TDTESTTYPE.REACTOR_C_
                        Case 3 : testType = TDTESTTYPE.REACTOR_AB_
                        Case 4 : testType = TDTESTTYPE.REACTOR_BC_
                        Case 5 : testType = TDTESTTYPE.REACTOR_CA_
                        Case Else : testType = TDTESTTYPE.CUSTOM_
                    End Select
                Case Else
                    testType = Combos.GetOutputTDTestTypeCustom(idx)

            End Select

            m_DummyData.TDTestType = testType
            m_LastSelectedTestType = testType

            ' The reset comes after the new type is stored so the rebuilt data follows that type;
            ' CheckTap then runs again after the one inside FillControlValues.
            ResetDummyData()
            FillControlValues()
            CheckTap()
        ElseIf sender Is cmbTDCapacitance Then
            m_DummyData.TDCapacitance = Combos.GetOutputTDCapacitance(idx)
            Select Case ResultType
                Case MD_STSPRO.RESULT_TYPE.VOLTAGE_TRANSFORMER
                    ' Voltage transformers take C1 values from the first header whichever
                    ' capacitance is chosen, and their text boxes are refreshed only by the
                    ' UpdateUI call at the end.
                    m_DummyData.Cnominal = m_MyData.VT_Header(0).Cn1
                    m_DummyData.DFNominal = m_MyData.VT_Header(0).Td1
                Case MD_STSPRO.RESULT_TYPE.CURRENT_TRANSFORMER
                    ' A CT capacitance other than C1 or C2 leaves the previous nominal values in
                    ' place.
                    If m_DummyData.TDCapacitance = TDCAPACITANCE.CT_C1_ Then
                        m_DummyData.Cnominal = m_MyData.CT_Header(0).Cn1
                        m_DummyData.DFNominal = m_MyData.CT_Header(0).Td1
                    ElseIf m_DummyData.TDCapacitance = TDCAPACITANCE.CT_C2_ Then
                        m_DummyData.Cnominal = m_MyData.CT_Header(0).Cn2
                        m_DummyData.DFNominal = m_MyData.CT_Header(0).Td2
                    End If
                    SetTextBoxValue(txtCnominal, m_DummyData.Cnominal, "F")
                    ' In percentage mode the stored fraction is shown times 100, e.g. 0.005 is
                    ' shown as 0.5.
                    If m_MyData.SwInfo.SW_PFValue = SWINFO_PF_VALUE.PERCENTAGE Then
                        SetTextBoxValue(txtDFNominal, m_DummyData.DFNominal * 100, MD_STSPRO.GetTDUOM(m_MyData.SwInfo.SW_PFValue))
                    Else
                        SetTextBoxValue(txtDFNominal, m_DummyData.DFNominal, MD_STSPRO.GetTDUOM(m_MyData.SwInfo.SW_PFValue))
                    End If
                Case MD_STSPRO.RESULT_TYPE.CIRCUIT_BREAKER
                    ' Any capacitance other than A takes the B nominal values.
                    If m_DummyData.TDCapacitance = TDCAPACITANCE.CB_A_ Then
                        m_DummyData.Cnominal = m_MyData.CB_Header(0).CnA
                        m_DummyData.DFNominal = m_MyData.CB_Header(0).TdnA
                    Else
                        m_DummyData.Cnominal = m_MyData.CB_Header(0).CnB
                        m_DummyData.DFNominal = m_MyData.CB_Header(0).TdnB
                    End If
                    SetTextBoxValue(txtCnominal, m_DummyData.Cnominal, "F")
                    If m_MyData.SwInfo.SW_PFValue = SWINFO_PF_VALUE.PERCENTAGE Then
                        SetTextBoxValue(txtDFNominal, m_DummyData.DFNominal * 100, MD_STSPRO.GetTDUOM(m_MyData.SwInfo.SW_PFValue))
                    Else
                        SetTextBoxValue(txtDFNominal, m_DummyData.DFNominal, MD_STSPRO.GetTDUOM(m_MyData.SwInfo.SW_PFValue))
                    End If

            End Select
        End If

        ' The sweep defaults are set before the layout is rebuilt, and UpdateUI runs last so the
        ' controls show the final m_DummyData.
        SetTestSweepDefault()
        SetTestSweepLayoutAndData()
        UpdateUI(m_DummyData)

        GoTo ExitSub
ErrorManager:
        nGestError = Utilities.GestError
        Select Case nGestError
            Case HYBERROR_CODE.eRESUME_LABEL : Resume
            Case HYBERROR_CODE.eRESUME_NEXT : Resume Next
            Case HYBERROR_CODE.eRAISE
        End Select
ExitSub:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub
#End Region

End Class

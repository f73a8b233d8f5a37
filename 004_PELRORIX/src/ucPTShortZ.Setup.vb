Imports STSPrint.structures
Imports DPFormLibraryNS

Partial Public Class ucPTShortZ
    Inherits System.Windows.Forms.UserControl

    Friend Property PT_MyData() As STSPrint.MDDatabase.structDatabase
        Get
            Return m_MyData
        End Get

        Set(ByVal Value As STSPrint.MDDatabase.structDatabase)
            m_MyData = Value

            'remove tabpage with phase B
            If m_MyData.PT_Header(0).PtConfiguration.PTPhase = 0 Then
                tcMeasures.TabPages.Remove(tbpgPerphaseB)
                tcMeasures.TabPages.Remove(tbpgPerphaseC)
                tcMeasures.TabPages.Remove(tbpgPerphaseAB)
                tcMeasures.TabPages.Remove(tbpgPerphaseBC)
                tcMeasures.TabPages.Remove(tbpgPerphaseCA)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Returns and sets current plan test
    ''' </summary>
    Public Property PlanTestIndex() As Integer
        Get
            Return m_TestPlanIndex
        End Get
        Set(ByVal Value As Integer)
            ' The flag stays False while the controls are refilled and becomes True only after all
            ' steps finish. There is no error handling here, so an exception leaves it False.
            m_IsLoaded = False

            'set properties
            m_TestPlanIndex = Value

            'fill all control values
            m_ShortZTypeIdxs = Array.CreateInstance(GetType(CommonEnums.PTSHORTZ_TYPE), 0)
            m_HVTapsIdxs = Array.CreateInstance(GetType(Integer), 0)
            m_LVTapsIdxs = Array.CreateInstance(GetType(Integer), 0)
            m_TTapsIdxs = Array.CreateInstance(GetType(Integer), 0)
            m_MyData.FillPTShortZArrays(PlanTest, m_ShortZTypeIdxs, m_LastSelectedShortZType, m_HVTapsIdxs, m_HVLastSelectedTap, m_LVTapsIdxs, m_LVLastSelectedTap, m_TTapsIdxs, m_TLastSelectedTap)

            'fill all control values
            ResetDummyData()
            FillControlValues()

            'refresh protocol
            RefreshControlsByProtocol()

            m_IsLoaded = True
        End Set
    End Property
    ''' <summary>
    ''' Returns test index for current selected short z type and taps
    ''' </summary>
    Private Function GetTestIndex() As Integer
        ' Returns -1 when there are no tests, no match, no ordinal key in the plan test, or any
        ' exception.
        Try
            'check database test array
            If m_MyData.PT_ShortZ.Length = 0 Then
                Return -1
            End If

            'find test index for given short z type and taps
            Dim nTestIdx As Integer = 0
            For nTestIdx = m_MyData.PT_ShortZ.GetLowerBound(0) To m_MyData.PT_ShortZ.GetUpperBound(0)
                ' All four fields must be equal. If tests repeat the same type and taps, the one
                ' with the lowest index wins.
                If m_MyData.PT_ShortZ(nTestIdx).ShortZType = m_LastSelectedShortZType _
                    And m_MyData.PT_ShortZ(nTestIdx).TapPrimary = m_HVLastSelectedTap _
                    And m_MyData.PT_ShortZ(nTestIdx).TapSecondary = m_LVLastSelectedTap _
                    And m_MyData.PT_ShortZ(nTestIdx).TapTertiary = m_TLastSelectedTap Then

                    ' Exit For keeps nTestIdx on the first matching test. If nothing matches, the
                    ' loop ends with nTestIdx one past the upper bound, which the next check turns
                    ' into -1.
                    Exit For
                End If
            Next nTestIdx

            'check test index
            If nTestIdx > m_MyData.PT_ShortZ.GetUpperBound(0) Or Not PlanTest.ContainsOrdinalKey(m_DummyData.OrdinalKey) Then
                nTestIdx = -1
            End If

            Return nTestIdx

        Catch ex As Exception
            MDGlobal.g_fMain.ManageInternalError(ex)
            Return -1
        End Try
    End Function
#Region "UI Generation"
    ''' <summary>
    ''' Checks if short z type is defined into database short z types array
    ''' </summary>
    Private Function CheckShortZTypeIsDefined(ByVal ShortZType As CommonEnums.PTSHORTZ_TYPE) As Boolean

        'check short z type array
        If m_ShortZTypeIdxs Is Nothing Then
            Return False
        End If

        'find short z type index
        For nIdx As Integer = m_ShortZTypeIdxs.GetLowerBound(0) To m_ShortZTypeIdxs.GetUpperBound(0)
            If m_ShortZTypeIdxs(nIdx) = ShortZType Then
                Return True
            End If
        Next nIdx

        Return False
    End Function
    ''' <summary>
    ''' Checks if short z lv tap index is defined into database taps array
    ''' </summary>
    Private Function CheckLVTapNrIsDefined(ByVal TapIdx As Integer) As Boolean

        'check short z lv tap idxs array
        If m_LVTapsIdxs Is Nothing Then
            Return False
        End If

        'find short z lv tap index
        For nIdx As Integer = m_LVTapsIdxs.GetLowerBound(0) To m_LVTapsIdxs.GetUpperBound(0)
            If m_LVTapsIdxs(nIdx) = TapIdx Then
                Return True
            End If
        Next nIdx

        Return False
    End Function
    ''' <summary>
    ''' Checks if short z hv tap index is defined into database taps array
    ''' </summary>
    Private Function CheckHVTapNrIsDefined(ByVal TapIdx As Integer) As Boolean

        'check short z hv tap idxs array
        If m_HVTapsIdxs Is Nothing Then
            Return False
        End If

        'find short z hv tap index
        For nIdx As Integer = m_HVTapsIdxs.GetLowerBound(0) To m_HVTapsIdxs.GetUpperBound(0)
            If m_HVTapsIdxs(nIdx) = TapIdx Then
                Return True
            End If
        Next nIdx

        Return False
    End Function
    ''' <summary>
    ''' Checks if short z t tap index is defined into database taps array
    ''' </summary>
    Private Function CheckTTapNrIsDefined(ByVal TapIdx As Integer) As Boolean

        'check short z t tap idxs array
        If m_TTapsIdxs Is Nothing Then
            Return False
        End If

        'find short z t tap index
        For nIdx As Integer = m_TTapsIdxs.GetLowerBound(0) To m_TTapsIdxs.GetUpperBound(0)
            If m_TTapsIdxs(nIdx) = TapIdx Then
                Return True
            End If
        Next nIdx

        Return False
    End Function
    ''' <summary>
    ''' Adjust User Control layout
    ''' </summary>
    Private Sub SetUserControlLayout()
        gcNomProc.Add("ucPTShortZ:SetUserControlLayout")
        On Error GoTo ERR_SetUserControlLayout

EXIT_SetUserControlLayout:
        ' Pops the name pushed on entry. Every exit path passes this label so gcNomProc stays
        ' balanced.
        gcNomProc.Remove(gcNomProc.Count)
        Exit Sub
ERR_SetUserControlLayout:
        ' GestError decides the recovery. 1 retries the failing statement, 2 continues with the
        ' next one, and 0 leaves through the exit label.
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                GoTo EXIT_SetUserControlLayout
        End Select
    End Sub
    ''' <summary>
    ''' Fill controls with default test values
    ''' </summary>
    Private Sub FillControlValues()
        gcNomProc.Add("ucPTShortZ:FillControlValues")
        On Error GoTo ERR_FillControlValues

        'update ui
        UpdateUI(m_DummyData)

        ' The tap check is skipped under remote control and while the device is running a test.
        ' And evaluates both conditions.
        If Not g_fMain.RemoteControl And Not g_fMain.TCPProtocol.Device.State = ProtocolEnums.DeviceState.RUNTEST Then
            'check tap
            CheckTap()
        End If

EXIT_FillControlValues:
        gcNomProc.Remove(gcNomProc.Count)
        Exit Sub
ERR_FillControlValues:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                GoTo EXIT_FillControlValues
        End Select
    End Sub

    ''' <summary>
    ''' Load test frequencies on respective grid
    ''' </summary>
    Private Sub LoadGridPTTestFrequencies(ByVal TestFrequencies As struct_ShortZFrequencies())
        gcNomProc.Add("ucPTShortZ:LoadGridPTTestFrequencies")
        On Error GoTo ERR_LoadGridPTTestFrequencies

        'declare new row
        Dim myrow As DataRow = Nothing

        'declare new table
        Dim dtbGridPerPhaseA As New DataTable("PTTEST_FREQUENCIES")

        'clear rows collection
        dtbGridPerPhaseA.Rows.Clear()

        'create table columns
        With dtbGridPerPhaseA.Columns
            .Clear()
            .Add("colNumber", GetType(System.Int32))
            .Add("colFrequency", GetType(System.String))
        End With

        'add table rows
        If TestFrequencies IsNot Nothing Then
            For nFrqIdx As Integer = TestFrequencies.GetLowerBound(0) To TestFrequencies.GetUpperBound(0)
                myrow = dtbGridPerPhaseA.NewRow

                'add row values
                With TestFrequencies(nFrqIdx)
                    myrow.Item("colNumber") = .Number
                    myrow.Item("colFrequency") = FormatValue(.Frequency, " ", 1, True)
                End With

                'add row to table rows collection
                dtbGridPerPhaseA.Rows.Add(myrow)
            Next nFrqIdx
        End If

        'set grid properties
        For i As Integer = 0 To griTestFrequencies.Columns.Count - 1
            griTestFrequencies.Columns(i).Resizable = DataGridViewTriState.[False]
            griTestFrequencies.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        'load grid with new table values
        griTestFrequencies.DataSource = dtbGridPerPhaseA

        ' Rows exist only after the DataSource is set, so this must follow the binding. The number
        ' stays fixed and the frequency can be edited.
        For Each row As DataGridViewRow In griTestFrequencies.Rows
            row.Cells(0).ReadOnly = True
            row.Cells(1).ReadOnly = False
        Next

EXIT_LoadGridPTTestFrequencies:
        gcNomProc.Remove(gcNomProc.Count)
        Exit Sub
ERR_LoadGridPTTestFrequencies:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                GoTo EXIT_LoadGridPTTestFrequencies
        End Select
    End Sub

    Private Sub LoadMeasures()
        gcNomProc.Add("ucPTShortZ:LoadMeasures")
        On Error GoTo ERR_LoadMeasures

        'get meas type
        Dim nMeasType As CommonEnums.PTSHORTZ_MEASTYPE

        'check tab control
        If tcMeasures.SelectedTab Is tbpgPerphaseA Then
            nMeasType = CommonEnums.PTSHORTZ_MEASTYPE.PERPHASE_A_
        ElseIf tcMeasures.SelectedTab Is tbpgPerphaseB Then
            nMeasType = CommonEnums.PTSHORTZ_MEASTYPE.PERPHASE_B_
        ElseIf tcMeasures.SelectedTab Is tbpgPerphaseC Then
            nMeasType = CommonEnums.PTSHORTZ_MEASTYPE.PERPHASE_C_
        ElseIf tcMeasures.SelectedTab Is tbpgPerphaseAB Then
            nMeasType = CommonEnums.PTSHORTZ_MEASTYPE.THREEPHASE_A_
        ElseIf tcMeasures.SelectedTab Is tbpgPerphaseBC Then
            nMeasType = CommonEnums.PTSHORTZ_MEASTYPE.THREEPHASE_B_
        ElseIf tcMeasures.SelectedTab Is tbpgPerphaseCA Then
            nMeasType = CommonEnums.PTSHORTZ_MEASTYPE.THREEPHASE_C_
        End If

        m_DummyData.MeasType = nMeasType

        ' The grids are reused on every tab page, so old rows are cleared first. Otherwise another
        ' phase's values stay visible when the new phase has no measures.
        If griMeasures.DataSource IsNot Nothing Then
            CType(griMeasures.DataSource, DataTable).Rows.Clear()
        End If
        If griCalcmeasures.DataSource IsNot Nothing Then
            CType(griCalcmeasures.DataSource, DataTable).Rows.Clear()
        End If

        'add controls to tabpage
        tcMeasures.SelectedTab.Controls.Add(griMeasures)
        tcMeasures.SelectedTab.Controls.Add(griCalcmeasures)

        ' Both grids share the tab page, so the calculated grid is put on top in z-order.
        griCalcmeasures.BringToFront()

        'fill test measures
        If m_DummyData.Measures IsNot Nothing Then
            Dim nIdxMeasures As Integer = -1
            Dim meastmp As struct_shortzmeasures() = Nothing

            ' Only measures of the selected phase or pair are copied. If none match, meastmp stays
            ' Nothing and is passed on as Nothing.
            For nIdx As Integer = 0 To m_DummyData.Measures.GetUpperBound(0)
                If m_DummyData.Measures(nIdx).meastype = nMeasType Then
                    nIdxMeasures += 1

                    ReDim Preserve meastmp(nIdxMeasures)
                    meastmp(nIdxMeasures) = m_DummyData.Measures(nIdx)
                End If
            Next
            LoadGridPTShortZMeasures(meastmp, m_DummyData.Compensate)

            'load calculated measures
            Dim nIdxCalcMeasures As Integer = -1
            Dim calcmeastmp As struct_shortzcalcmeasures() = Nothing

            ' Calculated measures are loaded only when Measures is set. Without measures both
            ' grids stay empty.
            If m_DummyData.CalcMeasures IsNot Nothing Then
                For nIdx As Integer = 0 To m_DummyData.CalcMeasures.GetUpperBound(0)
                    If m_DummyData.CalcMeasures(nIdx).meastype = nMeasType Then
                        nIdxCalcMeasures += 1
                        ReDim Preserve calcmeastmp(nIdxCalcMeasures)
                        calcmeastmp(nIdxCalcMeasures) = m_DummyData.CalcMeasures(nIdx)
                    End If
                Next
            End If
            LoadGridPTShortZCalcMeasures(calcmeastmp)
        End If

EXIT_LoadMeasures:
        gcNomProc.Remove(gcNomProc.Count)
        Exit Sub
ERR_LoadMeasures:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                GoTo EXIT_LoadMeasures
        End Select
    End Sub


#End Region

End Class

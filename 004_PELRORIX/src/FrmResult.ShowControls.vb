' Switches the result window's panels to match the current result type. ShowUC calls
' SaveBeforeSwitch and UpdateHeader, then either gives a measurement user control a clone of the
' database and the chosen row, or rebuilds the view from the test plan array for the type.
' ShowHeader picks and fills the header control, and LoadUIBasedOnType fills the tests navigation
' band with the buttons for rtTestType. Each method pushes a name onto GcNomProc on entry and pops
' the last entry at L1, so every exit path must pass through L1. Option Compare Text makes string
' comparisons here case-insensitive.
Option Compare Text

Imports STSPrint.MDDatabase
Imports DPFormLibrary
Imports Ext_Controls
Imports STSPrint.structures

Partial Public Class FrmResult
    Inherits System.Windows.Forms.Form

    'Tests navigation bar type

    Private Sub ShowUC(ByVal RowIdx As Integer, ByVal OrdinalKey As Integer, ByVal IsRunning As Boolean)
        ' The pushed text is popped by count at L1, so an early return that skipped L1 would leave
        ' a stale entry on GcNomProc.
        GcNomProc.Add("FrmResult:CellMouseClick_griTestPlan")
        On Error GoTo ERR
        ' Before the form has loaded, the call does nothing beyond the push and pop.
        If Not m_IsLoaded Then GoTo L1

        ' Runs for every result type, before any control receives new data.
        SaveBeforeSwitch()
        UpdateHeader()

        If m_ResultType = RESULT_TYPE.MANUAL_MEASURES Then
            m_LastSelectedCtlName = GetUCPnlNameFromModuleID(MODULE_ID.MANUAL_MEASURE)

            UcManMeasures.PT_MyData = m_MyDatabase.Clone()
            UcManMeasures.PlanTestIndex = RowIdx
            ' PlanTestIndex and PT_MyData are both set before Init, so Init sees the new row and
            ' data.
            UcManMeasures.Init(Me)
        ElseIf m_ResultType = RESULT_TYPE.TANDELTA Then
            m_LastSelectedCtlName = GetUCPnlNameFromModuleID(MODULE_ID.TANGENT_DELTAAUTO)

            UcTANDeltaAuto.PT_MyData = m_MyDatabase.Clone()
            UcTANDeltaAuto.PlanTestIndex = RowIdx
            UcTANDeltaAuto.Init(Me)
        ElseIf m_ResultType = RESULT_TYPE.REACTOR Then
            ' REACTOR reuses the tan delta auto module id and control, exactly like TANDELTA.
            m_LastSelectedCtlName = GetUCPnlNameFromModuleID(MODULE_ID.TANGENT_DELTAAUTO)

            UcTANDeltaAuto.PT_MyData = m_MyDatabase.Clone()
            UcTANDeltaAuto.PlanTestIndex = RowIdx
            UcTANDeltaAuto.Init(Me)
        Else
            'Must have a selected row
            If RowIdx = -1 OrElse RowIdx >= m_TestPlanList.Count Then
                ' No selection (-1) or a row past the end leaves without bringing any control
                ' forward; with 5 plan entries, RowIdx 5 exits here.
                GoTo L1
            End If

            'Create by current test plan
            m_LastSelectedRow = RowIdx

            ' Picks the plan array for the type; any other type, such as MICRO_OHMMETER, gets an
            ' empty array.
            Dim tp As struct_Testplan()
            Select Case m_ResultType
                Case RESULT_TYPE.CURRENT_TRANSFORMER
                    tp = m_MyDatabase.CT_TestPlan
                Case RESULT_TYPE.VOLTAGE_TRANSFORMER
                    tp = m_MyDatabase.VT_TestPlan
                Case RESULT_TYPE.POWER_TRANSFORMER
                    tp = m_MyDatabase.PT_TestPlan
                Case RESULT_TYPE.CIRCUIT_BREAKER
                    tp = m_MyDatabase.CB_TestPlan
                Case RESULT_TYPE.GROUND_GRID
                    tp = m_MyDatabase.GG_TestPlan
                Case Else
                    tp = New struct_Testplan() {}
            End Select

            CreateByCurrentPlan(tp, RowIdx, OrdinalKey)
            ' GetType() Is compares exact runtime types, so a subclass of TanDeltaAuto's type
            ' gives False.
            SetPFNaming_Value(m_TestPlanList(RowIdx).GetType() Is TanDeltaAuto.GetType())
        End If

        ' The plan branch never assigns m_LastSelectedCtlName in this method, so the control
        ' brought forward is whatever name the field holds after CreateByCurrentPlan.
        BringControlToFront(m_LastSelectedCtlName)

        GoTo L1
ERR:
        ' A result of 1 retries the failing statement, 2 continues after it, and 0 or any other
        ' value falls through to L1 and leaves.
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
L1:
        GcNomProc.Remove(GcNomProc.Count)
    End Sub

    Private Sub ShowHeader(Optional ByVal overrideShowingHeader As Boolean = False)
        GcNomProc.Add("FrmResult:ShowHeader")
        On Error GoTo ERR
        ' An already shown header is skipped unless the caller forces a refresh; the flag is set
        ' only after a header was actually brought forward.
        If m_IsShowingHeader And Not overrideShowingHeader Then GoTo L1

        Dim n_CtlName As String = ""
        ' The copy has ReadOnly_ cleared, while m_MyDatabase itself keeps its flag; each header
        ' control then receives a further Clone of this copy.
        Dim n_MyData As structDatabase = m_MyDatabase.Clone()
        n_MyData.FileHeader.ReadOnly_ = False

        Select Case m_ResultType
            Case RESULT_TYPE.CURRENT_TRANSFORMER
                n_CtlName = GetUCPnlNameFromModuleID(MODULE_ID.CT_HEADER)
                ' The control is created before the null check, so with no CT header it exists but
                ' is neither filled nor brought forward, and m_IsShowingHeader stays False so a
                ' later call tries again.
                CreateUserControlIfNotExist(n_CtlName)

                ' Mise à jour des données et des champs du controle
                If m_MyDatabase.CT_Header IsNot Nothing Then

                    UcCTHeader.PT_MyData = n_MyData.Clone()
                    ' Only the first header element is used; an empty but non-Nothing array raises
                    ' an index error that goes to the ERR handler.
                    UcCTHeader.PT_CT_HEADER = m_MyDatabase.CT_Header(0).Clone()
                Else
                    GoTo L1
                End If

            Case RESULT_TYPE.VOLTAGE_TRANSFORMER
                n_CtlName = GetUCPnlNameFromModuleID(MODULE_ID.VT_HEADER)
                CreateUserControlIfNotExist(n_CtlName)

                ' Mise à jour des données et des champs du controle
                If m_MyDatabase.VT_Header IsNot Nothing Then
                    UcVTHeader.PT_MyData = n_MyData.Clone()
                    UcVTHeader.PT_VT_HEADER = m_MyDatabase.VT_Header(0).Clone()
                Else
                    GoTo L1
                End If

            Case RESULT_TYPE.POWER_TRANSFORMER
                n_CtlName = GetUCPnlNameFromModuleID(MODULE_ID.PT_HEADER)
                CreateUserControlIfNotExist(n_CtlName)

                ' Mise à jour des données et des champs du controle
                If m_MyDatabase.PT_Header IsNot Nothing Then
                    UcPTHeader.PT_MyData = n_MyData.Clone()
                    UcPTHeader.PT_PT_HEADER = m_MyDatabase.PT_Header(0).Clone()
                Else
                    GoTo L1
                End If

            Case RESULT_TYPE.CIRCUIT_BREAKER
                n_CtlName = GetUCPnlNameFromModuleID(MODULE_ID.CB_HEADER)
                CreateUserControlIfNotExist(n_CtlName)

                ' Mise à jour des données et des champs du controle
                If m_MyDatabase.CB_Header IsNot Nothing Then
                    UcCBHeader.PT_MyData = n_MyData.Clone()
                    UcCBHeader.PT_CB_Header = m_MyDatabase.CB_Header(0).Clone()
                Else
                    GoTo L1
                End If

            Case RESULT_TYPE.GROUND_GRID
                n_CtlName = GetUCPnlNameFromModuleID(MODULE_ID.GG_HEADER)
                CreateUserControlIfNotExist(n_CtlName)

                ' Mise à jour des données et des champs du controle
                If m_MyDatabase.GG_Header IsNot Nothing Then
                    UcGGHeader.PT_MyData = n_MyData.Clone()
                    UcGGHeader.PT_GG_Header = m_MyDatabase.GG_Header(0).Clone()
                Else
                    GoTo L1
                End If
            ' These three types share the literal panel name "ucHeader" and have no header array
            ' to check.
            Case RESULT_TYPE.MANUAL_MEASURES, RESULT_TYPE.TANDELTA, RESULT_TYPE.REACTOR
                n_CtlName = "ucHeader"
                CreateUserControlIfNotExist(n_CtlName)
                ' Mise à jour des données et des champs du controle
                UcHeader.PT_MyData = n_MyData.Clone()
            ' Micro ohmmeter and unknown types show no header and leave m_IsShowingHeader
            ' unchanged.
            Case RESULT_TYPE.MICRO_OHMMETER
                GoTo L1
            Case Else
                GoTo L1
        End Select

        BringControlToFront(n_CtlName)
        ' Set only on this path, after the control is in front.
        m_IsShowingHeader = True

        GoTo L1
ERR:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
L1:
        GcNomProc.Remove(GcNomProc.Count)
    End Sub

    Private Sub LoadUIBasedOnType()
        GcNomProc.Add("FrmResult:LoadUIBasedOnType")
        On Error GoTo ERR

        ' Clearing first removes the buttons of the previous type, so switching types never mixes
        ' two button sets.
        NaviBandTests.ClientArea.Controls.Clear()
        If rtTestType = RESULT_TYPE.CURRENT_TRANSFORMER Then
            ' GroupBox TEST
            NaviBandTests.Visible = True
            ' Each type reads its own translation key with an empty string as the second argument.
            NaviBandTests.Text = MDGlobal.g_fMain.Translations.GetString("FrmResult.NaviBandTest", "")
            NaviBandTests.ClientArea.Controls.Add(btnRatioI)
            NaviBandTests.ClientArea.Controls.Add(btnRatioIEC9)
            NaviBandTests.ClientArea.Controls.Add(btnBurden)
            NaviBandTests.ClientArea.Controls.Add(btnExcitation)
            NaviBandTests.ClientArea.Controls.Add(btnWinding)

            NaviBandTests.ClientArea.Controls.Add(btnWithstand)
            NaviBandTests.ClientArea.Controls.Add(btnPolarity)

            NaviBandTests.ClientArea.Controls.Add(btnRatioV)
            NaviBandTests.ClientArea.Controls.Add(btnRogowski)
            NaviBandTests.ClientArea.Controls.Add(btnLowPower)
            NaviBandTests.ClientArea.Controls.Add(btnTanDelta)

            ' btnManualMeasure is added for every transformer, breaker and grid type, at a
            ' different position in each list.
            NaviBandTests.ClientArea.Controls.Add(btnManualMeasure)
        ElseIf rtTestType = RESULT_TYPE.VOLTAGE_TRANSFORMER Then

            ' GroupBox TEST
            NaviBandTests.Visible = True
            NaviBandTests.Text = MDGlobal.g_fMain.Translations.GetString("FrmResult.NaviBandTest1", "")

            NaviBandTests.ClientArea.Controls.Add(btnManualMeasure)
            NaviBandTests.ClientArea.Controls.Add(btnVTRRatio)
            NaviBandTests.ClientArea.Controls.Add(btnVTRatioIEC9)
            NaviBandTests.ClientArea.Controls.Add(btnVTRationElec)
            NaviBandTests.ClientArea.Controls.Add(btnVTBurden)

            NaviBandTests.ClientArea.Controls.Add(btnVTWithstand)
            NaviBandTests.ClientArea.Controls.Add(btnVTPolarity)

            NaviBandTests.ClientArea.Controls.Add(btnTanDeltaVT)
        ElseIf rtTestType = RESULT_TYPE.POWER_TRANSFORMER Then

            ' GroupBox TEST
            NaviBandTests.Visible = True
            NaviBandTests.Text = MDGlobal.g_fMain.Translations.GetString("FrmResult.NaviBandTest2", "")
            NaviBandTests.ClientArea.Controls.Add(btnPTWithStand)
            NaviBandTests.ClientArea.Controls.Add(btnPTTanDelta)
            NaviBandTests.ClientArea.Controls.Add(btnPTWinding)
            NaviBandTests.ClientArea.Controls.Add(btnPTWindingAuto)
            NaviBandTests.ClientArea.Controls.Add(btnPTShort)
            NaviBandTests.ClientArea.Controls.Add(btnPTRatio)
            NaviBandTests.ClientArea.Controls.Add(btnPTNoLoadI)
            NaviBandTests.ClientArea.Controls.Add(btnManualMeasure)
            NaviBandTests.ClientArea.Controls.Add(btnPTVectorGroup)
            NaviBandTests.ClientArea.Controls.Add(btnPTDemagnetizer)
            NaviBandTests.ClientArea.Controls.Add(btnPTMagneticUnbalance)
        ElseIf rtTestType = RESULT_TYPE.CIRCUIT_BREAKER Then
            ' GroupBox TEST
            NaviBandTests.Visible = True
            NaviBandTests.Text = MDGlobal.g_fMain.Translations.GetString("FrmResult.NaviBandTest3", "")

            NaviBandTests.ClientArea.Controls.Add(btnManualMeasure)
            NaviBandTests.ClientArea.Controls.Add(btnCBResistance)
            NaviBandTests.ClientArea.Controls.Add(btnCBTanDelta)

        ElseIf rtTestType = RESULT_TYPE.GROUND_GRID Then
            ' GroupBox TEST
            NaviBandTests.Visible = True
            NaviBandTests.Text = MDGlobal.g_fMain.Translations.GetString("FrmResult.NaviBandTest4", "")

            NaviBandTests.ClientArea.Controls.Add(btnManualMeasure)
            NaviBandTests.ClientArea.Controls.Add(btnGGResistance)
            NaviBandTests.ClientArea.Controls.Add(btnGGEarthResistance)
            NaviBandTests.ClientArea.Controls.Add(btnGGSoilResistivity)
            NaviBandTests.ClientArea.Controls.Add(btnGGStepAndTouch)

        ElseIf rtTestType = RESULT_TYPE.MANUAL_MEASURES Then
        ElseIf rtTestType = RESULT_TYPE.REACTOR Then
        ElseIf rtTestType = RESULT_TYPE.TANDELTA Then
        End If
        ' Runs for every type, including MANUAL_MEASURES, REACTOR and TANDELTA, whose band stays
        ' empty and whose visibility is left as it was.
        ReStyleColor(NaviBandTests.ClientArea)
        GoTo L1
ERR:
        ' Same GestError dispatch as the other methods: 1 retries, 2 skips the failing statement,
        ' anything else exits through L1.
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
L1:
        GcNomProc.Remove(GcNomProc.Count)
    End Sub
End Class

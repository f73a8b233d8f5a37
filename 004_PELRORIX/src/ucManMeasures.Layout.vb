' User control for manual measurements. Setting PT_MyData picks the module ID from the data's
' result type, and setting PlanTestIndex rebuilds the displayed values. Each procedure pushes its
' name onto the shared gcNomProc collection on entry and removes the last entry on exit. GestError
' decides how a raised error resumes.
Partial Public Class ucManMeasures
    Inherits System.Windows.Forms.UserControl

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' Created only when absent, so every instance pushes onto the same existing name stack.
        If gcNomProc Is Nothing Then
            gcNomProc = New Collection()
        End If
    End Sub

    Friend Property PT_MyData() As STSPrint.MDDatabase.structDatabase
        Get
            Return m_MyData
        End Get
        Set(ByVal value As STSPrint.MDDatabase.structDatabase)
            m_MyData = value
            ' A result type matching no case leaves m_ModuleID at its previous value.
            Select Case GetResultType(m_MyData)
                Case RESULT_TYPE.CURRENT_TRANSFORMER
                    m_ModuleID = structures.MODULE_ID.CT_MANUAL_MEASURE
                Case RESULT_TYPE.VOLTAGE_TRANSFORMER
                    m_ModuleID = structures.MODULE_ID.VT_MANUAL_MEASURE
                Case RESULT_TYPE.POWER_TRANSFORMER
                    m_ModuleID = structures.MODULE_ID.PT_MANUAL_MEASURE
                Case RESULT_TYPE.CIRCUIT_BREAKER
                    m_ModuleID = structures.MODULE_ID.CB_MANUAL_MEASURE
                Case RESULT_TYPE.MANUAL_MEASURES
                    m_ModuleID = structures.MODULE_ID.MANUAL_MEASURE
                Case RESULT_TYPE.GROUND_GRID
                    m_ModuleID = structures.MODULE_ID.GG_MANUAL_MEASURE
            End Select
        End Set
    End Property

    Public Property PlanTestIndex() As Integer
        Get
            Return m_TestPlanIndex
        End Get
        Set(ByVal value As Integer)
            ' m_IsLoaded stays False until the dummy data is reset and the controls are refilled
            ' and refreshed, in that order.
            m_IsLoaded = False
            m_TestPlanIndex = value

            ResetDummyData()
            FillControlValues()
            RefreshControlsByProtocol()

            m_IsLoaded = True

        End Set
    End Property

    Private Sub ChangeUserControlMessages()
        gcNomProc.Add("ucManMeasures:ChangeUserControlMessages")
        On Error GoTo TratarError
        GoTo Error_Renamed
TratarError:
        nGestError = GestError(False)
        ' 1 retries the failing statement, 2 continues after it, and 0 falls through to pop the
        ' name.
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
Error_Renamed:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    Private Sub SetUserControlLayout()
        gcNomProc.Add("ucManMeasures:SetUserControlLayout")
        On Error GoTo TratarError
        m_IsLoaded = False
        ' Both calculation combos get the same two measures, Meas1 and Meas2.
        LoadComboManMeasCalc(cmbCalc1, m_DummyData.Meas1, m_DummyData.Meas2)
        LoadComboManMeasCalc(cmbCalc2, m_DummyData.Meas1, m_DummyData.Meas2)
        LoadGridMeasures(m_DummyData.Measures)
        m_IsLoaded = True
        GoTo Error_Renamed
TratarError:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select

Error_Renamed:
        ' Collection is 1-based, so Count indexes the name pushed on entry.
        gcNomProc.Remove(gcNomProc.Count)

    End Sub

End Class

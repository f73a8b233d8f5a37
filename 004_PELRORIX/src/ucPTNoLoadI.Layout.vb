' Holds a database structure and a test plan index, and setting the index reloads the control from
' that data, defaults and protocol. Two helper methods push their name onto the shared gcNomProc
' collection, send errors to GestError, and pop the name on exit.
Imports STSPrint.MDDatabase
Imports STSPrint.structures

Partial Public Class ucPTNoLoadI
    Inherits System.Windows.Forms.UserControl

#Region "WINDOWS FORM GENERATED CODE"

    Public Sub New()
        m_LastSelectedTap = 1
        InitializeComponent()
        ' gcNomProc is created only when missing, so entries already in it are kept.
        If gcNomProc Is Nothing Then
            gcNomProc = New Collection
        End If
    End Sub

#End Region

#Region "PUBLIC MEMBERS"
    Friend Property PT_MyData As structDatabase
        Get
            Return m_MyData
        End Get
        Set(value As structDatabase)
            ' Setting the data alone does not refresh the controls; the PlanTestIndex setter does.
            m_MyData = value
        End Set
    End Property

    Public Property PlanTestIndex As Integer
        Get
            Return m_TestPlanIndex
        End Get
        Set(value As Integer)
            m_IsLoaded = False
            m_TestPlanIndex = value
            ' ReDim drops the previous keys; bounds 2 and 49 give 3 by 50 slots.
            ReDim m_Keys(2, 49)

            Call m_MyData.FillKeysArray(PlanTest, m_Keys, m_LastSelectedWindingSide, m_LastSelectedTap)

            m_DummyData = CType(defaults.def_PTNOLOADI.Clone(), STSPrint.structures.struct_PT_NOLOADI)
            Call ResetDummyData()
            Call FillControlValues()
            Call RefreshControlsByProtocol()
            m_IsLoaded = True
        End Set
    End Property

#End Region
#Region "CUSTOM METHODS"
    Private Sub ChangeUserControlMessages()
        gcNomProc.Add("ucPTNoLoadI:ChangeUserControlMessages")
        On Error GoTo ErrorHandler

        GoTo ExitSub

ErrorHandler:
        nGestError = GestError(False)
        ' Code 1 retries the failing statement, 2 continues after it, and 0 leaves through
        ' ExitSub.
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select

ExitSub:
        ' Removes the last entry, pairing with the Add at entry.
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    Private Sub SetUserControlLayout()
        gcNomProc.Add("ucPTNoLoadI:SetUserControlLayout")
        On Error GoTo ErrorHandler

        GoTo ExitSub

ErrorHandler:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select

ExitSub:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub
#End Region
End Class

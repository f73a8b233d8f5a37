' Lays out ucCTRatioI and reloads it for a chosen test plan. Each routine pushes its name on the
' shared gcNomProc stack, which the constructor creates if missing, and pops it on exit; GestError
' decides whether a failing line is retried, skipped or the routine left.
Option Compare Text

#Region " Imports "

Imports STSPrint 'Access to the printer module (Database structure, database functions, report functions and printer functions)
Imports OxyPlot


#End Region


Partial Class ucCTRatioI
	Inherits System.Windows.Forms.UserControl

#Region " Declarations "

	Dim m_LastSelectedTap As Integer = 1

#End Region

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		If gcNomProc Is Nothing Then gcNomProc = New Collection
	End Sub




	Private Sub ChangeUserControlMessages()
		gcNomProc.Add("ucCTRatioI:ChangeUserControlMessages")

		On Error GoTo L_ERROR
		If m_MyData.TestProtocol.testType_ = TestType.BushingCTs Then

		End If

		On Error GoTo 0

L_EXIT:
		' Pops the name pushed at entry, keeping the stack balanced.
		gcNomProc.Remove(gcNomProc.Count)
		Exit Sub

L_ERROR:
		nGestError = GestError(False)
		Select Case nGestError
			Case 1 : Resume
			Case 2 : Resume Next
			Case 0 : GoTo L_EXIT
		End Select


	End Sub

	Private Sub SetUserControlLayout()
		gcNomProc.Add("ucCTRatioI:SetUserControlLayout")

		On Error GoTo L_ERROR
		' Controls are editable only when the file header is not read-only.
		EnableControls(Me.PnlCTRatioI, Not m_MyData.FileHeader.ReadOnly_)
		On Error GoTo 0

L_EXIT:
		gcNomProc.Remove(gcNomProc.Count)
		Exit Sub

L_ERROR:
		nGestError = GestError(False)
		Select Case nGestError
			Case 1 : Resume
			Case 2 : Resume Next
			Case 0 : GoTo L_EXIT
		End Select


	End Sub


#Region " Properties "


	Friend Property PT_MyData() As STSPrint.MDDatabase.structDatabase
		Get
			Return m_MyData
		End Get
		Set(ByVal Value As STSPrint.MDDatabase.structDatabase)
			m_MyData = Value
		End Set
	End Property


	Public Property PlanTestIndex() As Integer
		Get
			Return m_TestPlanIndex
		End Get
		Set(ByVal Value As Integer)
			' Stays False while taps, dummy data and controls are rebuilt, becoming True only
			' after every step ran.
			m_IsLoaded = False

			m_TestPlanIndex = Value

			' Emptied so FillTapsArray starts from no taps for the new index.
			m_TapsIdxs = New Integer() {}
			m_MyData.FillTapsArray(PlanTest, m_TapsIdxs, m_LastSelectedTap)

			ResetDummyData()
			FillControlValues()
			RefreshControlsByProtocol()


			m_IsLoaded = True
			Exit Property

		End Set
	End Property
#End Region


End Class

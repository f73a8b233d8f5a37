' Shows one CT_ALF test from the test plan as labels, nominal-value textboxes and a per-tap
' results grid, and writes it back through the owning FrmResult. Setting PlanTestIndex rebuilds
' the working copy m_DummyData, either from the stored test for that plan entry or from defaults,
' and then fills the controls from it. PT_MyData must be set before Init or PlanTestIndex, because
' PlanTest reads the test plan from m_MyData. Init must run before Save or SaveOnlyCurrentChange,
' because both call methods on Owner.
Imports STSPrint

Public Class ucCTALF
    ''' <summary>
    ''' False while the Load handler or the PlanTestIndex setter is filling controls, and set back
    ''' to True once they finish.
    ''' </summary>
    Private m_IsLoaded As Boolean
    Private m_ModuleID As structures.MODULE_ID
    Friend Property PT_MyData As MDDatabase.structDatabase
        Get
            Return m_MyData
        End Get
        Set(value As MDDatabase.structDatabase)
            m_MyData = value
        End Set
    End Property

    Private m_MyData As MDDatabase.structDatabase
    ''' <summary>
    ''' Working copy of the current test; it is loaded as a Clone and written into m_MyData only by
    ''' SaveControlValues.
    ''' </summary>
    Private m_DummyData As structures.struct_CT_ALF

    Public Property PlanTestIndex() As Integer
        Get
            Return m_TestPlanIndex
        End Get
        Set(ByVal Value As Integer)
            ' The index is stored before ResetDummyData because PlanTest reads it, and the reset
            ' comes before FillControlValues so the controls show the newly selected test.
            m_IsLoaded = False
            m_TestPlanIndex = Value
            ResetDummyData()
            FillControlValues()
            RefreshControlsByProtocol()
            m_IsLoaded = True
        End Set
    End Property

    Private m_TestPlanIndex As Integer


    Private Sub ChangeUserControlMessages()

        ' Pushes this procedure's name on gcNomProc; the Salida block pops the last entry, so
        ' every exit path must pass through Salida.
        gcNomProc.Add("ucCTALF:ChangeUserControlMessages")

        On Error GoTo GestError

        ' Skips the error handler on normal completion.
        GoTo Salida

GestError:
        ' GestError's result picks the recovery: 1 retries the failing statement, 2 continues
        ' after it, and any other value falls through to Salida.
        nGestError = Utilities.GestError(False)
        If nGestError = 1 Then
            Resume
        ElseIf nGestError = 2 Then
            Resume Next
        End If

Salida:
        gcNomProc.Remove(gcNomProc.Count)

    End Sub

    Private Sub ucCTALF_UserControl(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        gcNomProc.Add("ucCTALF:ucCTALF_UserControl")

        On Error GoTo GestError

        m_IsLoaded = False
        ' Translates this control's captions using its Name as the key.
        MDGlobal.g_fMain.Translations.TranslateControls(Name, Me)
        m_IsLoaded = True

        GoTo Salida

GestError:
        nGestError = Utilities.GestError(False)
        If nGestError = 1 Then
            Resume
        ElseIf nGestError = 2 Then
            Resume Next
        End If

Salida:
        gcNomProc.Remove(gcNomProc.Count)

    End Sub


    'user control gui layout managament
    Private Sub SetUserControlLayout()

        gcNomProc.Add("ucCTALF:SetUserControlLayout")

        On Error GoTo GestError

        GoTo Salida

GestError:
        nGestError = Utilities.GestError(False)
        If nGestError = 1 Then
            Resume
        ElseIf nGestError = 2 Then
            Resume Next
        End If

Salida:
        gcNomProc.Remove(gcNomProc.Count)

    End Sub


    'Sets the default or current module values in the controls
    Private Sub FillControlValues()

        gcNomProc.Add("ucCTALF:FillControlValues")

        On Error GoTo GestError

        UpdateUI(m_DummyData)
        CheckTap()

        GoTo Salida

GestError:
        nGestError = Utilities.GestError(False)
        If nGestError = 1 Then
            Resume
        ElseIf nGestError = 2 Then
            Resume Next
        End If

Salida:
        gcNomProc.Remove(gcNomProc.Count)

    End Sub

    ''' <summary>
    ''' Builds a new table on every call and binds it to grdResults, replacing the previous rows; a
    ''' Nothing array still yields the five empty columns.
    ''' </summary>
    Private Sub LoadResultsGrid(ByVal results As structures.struct_CT_ALF_Results())
        gcNomProc.Add("ucCTALF:LoadResultsGrid")

        On Error GoTo GestError

        Dim drwRow As System.Data.DataRow = Nothing
        Dim tblTable As New System.Data.DataTable("CTALF_RESULTS")
        Dim index As Integer

        tblTable.Rows.Clear()
        With tblTable.Columns
            .Clear()
            .Add("colTapNumber", System.Type.GetType("System.Int32"))
            .Add("colTap", System.Type.GetType("System.String"))
            .Add("colBurden", System.Type.GetType("System.String"))
            .Add("colRWinding", System.Type.GetType("System.String"))
            .Add("colALF", System.Type.GetType("System.String"))
        End With

        If results IsNot Nothing Then
            ' Uses the array's real bounds, so arrays that do not start at 0 are read completely.
            For index = results.GetLowerBound(0) To results.GetUpperBound(0)
                drwRow = tblTable.NewRow
                With results(index)
                    drwRow.Item("ColTapNumber") = .tapnr
                    drwRow.Item("colTap") = .tapname
                    ' Burden and winding values are formatted with 4 passed to FormatValue, and
                    ' ALF with 3.
                    drwRow.Item("colBurden") = Utilities.FormatValue(.burdenR, "", 4, True)
                    drwRow.Item("colRWinding") = Utilities.FormatValue(.windingR, "", 4, True)
                    drwRow.Item("colALF") = Utilities.FormatValue(.alfCalc, "", 3, True)
                    tblTable.Rows.Add(drwRow)
                End With
            Next
        End If

        grdResults.DataSource = tblTable

        GoTo Salida

GestError:
        nGestError = Utilities.GestError(False)
        If nGestError = 1 Then
            Resume
        ElseIf nGestError = 2 Then
            Resume Next
        End If

Salida:
        gcNomProc.Remove(gcNomProc.Count)

    End Sub

    Public Property Owner As FrmResult
        Get
            Return m_FormResult
        End Get
        Set(value As FrmResult)
            m_FormResult = value
        End Set
    End Property

    Private m_FormResult As FrmResult
    Public Sub Init(FormParent As Object)
        ' FormParent is converted to FrmResult at run time when it is assigned to Owner.
        Owner = FormParent
        ' Reads PlanTest, so m_MyData and the index must already be valid.
        ResetDummyData()
    End Sub
    Private Sub ResetDummyData()
        ' A plan entry with at least one ordinal key loads the stored test under its first key;
        ' with a zero-length key array the defaults are cloned instead.
        If PlanTest.OrdinalKey.Length > 0 Then
            m_DummyData = CType(m_MyData.GetTest(PlanTest.testtype, PlanTest.OrdinalKey(0)), structures.struct_CT_ALF).Clone
        Else
            m_DummyData = defaults.def_CTALF.Clone
        End If
    End Sub

    Public Sub CheckTap()
        If PlanTest.OrdinalKey.Length <= 0 Then Exit Sub
    End Sub

    Private Sub CheckLicense()
        gcNomProc.Add("ucCTALF:CheckLicense")

        On Error GoTo GestError

        GoTo Salida

GestError:
        nGestError = Utilities.GestError(False)
        If nGestError = 1 Then
            Resume
        ElseIf nGestError = 2 Then
            Resume Next
        End If

Salida:
        gcNomProc.Remove(gcNomProc.Count)

    End Sub

    ''' <summary>
    ''' Writes the working copy into m_MyData first, so the owner receives the database with this
    ''' test included.
    ''' </summary>
    Public Sub Save()
        SaveControlValues()
        Owner.Save(m_MyData)
    End Sub
    Public Sub SaveOnlyCurrentChange()
        SaveControlValues()
        Owner.SaveOnlyCurrentChange(m_MyData)
    End Sub

    Private Sub UpdateUI(ByRef Item As structures.struct_CT_ALF)

        ' Labels reflect the stored evaluation state, not anything edited in this control.
        MD_STSPRO.SetLblExecuted(lblExecuted, Item.Evaluation.execution)
        MD_STSPRO.SetLblEvaluated(lblEvaluated, Item.Evaluation.evaluated)

        'Nominal values
        With Item
            ' Each nominal value is shown with its unit suffix; ALF has none.
            Utilities.SetTextBoxValue(txtNomVARating, .NomVARating, "VA", True)
            Utilities.SetTextBoxValue(txtNomSecondaryI, .NomISecondary, "A", True)
            Utilities.SetTextBoxValue(txtNomALF, .NomALF, "", True)
            LoadResultsGrid(.AlfResults)
        End With
    End Sub

    Private Sub SaveValues(ByRef Item As structures.struct_CT_ALF)
        'Nothing to save
    End Sub

    Private Sub SaveControlValues()

        gcNomProc.Add("ucCTALF:SaveControlValues")

        On Error GoTo GestError

        SaveValues(m_DummyData)
        ' Stores the working copy under the plan entry's test type.
        m_MyData.SaveTest(PlanTest.testtype, m_DummyData)

        GoTo Salida

GestError:
        nGestError = Utilities.GestError(False)
        If nGestError = 1 Then
            Resume
        ElseIf nGestError = 2 Then
            Resume Next
        End If

Salida:
        gcNomProc.Remove(gcNomProc.Count)

    End Sub

    Public ReadOnly Property PlanTest() As structures.struct_Testplan
        Get
            ' Looked up again on every read, so it always follows the current PlanTestIndex.
            PlanTest = m_MyData.CT_TestPlan(PlanTestIndex)
        End Get
    End Property

    Public Sub RefreshControlsByProtocol()
        'Implement without protocol implications
    End Sub

End Class

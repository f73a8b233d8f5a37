' Edits one soil resistivity test: its settings (automatic flag, range, voltage, frequency,
' resulting resistivity) and a grid of test points. The working record m_DummyData is filled by
' ResetDummyData from the stored test or the defaults record. UpdateUI and LoadGridTestPoints show
' it, SaveValues and SaveControlValues write the controls back into it and into m_MyData, and Save
' passes m_MyData to Owner. PT_MyData must be set before PlanTestIndex or Init, because PlanTest
' indexes m_MyData.GG_TestPlan. Tests run over TCPProtocol report back through
' DeviceValuesCallback, which replaces the working record but keeps its ordinal key.
Option Compare Text
Option Explicit On

Partial Public Class ucGGSoilResistivity

#Region " Constants "

    ''' <summary>
    ''' Passed through g_fMain's default indexer in btnHelp_Click to get the file shown by
    ''' FrmHelpImage.
    ''' </summary>
    Private Const HELP_IMAGE_FILENAME As String = "Soil resistivity.jpg"

#End Region

#Region "Members"

    ''' <summary>
    ''' False while controls are being refilled; the range combo handler returns early while it is
    ''' False, so refills don't rewrite TestRange.
    ''' </summary>
    Private m_IsLoaded As Boolean
    ''' <summary>
    ''' Chooses CT_TestPlan or GG_TestPlan when a stored test is added or removed, and which
    ''' polarity array CreateDummyTest fills.
    ''' </summary>
    Private m_ModuleID As structures.MODULE_ID

    ''' <summary>
    ''' Whole database shared with the owner form; SaveControlValues writes the working test into it
    ''' and Save hands it to Owner.
    ''' </summary>
    Private m_MyData As MDDatabase.structDatabase

    ''' <summary>
    ''' Working record of the test on screen; all edits go here first and reach m_MyData only
    ''' through SaveTest in SaveControlValues.
    ''' </summary>
    Private m_DummyData As structures.struct_GGSOIL_RESISTIVITY

    ''' <summary>
    ''' Plan index read by PlanTest (GG_TestPlan) and by the tap buttons (CT_TestPlan or
    ''' GG_TestPlan).
    ''' </summary>
    Private m_TestPlanIndex As Integer

    Private m_FormResult As FrmResult

#End Region

#Region " Constructor "
    ''' <summary>
    ''' Every method with the GestError scaffold pushes its name on gcNomProc and pops the last
    ''' entry on exit, so the collection must exist before any of them runs.
    ''' </summary>
    Public Sub New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        If gcNomProc Is Nothing Then gcNomProc = New Collection
    End Sub

#End Region

#Region " Public Properties "

    Friend Property PT_MyData() As MDDatabase.structDatabase
        Get
            Return m_MyData
        End Get
        Set(ByVal value As MDDatabase.structDatabase)
            m_MyData = value
        End Set
    End Property


    ''' <summary>
    ''' Any assignment, even of the same index, reloads the working record and discards edits not
    ''' yet saved into m_MyData.
    ''' </summary>
    Public Property PlanTestIndex() As Integer
        Get
            Return m_TestPlanIndex
        End Get
        Set(ByVal value As Integer)
            ' Cleared for the whole reload so SelectedIndexChanged raised while the combo is
            ' refilled is ignored.
            m_IsLoaded = False
            m_TestPlanIndex = value

            ResetDummyData()

            FillControlValues()

            RefreshControlsByProtocol()

            m_IsLoaded = True
        End Set
    End Property
#End Region

#Region " Messages "

    ''' <summary>
    ''' Holds only the error scaffold; it runs once, on load.
    ''' </summary>
    Private Sub ChangeUserControlMessages()
        gcNomProc.Add("ucGGSoilResistivity:ChangeUserControlMessages", vbNullString, vbNullString, vbNullString)
        ' GestError picks the recovery: 1 retries the failing line, 2 skips it, 0 jumps to the
        ' exit so the name pushed above is still popped.
        On Error GoTo GestError

        ' The normal path jumps over the handler straight to the exit.
        GoTo StartingPoint
GestError:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                GoTo StartingPoint
        End Select
StartingPoint:

        ' Pops the entry this method pushed; each push above needs this matching pop, or gcNomProc
        ' keeps stale names.
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    ''' <summary>
    ''' Holds only the error scaffold; it runs on load and after every user change of the test
    ''' range.
    ''' </summary>
    Private Sub SetUserControlLayout()
        gcNomProc.Add("ucGGSoilResistivity:SetUserControlLayout", vbNullString, vbNullString, vbNullString)
        On Error GoTo GestError

        GoTo StartingPoint
GestError:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                GoTo StartingPoint
        End Select
StartingPoint:

        gcNomProc.Remove(gcNomProc.Count)
    End Sub

#End Region

#Region " Private Voids "

    ''' <summary>
    ''' Shows the working record through UpdateUI, which also rebinds the grid, then runs CheckTap.
    ''' </summary>
    Private Sub FillControlValues()
        gcNomProc.Add("ucGGSoilResistivity:FillControlValues", vbNullString, vbNullString, vbNullString)
        On Error GoTo GestError

        UpdateUI(m_DummyData)

        CheckTap()

        GoTo StartingPoint
GestError:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                GoTo StartingPoint
        End Select
StartingPoint:

        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    ''' <summary>
    ''' Builds a new DataTable on each call and rebinds the grid to it, so cell settings on old rows
    ''' are lost. The column order fixes the indexes used by the CellValueChanged handler and
    ''' EnableProtocolControls: 2 is colLocation, 4 is colVoltage. If TestPoints is Nothing, the
    ''' table has columns but no rows.
    ''' </summary>
    Private Sub LoadGridTestPoints(ByVal TestPoints() As structures.struct_GGSOIL)
        gcNomProc.Add("ucGGSoilResistivity:LoadGridTestPoints", vbNullString, vbNullString, vbNullString)
        On Error GoTo GestError

        '' Fill Gridview tables
        Dim row As DataRow = Nothing
        Dim i As Integer
        Dim state As Integer
        Dim dataTable As New DataTable("GGSOIL_TESTPOINTS")
        Dim imageEvaluated As Bitmap
        Dim imageExecuted As Bitmap

        dataTable.Rows.Clear()

        '' Intestem les columnes
        With dataTable.Columns
            .Clear()
            .Add("colNumber", Type.GetType("System.Int32"))
            ' colExecution and colEvaluated hold Bitmap objects taken from the image lists.
            .Add("colExecution", Type.GetType("System.Object"))
            .Add("colLocation", Type.GetType("System.String"))
            .Add("colDistance", Type.GetType("System.String"))
            .Add("colVoltage", Type.GetType("System.String"))
            .Add("colVMeas", Type.GetType("System.String"))
            .Add("colIMeas", Type.GetType("System.String"))
            .Add("colPhase", Type.GetType("System.String"))
            .Add("colEvaluated", Type.GetType("System.Object"))
        End With

        '' Omplim la taula amb els valors.
        If Not TestPoints Is Nothing Then
            ' Uses the array's own bounds; an empty array made by ReDim(-1) has upper bound -1, so
            ' no rows are added.
            For i = TestPoints.GetLowerBound(0) To TestPoints.GetUpperBound(0)
                row = dataTable.NewRow()
                With TestPoints(i)
                    row.Item("colNumber") = .Number
                    ' The state becomes an image index only when it lies inside imgExecuted; with
                    ' 3 images, a state of 5 or -1 shows image 0.
                    If (.Evaluate.execution >= 0) And (.Evaluate.execution < Me.imgExecuted.Images.Count) Then
                        state = CInt(.Evaluate.execution)
                    Else
                        state = 0
                    End If
                    ' Each row gets its own Bitmap copy, and Tag records the state index the image
                    ' was chosen for.
                    imageExecuted = New Bitmap(Me.imgExecuted.Images.Item(state))
                    imageExecuted.Tag = state
                    row.Item("colExecution") = imageExecuted
                    row.Item("colLocation") = .Location
                    ' Distance is shown with 1 digit in m; the voltages, current and Rho use 3
                    ' digits.
                    row.Item("colDistance") = FormatValue(.Distance, "m", 1, True) ' m
                    row.Item("colVoltage") = FormatValue(.Voltage, "V", 3, True)
                    row.Item("colVMeas") = FormatValue(.VMeas, "V", 3, True)
                    row.Item("colIMeas") = FormatValue(.IMeas, "A", 3, True)
                    ' The colPhase column holds Rho, formatted with the Ω unit.
                    row.Item("colPhase") = FormatValue(.Rho, "Ω", 3, True)
                    ' Same bounds check as for execution, against imgEvaluated; out of range shows
                    ' image 0.
                    If (.Evaluate.evaluated >= 0) And (.Evaluate.evaluated < Me.imgEvaluated.Images.Count) Then
                        state = CInt(.Evaluate.evaluated)
                    Else
                        state = 0
                    End If
                    imageEvaluated = New Bitmap(Me.imgEvaluated.Images.Item(state))
                    imageEvaluated.Tag = state
                    row.Item("colEvaluated") = imageEvaluated
                    dataTable.Rows.Add(row)
                End With
            Next
        End If

        '' Linkem la taula amb el GridTestPoint.
        Me.griTestPoints.DataSource = dataTable

        GoTo StartingPoint
GestError:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                GoTo StartingPoint
        End Select
StartingPoint:

        gcNomProc.Remove(gcNomProc.Count)
    End Sub

#End Region

#Region " Events Testing Criteria "

    ''' <summary>
    ''' Clears m_IsLoaded while translation and layout run, then sets it back so later user changes
    ''' of the range are stored.
    ''' </summary>
    Private Sub EventLoad_ucGGSoilResistivity(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        gcNomProc.Add("ucGGSoilResistivity:EventLoad_ucCTPolarity", vbNullString, vbNullString, vbNullString)
        On Error GoTo GestError

        m_IsLoaded = False

        ' TestRange follows whatever the combo holds at load time and replaces the value set by
        ' the last reset.
        m_DummyData.TestRange = Combos.GetOutputRangeGGSoil(Me.cmbTestRange.SelectedIndex)

        ' Modify the translations
        g_fMain.Translations.TranslateControls(Me.Name, Me)

        SetUserControlLayout()

        ChangeUserControlMessages()

        m_IsLoaded = True

        GoTo StartingPoint
GestError:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                GoTo StartingPoint
        End Select
StartingPoint:

        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    ''' <summary>
    ''' Stores the chosen range in the working record at once, but only after loading has finished.
    ''' </summary>
    Private Sub EventSelectedIndexChanged_cmbTestRange(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTestRange.SelectedIndexChanged
        gcNomProc.Add("ucGGSoilResistivity:EventSelectedIndexChanged_cmbTestRange", vbNullString, vbNullString, vbNullString)
        On Error GoTo GestError

        If Not m_IsLoaded Then GoTo StartingPoint

        ' The sender is always cmbTestRange, the only control this handler is attached to.
        m_DummyData.TestRange = Combos.GetOutputRangeGGSoil(DirectCast(sender, ComboBox).SelectedIndex)

        SetUserControlLayout()

        GoTo StartingPoint
GestError:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                GoTo StartingPoint
        End Select
StartingPoint:

        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    ''' <summary>
    ''' Writes grid edits back into the working record by column index. Row index is taken as array
    ''' index, which holds because LoadGridTestPoints adds rows in array order. Column 2 updates
    ''' Location and column 4 (colVoltage) updates Evaluate.usernote. Any exception is swallowed,
    ''' including the one from a header row index of -1.
    ''' </summary>
    Private Sub EventRowValidated_griTestPoints(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles griTestPoints.CellValueChanged
        Try
            If (m_DummyData.TestPoints Is Nothing) Then
                Exit Sub
            End If

            Dim dataTable As DataTable = CType(griTestPoints.DataSource, Data.DataTable)
            Dim value As Object
            ' ToString turns DBNull from an emptied cell into an empty string before it is stored.
            value = dataTable.Rows(e.RowIndex).Item(e.ColumnIndex).ToString
            If (e.ColumnIndex = 2) Then ' colLocation
                m_DummyData.TestPoints(e.RowIndex).Location = CStr(value)
            ElseIf (e.ColumnIndex = 4) Then ' colVoltage
                m_DummyData.TestPoints(e.RowIndex).Evaluate.usernote = CStr(value)
            End If
        Catch ex As Exception
            ' Miss cell data or name it's not the same that the structure
        End Try
    End Sub

#End Region

#Region " Events Voids "

    ''' <summary>
    ''' Saves the controls first so FillControlValues does not lose unsaved UI edits. It is refused
    ''' while the device level is RUNNING. The new point is appended with number max + 1: existing
    ''' numbers 1, 4, 2 give 5, and an empty list gives 1 because numberPoint starts at 0.
    ''' </summary>
    Private Sub TableAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxAdd.Click
        SaveControlValues()

        Dim i As Integer
        Dim selectedRow As Integer
        Dim numberPoint As Integer

        If IsRunningLevel Then Exit Sub

        If (m_DummyData.TestPoints Is Nothing) Then
            ' An empty array with upper bound -1, so the ReDim below creates element 0.
            ReDim m_DummyData.TestPoints(-1)
        End If

        '' Look for next point.
        For i = m_DummyData.TestPoints.GetLowerBound(0) To m_DummyData.TestPoints.GetUpperBound(0)
            ' Numbers of 0 or below never raise the maximum, since numberPoint starts at 0.
            If (numberPoint < m_DummyData.TestPoints(i).Number) Then
                numberPoint = m_DummyData.TestPoints(i).Number
            End If
        Next

        '' Afegim un punt.
        ReDim Preserve m_DummyData.TestPoints(UBound(m_DummyData.TestPoints) + 1)

        With m_DummyData.TestPoints(UBound(m_DummyData.TestPoints))
            .Number = numberPoint + 1
            .Location = "Point " & CStr(.Number)
        End With

        '' Look for the place for the new point.
        If (Me.griTestPoints.CurrentRow IsNot Nothing) Then
            ' With no current row, selectedRow stays 0 and the grid goes back to the first row.
            selectedRow = Me.griTestPoints.CurrentRow.Index
        End If

        '' Fill Data.
        Me.FillControlValues()

        '' Move to the row for the new point.
        If (selectedRow >= 0) AndAlso (selectedRow < Me.griTestPoints.RowCount) Then
            Me.griTestPoints.FirstDisplayedScrollingRowIndex = selectedRow
            Me.griTestPoints.CurrentCell = Me.griTestPoints.Item(0, selectedRow)
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the array without the current row, keeping the order of the others, then redraws.
    ''' The change stays in the working record until the next save. Grid rows and TestPoints must
    ''' match one to one.
    ''' </summary>
    Private Sub TableRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxRemove.Click
        Dim i As Integer
        Dim c As Integer

        If Me.griTestPoints.Rows.Count = 0 Then Exit Sub

        ' The upper bound of Count - 2 gives one element fewer than the grid: 4 rows give indexes
        ' 0 to 2, 1 row gives an empty array.
        Dim TestPoints(Me.griTestPoints.Rows.Count - 2) As structures.struct_GGSOIL

        For i = 0 To Me.griTestPoints.Rows.Count - 1
            If (i <> Me.griTestPoints.CurrentRow.Index) Then
                TestPoints(c) = m_DummyData.TestPoints(i)
                c = c + 1
            End If
        Next

        m_DummyData.TestPoints = TestPoints.Clone

        FillControlValues()

    End Sub

    ''' <summary>
    ''' After OK in the warning box, replaces the current point with a blank structure that keeps
    ''' only its Number, then redraws. Errors, such as no current row or no test points, are
    ''' swallowed.
    ''' </summary>
    Private Sub ctxClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxClear.Click
        Try
            If (Me.griTestPoints.CurrentRow.Index >= 0) _
                AndAlso (Me.griTestPoints.CurrentRow.Index < m_DummyData.TestPoints.Length) Then

                '' If user wants to remove de test point
                If (MessageBox.Show(g_fMain.Translations.GetString("messageBox(5)", ""), g_fMain.Translations.GetString("messageBoxWarningCaption", ""), MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = DialogResult.OK) Then
                    ' The number is carried over so numbering and the next number chosen by
                    ' TableAdd stay the same.
                    Dim num As Integer = m_DummyData.TestPoints(Me.griTestPoints.CurrentRow.Index).Number
                    m_DummyData.TestPoints(Me.griTestPoints.CurrentRow.Index) = New structures.struct_GGSOIL
                    m_DummyData.TestPoints(Me.griTestPoints.CurrentRow.Index).Number = num
                    ' Actualitzem les dades a la UI
                    UpdateUI(m_DummyData)
                End If
            End If
        Catch ex As System.Exception
            ' Miss cell data or the structure name it's not the same that the gridview
        End Try
    End Sub

    ''' <summary>
    ''' Opens FrmEvaluation on the current point's Evaluate and writes the result back on OK. It
    ''' redraws, saves only when the test is already stored (OrdinalKey &gt; 0), then restores the
    ''' grid position.
    ''' </summary>
    Private Sub ctxEvaluate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxEvaluate.Click
        Dim Evaluation As FrmEvaluation
        Dim selectedRow As Integer
        Try
            If (Me.griTestPoints.CurrentRow.Index >= 0) _
            AndAlso (Me.griTestPoints.CurrentRow.Index < m_DummyData.TestPoints.Length) Then
                Evaluation = New FrmEvaluation
                Evaluation.Evaluation = m_DummyData.TestPoints(Me.griTestPoints.CurrentRow.Index).Evaluate
                If (Evaluation.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                    m_DummyData.TestPoints(Me.griTestPoints.CurrentRow.Index).Evaluate = Evaluation.Evaluation

                    '' Look for the place.
                    If (Me.griTestPoints.CurrentRow IsNot Nothing) Then
                        ' Read before UpdateUI, because rebinding the grid resets the current row.
                        selectedRow = Me.griTestPoints.CurrentRow.Index
                    End If

                    UpdateUI(m_DummyData)

                    '' Save Data.
                    If m_DummyData.OrdinalKey > 0 Then Save()

                    '' Move to the row.
                    If (selectedRow >= 0) AndAlso (selectedRow < Me.griTestPoints.RowCount) Then
                        ' Scrolls first, then sets the current cell in column 0 of that row.
                        Me.griTestPoints.FirstDisplayedScrollingRowIndex = selectedRow
                        Me.griTestPoints.CurrentCell = Me.griTestPoints.Item(0, selectedRow)
                    End If

                End If
            End If
        Catch ex As System.Exception
            ' Miss cell data or the structure name it's not the same that the gridview
        End Try
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        gcNomProc.Add("ucGGSoilResistivity:btnHelp_Click", vbNullString, vbNullString, vbNullString)
        On Error GoTo GestError

        Dim f As New FrmHelpImage
        f.Filename = g_fMain(HELP_IMAGE_FILENAME)
        f.ShowDialog()

        GoTo StartingPoint
GestError:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                GoTo StartingPoint
        End Select
StartingPoint:

        gcNomProc.Remove(gcNomProc.Count)
    End Sub

#End Region

#Region " Properties "

    Public Property Owner() As FrmResult
        Get
            Return m_FormResult
        End Get
        Set(ByVal value As FrmResult)
            m_FormResult = value
        End Set
    End Property

#End Region

#Region " Init "

    ''' <summary>
    ''' FormParent must be a FrmResult or CType throws. m_MyData and PlanTestIndex must already be
    ''' set, because ResetDummyData reads PlanTest.
    ''' </summary>
    Public Sub Init(ByVal FormParent As Object)

        Me.Owner = CType(FormParent, FrmResult)
        ResetDummyData()
    End Sub

    ''' <summary>
    ''' With a stored key, loads the plan's first stored test from m_MyData. With none, starts from
    ''' the defaults record, which SaveValues keeps updated with the last settings used.
    ''' </summary>
    Private Sub ResetDummyData()
        If (PlanTest.OrdinalKey.Length > 0) Then
            m_DummyData = CType(m_MyData.GetTest(PlanTest.testtype, PlanTest.OrdinalKey(0)), structures.struct_GGSOIL_RESISTIVITY).Clone
        Else
            m_DummyData = CType(defaults.def_GGSOILRESISTIVITY.Clone, structures.struct_GGSOIL_RESISTIVITY)
        End If
    End Sub

#End Region

#Region " Save & Load values "

    ''' <summary>
    ''' Branches on whether the plan has a stored test; both branches are empty, so calls to it
    ''' leave the controls as they are.
    ''' </summary>
    Public Sub CheckTap()
        If PlanTest.OrdinalKey.Length > 0 Then
        Else
        End If
    End Sub

    ''' <summary>
    ''' The controls are written into m_MyData first, so the owner receives the current values.
    ''' </summary>
    Public Sub Save()
        SaveControlValues()
        Owner.Save(m_MyData)
    End Sub

    ''' <summary>
    ''' Same order as Save, but the owner's SaveOnlyCurrentChange gets m_MyData.
    ''' </summary>
    Public Sub SaveOnlyCurrentChange()
        SaveControlValues()
        Owner.SaveOnlyCurrentChange(m_MyData)
    End Sub


    ''' <summary>
    ''' Only reads Item. The combo items are reloaded on every call; the range handler ignores the
    ''' resulting index changes only while m_IsLoaded is False.
    ''' </summary>
    Private Sub UpdateUI(ByRef Item As structures.struct_GGSOIL_RESISTIVITY)
        Me.chkAuto.Checked = Item.AutomaticTest

        Combos.LoadComboGGSoilRange(Me.cmbTestRange)
        Combos.SetComboIndexGGSoilRange(Me.cmbTestRange, Item.TestRange)

        SetTextBoxValue(Me.txtTestVoltage, Item.TestVoltage, "V", False)

        SetTextBoxValue(Me.txtFrequency, Item.TestFrequency, "Hz", False)

        SetTextBoxValue(Me.txtResSoilResistivity, Item.ResResistivity, "Ω", True)

        LoadGridTestPoints(Item.TestPoints)
    End Sub

    ''' <summary>
    ''' Reads the controls into Item. It then copies range, voltage, frequency and the automatic
    ''' flag to every GG_SoilResistivity record and to the defaults record, so all stored soil tests
    ''' and new ones share them; ResResistivity is not copied. If the loop throws, for example
    ''' because GG_SoilResistivity is Nothing, the defaults are skipped and the error is swallowed.
    ''' </summary>
    Private Sub SaveValues(ByRef Item As structures.struct_GGSOIL_RESISTIVITY)

        Item.AutomaticTest = chkAuto.Checked
        Item.TestRange = Combos.GetOutputRangeGGSoil(Me.cmbTestRange.SelectedIndex)
        Item.TestVoltage = txtTestVoltage.PT_TxtValue
        Item.TestFrequency = txtFrequency.PT_TxtValue
        Item.ResResistivity = txtResSoilResistivity.PT_TxtValue

        Try
            ' default values
            Dim i As Integer
            For i = m_MyData.GG_SoilResistivity.GetLowerBound(0) To m_MyData.GG_SoilResistivity.GetUpperBound(0)
                With m_MyData.GG_SoilResistivity(i)
                    .TestRange = Item.TestRange
                    .TestVoltage = Item.TestVoltage
                    .TestFrequency = Item.TestFrequency
                    .AutomaticTest = Item.AutomaticTest
                End With
            Next
            ' -- Update defaults for new tap --
            defaults.def_GGSOILRESISTIVITY.TestRange = Item.TestRange
            defaults.def_GGSOILRESISTIVITY.TestVoltage = Item.TestVoltage
            defaults.def_GGSOILRESISTIVITY.TestFrequency = Item.TestFrequency
            defaults.def_GGSOILRESISTIVITY.AutomaticTest = Item.AutomaticTest
            '' --------------------------------
        Catch e As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The order matters: the controls go into the working record first, then SaveTest stores it in
    ''' m_MyData under the plan's test type.
    ''' </summary>
    Private Sub SaveControlValues()
        gcNomProc.Add("ucGGSoilResistivity:SaveControlValues", vbNullString, vbNullString, vbNullString)
        On Error GoTo GestError

        SaveValues(m_DummyData)

        m_MyData.SaveTest(PlanTest.testtype, m_DummyData)

        GoTo StartingPoint
GestError:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                GoTo StartingPoint
        End Select
StartingPoint:

        gcNomProc.Remove(gcNomProc.Count)

    End Sub
#End Region

#Region " Private Sub "

    ''' <summary>
    ''' Has no Handles clause here; DeviceValuesCallback calls it. It acts only when the plan has no
    ''' stored test yet.
    ''' </summary>
    Private Sub btnAddTap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If PlanTest.OrdinalKey.Length > 0 Then
            Exit Sub
        End If

        If m_ModuleID = structures.MODULE_ID.CT_POLARITY_BY_IMPULSES Then
            Dim obj As Object
            ' Boxed into obj, so whatever AddTestNoTap leaves in the box is copied back into the
            ' working record.
            obj = m_DummyData
            ' The test is added to CT_TestPlan only for CT_POLARITY_BY_IMPULSES; every other
            ' module value uses GG_TestPlan.
            m_MyData.AddTestNoTap(m_MyData.CT_TestPlan(PlanTestIndex), obj)
            m_DummyData = CType(obj, structures.struct_GGSOIL_RESISTIVITY)
        Else
            Dim obj As Object
            obj = m_DummyData
            m_MyData.AddTestNoTap(m_MyData.GG_TestPlan(PlanTestIndex), obj)
            m_DummyData = CType(obj, structures.struct_GGSOIL_RESISTIVITY)
        End If

        ' Save then writes the controls and passes the database to the owner.
        CheckTap()
        Save()
    End Sub

    ''' <summary>
    ''' Removes the plan's stored test, reloads the working record through ResetDummyData, redraws
    ''' and saves.
    ''' </summary>
    Private Sub btnRemoveTap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If m_ModuleID = structures.MODULE_ID.CT_POLARITY_BY_IMPULSES Then
            m_MyData.RemoveTestNoTap(m_MyData.CT_TestPlan(PlanTestIndex))
        Else
            m_MyData.RemoveTestNoTap(m_MyData.GG_TestPlan(PlanTestIndex))
        End If
        ResetDummyData()
        FillControlValues()
        Save()
    End Sub


    ''' <summary>
    ''' Marks the current point OK_ in the working record only; it reaches m_MyData at the next
    ''' SaveControlValues.
    ''' </summary>
    Private Sub btnPass_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If (Me.griTestPoints.CurrentRow.Index >= 0) _
            AndAlso (Me.griTestPoints.CurrentRow.Index < m_DummyData.TestPoints.Length) Then

            m_DummyData.TestPoints(Me.griTestPoints.CurrentRow.Index).Evaluate.evaluated = structures.EVALUATED_.OK_

            Dim selectedRow As Integer
            If (Me.griTestPoints.CurrentRow IsNot Nothing) Then
                selectedRow = Me.griTestPoints.CurrentRow.Index
            End If

            UpdateUI(m_DummyData)

            '' Move to the row.
            If (selectedRow >= 0) AndAlso (selectedRow < Me.griTestPoints.RowCount) Then
                Me.griTestPoints.FirstDisplayedScrollingRowIndex = selectedRow
                Me.griTestPoints.CurrentCell = Me.griTestPoints.Item(0, selectedRow)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Marks the current point KO_ in the working record only, then redraws and restores the
    ''' selected row.
    ''' </summary>
    Private Sub btnFail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If (Me.griTestPoints.CurrentRow.Index >= 0) _
            AndAlso (Me.griTestPoints.CurrentRow.Index < m_DummyData.TestPoints.Length) Then

            m_DummyData.TestPoints(Me.griTestPoints.CurrentRow.Index).Evaluate.evaluated = structures.EVALUATED_.KO_

            Dim selectedRow As Integer
            If (Me.griTestPoints.CurrentRow IsNot Nothing) Then
                selectedRow = Me.griTestPoints.CurrentRow.Index
            End If

            UpdateUI(m_DummyData)

            '' Move to the row.
            If (selectedRow >= 0) AndAlso (selectedRow < Me.griTestPoints.RowCount) Then
                Me.griTestPoints.FirstDisplayedScrollingRowIndex = selectedRow
                Me.griTestPoints.CurrentCell = Me.griTestPoints.Item(0, selectedRow)
            End If

        End If
    End Sub

    ' DUMMY
    Private Function CreateDummyTest() As MDDatabase.structDatabase
        ' Builds a separate database holding only the working test: CT_Polarity with the CT
        ' header, or VT_Polarity with the VT header, chosen by module. For other modules no test
        ' array is filled. It also sets the working record's OrdinalKey. On an exception it
        ' reports the error and returns the structure's default value.
        Try
            Dim dummy As MDDatabase.structDatabase = Nothing

            ' Dummy test has only one test
            m_DummyData.OrdinalKey = dummy.GenerateOrdinalKey()

            If (m_ModuleID = structures.MODULE_ID.CT_POLARITY_BY_IMPULSES) Then
                ReDim dummy.CT_Polarity(0)
                dummy.CT_Polarity.SetValue(m_DummyData, 0)
                dummy.CT_Header = m_MyData.CT_Header
            ElseIf (m_ModuleID = structures.MODULE_ID.VT_POLARITY_BY_IMPULSES) Then
                ReDim dummy.VT_Polarity(0)
                dummy.VT_Polarity.SetValue(m_DummyData, 0)
                dummy.VT_Header = m_MyData.VT_Header
            End If

            Return dummy
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Function

#End Region

#Region " Dongle control "

    ''' <summary>
    ''' Always reads GG_TestPlan, whatever m_ModuleID holds.
    ''' </summary>
    Public ReadOnly Property PlanTest() As structures.struct_Testplan
        Get
            Return m_MyData.GG_TestPlan(PlanTestIndex)
        End Get
    End Property

    ''' <summary>
    ''' True only at device level RUNNING; TableAdd refuses to add points then.
    ''' </summary>
    Public ReadOnly Property IsRunningLevel() As Boolean
        Get
            Return (g_fMain.TCPProtocol.Device.Level = ProtocolEnums.DeviceLevel.RUNNING)
        End Get
    End Property

    ''' <summary>
    ''' Actualitzem la UI amb les dades a fer servir
    ''' </summary>
    ''' <remarks></remarks>
    Public Shadows Sub Refresh()
        ' Controls are reloaded from m_DummyData before repainting. Shadows: the framework's own
        ' refreshes (under Mono, of every child when a modal box opens) only repaint.
        UpdateUI(m_DummyData)
        ' The controls are reloaded before the base repaint.
        MyBase.Refresh()
    End Sub

    ''' <summary>
    ''' Actualitzem els controls segons l'estat del protocol
    ''' </summary>
    ''' <remarks>Aixo es pot donar al crear el component des del Parent o un cop que ja estem dins el Panel.Hide()</remarks>
    Public Sub RefreshControlsByProtocol()
        ' In local mode the controls are always enabled. In remote mode: IDLE enables them,
        ' NOT_CONNECTED leaves them as they are, RUNTEST disables them but enables the test
        ' voltage box at level RUNNING, and STOPTEST changes nothing. Errors go to
        ' ManageInternalError.
        Try
            If (Not g_fMain.RemoteControl) Then
                EnableProtocolControls(True)
                CheckTap()
                Exit Sub
            End If

            Select Case g_fMain.TCPProtocol.Device.State
                Case ProtocolEnums.DeviceState.IDLE '' We are stopped
                    EnableProtocolControls(True)
                    CheckTap()
                    Exit Select
                Case ProtocolEnums.DeviceState.NOT_CONNECTED '' We are not connected
                    CheckTap()
                    Exit Select
                Case ProtocolEnums.DeviceState.RUNTEST '' Runninng the test
                    EnableProtocolControls(False)
                    Select Case g_fMain.TCPProtocol.Device.Level
                        Case ProtocolEnums.DeviceLevel.START
                        Case ProtocolEnums.DeviceLevel.RUNNING
                            Me.txtTestVoltage.Enabled = True
                        Case ProtocolEnums.DeviceLevel.RUNTEST
                        Case ProtocolEnums.DeviceLevel.TEST
                        Case ProtocolEnums.DeviceLevel.TYPE
                    End Select
                    Exit Select
                Case ProtocolEnums.DeviceState.STOPTEST
            End Select
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Toggles the settings group box. In the grid, only column 2 (Location) and column 4
    ''' (usernote) follow enable; columns 0, 1, 3 and 5 stay read-only, and later columns are left
    ''' untouched. This applies only to rows present at the call.
    ''' </summary>
    Private Sub EnableProtocolControls(ByVal enable As Boolean)
        Try
            gboTestValues.Enabled = enable

            Dim row As DataGridViewRow
            For Each row In Me.griTestPoints.Rows
                row.Cells(0).ReadOnly = True
                row.Cells(1).ReadOnly = True
                row.Cells(2).ReadOnly = Not enable
                row.Cells(3).ReadOnly = True
                row.Cells(4).ReadOnly = Not enable
                row.Cells(5).ReadOnly = True
            Next

            ' Disabling stops here, once the cells are locked.
            If Not enable Then
                Exit Sub
            End If


            '' Move to the row.
            If (Me.griTestPoints.CurrentRow IsNot Nothing) Then
                Dim selectedRow As Integer = -1
                selectedRow = Me.griTestPoints.CurrentRow.Index
            End If

        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Saves first so the dummy database is built from the current settings. The test starts only
    ''' when the device is IDLE and a grid row is selected. The row index goes to the device as the
    ''' point index, results come back to DeviceValuesCallback, and the controls are locked.
    ''' </summary>
    Private Sub StartTest()
        Try
            SaveControlValues()

            Dim dummy As MDDatabase.structDatabase = m_MyData.CreateDummyTest(PlanTest.testtype, m_DummyData)

            If g_fMain.TCPProtocol.Device.State = ProtocolEnums.DeviceState.IDLE Then
                If (Me.griTestPoints.CurrentRow Is Nothing) Then
                    MessageBox.Show(g_fMain.Translations.GetString("messageBox(6)", ""), g_fMain.Translations.GetString("messageBoxWarningCaption", ""), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
                g_fMain.TCPProtocol.StartTestWithIndex(dummy, m_DummyData.OrdinalKey, PlanTest.testtype, AddressOf DeviceValuesCallback, Me.griTestPoints.CurrentRow.Index, 0)
                EnableProtocolControls(False)
            End If
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Acts only at level RUNNING; the controls are locked after the stop request.
    ''' </summary>
    Private Sub StopTest()
        If g_fMain.TCPProtocol.Device.Level = ProtocolEnums.DeviceLevel.RUNNING Then
            g_fMain.TCPProtocol.StopTestPlan()
            EnableProtocolControls(False)
        End If
    End Sub

    ''' <summary>
    ''' Clears m_IsLoaded while it replaces the working record with the first test of the plan's
    ''' type in the device's database.
    ''' </summary>
    Private Sub DeviceValuesCallback(ByVal Database As STSPrint.MDDatabase.structDatabase, ByVal responceGetMeasure As ProtocolEnums.ResponseValueGetMeasure, ByVal KeepValueEnable As Boolean)
        m_IsLoaded = False
        Dim CurrentKey As Integer
        ' The previous key is kept and put back after the copy, so the device data stays linked to
        ' the stored test.
        CurrentKey = m_DummyData.OrdinalKey

        m_DummyData = Database.GetFirstTest(PlanTest.testtype)
        m_DummyData.OrdinalKey = CurrentKey
        UpdateUI(m_DummyData)

        ' Highlight = Start calculating
        If (responceGetMeasure = ProtocolEnums.ResponseValueGetMeasure.HighLight) Then
            ' Call Prepare Data
            If PlanTest.OrdinalKey.Length = 0 Then
                ' With no stored test yet, one is created first; btnAddTap_Click also saves.
                ' Responses other than HighLight only refresh the screen.
                btnAddTap_Click(Nothing, Nothing)
            Else
                Save()
            End If
        End If

        m_IsLoaded = True
    End Sub
#End Region

    ''' <summary>
    ''' Delegates to StartTest, which does all the checks on device state and selection.
    ''' </summary>
    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        StartTest()
    End Sub

    ''' <summary>
    ''' Delegates to StopTest, which acts only at device level RUNNING.
    ''' </summary>
    Private Sub btnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        StopTest()
    End Sub

    Private Sub gboTestValues_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gboTestValues.Enter

    End Sub
End Class

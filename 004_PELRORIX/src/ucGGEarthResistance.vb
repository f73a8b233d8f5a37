' Edits one earth-resistance test through a working copy (m_DummyData) of a record held in the
' shared database m_MyData, showing it in text boxes, combos, a test-point grid and a chart.
' Setting PlanTestIndex reloads that copy from the selected plan or from the defaults and redraws
' everything. UpdateUI pushes the copy into the controls and SaveValues pulls control values back
' into it. SaveControlValues then writes it into m_MyData, and Save passes m_MyData to the owning
' FrmResult. m_IsLoaded is cleared while code fills the controls, so change handlers ignore those
' changes. Device runs go out through the TCP protocol and come back in DeviceValuesCallback,
' which replaces the working copy with the measured test.
Option Compare Text

Imports STSPrint.MDDatabase
Imports STSPrint
Imports STSPrint.structures

Public Class ucGGEarthResistance

#Region " Declarations "

    ''' <summary>
    ''' Cleared while code writes the controls and set again afterwards; the cmbTestRange and
    ''' cmbGraphYAxis handlers return at once while it is False, so programmatic fills never feed
    ''' back into m_DummyData.
    ''' </summary>
    Private m_IsLoaded As Boolean
    ''' <summary>
    ''' Compared with MODULE_ID values to choose which plan list or database header is used when
    ''' adding or removing a tap and when building a dummy test.
    ''' </summary>
    Private m_ModuleID As MODULE_ID
    ''' <summary>
    ''' This variable contains the test database.
    ''' </summary>
    Private m_MyData As structDatabase
    ''' <summary>
    ''' This variable is used to save the control value and express when is update the UI.
    ''' </summary>
    Private m_DummyData As STSPrint.structures.struct_GGEARTH_RESISTANCE
    ''' <summary>
    ''' This variable contains the index of the selected test plan.
    ''' </summary>
    Private m_TestPlanIndex As Integer
    ''' <summary>
    ''' This variable is used to give a methods call to FrmResult for save the data.
    ''' </summary>
    Private m_FormResult As FrmResult

#End Region

    ''' <summary>
    ''' Creates the global procedure-name stack if needed, because each error-handled method below
    ''' pushes its name onto it on entry and pops it on exit.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        If gcNomProc Is Nothing Then
            gcNomProc = New Collection
        End If
    End Sub

#Region " Property "

    ''' <summary>
    ''' Shared test database. PlanTest reads GG_TestPlan from it, so it must be set before
    ''' PlanTestIndex or Init is used.
    ''' </summary>
    Friend Property PT_MyData() As structDatabase
        Get
            Return m_MyData
        End Get
        Set(ByVal Value As structDatabase)
            m_MyData = Value
        End Set
    End Property

    Public Property PlanTestIndex() As Integer
        Get
            Return m_TestPlanIndex
        End Get
        Set(ByVal Value As Integer)
            ' The order matters here. Change handlers are disarmed first, then the working copy is
            ' reloaded for the new plan and drawn, then enabled to match the device state, and
            ' only then re-armed.
            m_IsLoaded = False
            m_TestPlanIndex = Value
            ResetDummyData()
            FillControlValues()
            RefreshControlsByProtocol()
            m_IsLoaded = True
        End Set
    End Property

#End Region

#Region " Methods "

#Region " Support methods "

    ''' <summary>
    ''' This methods is used to change the language of messages displayed of the user control.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ChangeUserControlMessages()
        Const C_PROC As String = "ucGGSoilResistivity:ChangeUserControlMessages"
        gcNomProc.Add(C_PROC)

On Error GoTo ERR_ChangeUserControlMessages

        GoTo EXT_ChangeUserControlMessages

' GestError's result picks the recovery. 1 retries the failing statement with Resume, 2 goes on
' after it with Resume Next, and 0 jumps to the exit label. Any other value falls through to the
' exit label as well. The other On Error handlers in this class follow the same scheme.
ERR_ChangeUserControlMessages:
        nGestError = Utilities.GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                GoTo EXT_ChangeUserControlMessages
        End Select

EXT_ChangeUserControlMessages:
        ' Pops the name pushed on entry: the Collection is 1-based, so index Count is the last
        ' item added. Every path, including errors, reaches this label, which keeps the stack
        ' balanced.
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    ''' <summary>
    ''' This method is used to change the user control layout.
    ''' </summary>
    Private Sub SetUserControlLayout()
        Const C_PROC As String = "ucGGSoilResistivity:SetUserControlLayout"
        gcNomProc.Add(C_PROC)

On Error GoTo ERR_SetUserControlLayout

        GoTo EXT_SetUserControlLayout

ERR_SetUserControlLayout:
        nGestError = Utilities.GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                GoTo EXT_SetUserControlLayout
        End Select

EXT_SetUserControlLayout:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    ''' <summary>
    ''' This methods is used to fill the control value based on the selected test plan.
    ''' </summary>
    Private Sub FillControlValues()
        Const C_PROC As String = "ucGGSoilResistivity:FillControlValues"
        gcNomProc.Add(C_PROC)

On Error GoTo ERR_FillControlValues

        ' The controls are always redrawn from the working copy, never straight from the database.
        UpdateUI(m_DummyData)
        CheckTap()
        GoTo EXT_FillControlValues

ERR_FillControlValues:
        nGestError = Utilities.GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                GoTo EXT_FillControlValues
        End Select

EXT_FillControlValues:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    ''' <summary>
    ''' This methods is used to load the rows into the griTestPoints.
    ''' </summary>
    ''' <param name="TestPoints"></param>
    ''' <remarks></remarks>
    Private Sub LoadGridTestPoints(ByVal TestPoints() As STSPrint.structures.struct_GGEARTH)
        ' A new DataTable is built on every call and bound in place of the old one. Other handlers
        ' use the grid's current row index directly as an index into m_DummyData.TestPoints, so
        ' rows are added in array order.
        Const C_PROC As String = "ucGGEarthResistance:LoadGridTestPoints"
        gcNomProc.Add(C_PROC)

On Error GoTo ERR_LoadGridTestPoints

        Dim k As Integer
        Dim nImageIndex As Integer
        Dim dtbData As DataTable
        Dim DataRow As DataRow = Nothing
        Dim imgExecutedCopy As Bitmap
        Dim imgEvaluatedCopy As Bitmap

        ' Create datatable and its columns
        dtbData = New DataTable("GGEARTH_TESTPOINTS")
        dtbData.Rows.Clear()
        With dtbData.Columns
            .Clear()
            ' EnableProtocolControls sets ReadOnly on grid cells 0 to 5 by position, so this
            ' column order matters if the grid takes its columns from this table.
            .Add("colNumber", Type.GetType("System.Int32"))
            .Add("colExecution", Type.GetType("System.Object"))
            .Add("colDistance", Type.GetType("System.String"))
            .Add("colFrequency", Type.GetType("System.Object"))
            .Add("colVMeas", Type.GetType("System.String"))
            .Add("colIMeas", Type.GetType("System.String"))
            .Add("colPhi", Type.GetType("System.String"))
            .Add("colZ", Type.GetType("System.String"))
            .Add("colR", Type.GetType("System.String"))
            .Add("colEvaluated", Type.GetType("System.Object"))

        End With
        ' A Nothing array leaves the table with columns but no rows. Binding it still replaces the
        ' old rows, so the grid ends up empty.
        If Not TestPoints Is Nothing Then
            For k = TestPoints.GetLowerBound(0) To TestPoints.GetUpperBound(0)

                ' Create a new row using the schema of the datatable
                DataRow = dtbData.NewRow()

                ' Populate the DataRow object with data
                With TestPoints(k)
                    DataRow.Item("colNumber") = .Number

                    ' The execution state picks the image by its integer value. A value below 0 or
                    ' not below the image count falls back to image 0. For example, execution = 5
                    ' with 3 images in imgExecuted shows image 0.
                    If CType(.Evaluate.execution, Integer) >= 0 And CType(.Evaluate.execution, Integer) < imgExecuted.Images.Count Then
                        nImageIndex = .Evaluate.execution
                    Else
                        nImageIndex = 0
                    End If
                    ' Each row gets its own Bitmap copy of the list image, and the chosen index is
                    ' kept in its Tag.
                    imgExecutedCopy = New Bitmap(imgExecuted.Images.Item(nImageIndex))
                    imgExecutedCopy.Tag = nImageIndex
                    DataRow.Item("colExecution") = imgExecutedCopy

                    DataRow.Item("colDistance") = Utilities.FormatValue(.Distance, "m", 1, True)
                    DataRow.Item("colFrequency") = Utilities.FormatValue(.Frequency, "Hz", 1, True)
                    DataRow.Item("colVMeas") = Utilities.FormatValue(.VMeas, "V", 3, True)
                    DataRow.Item("colIMeas") = Utilities.FormatValue(.IMeas, "A", 3, True)
                    DataRow.Item("colPhi") = Utilities.FormatValue(.IPhase, "°", 3, True)
                    DataRow.Item("colZ") = Utilities.FormatValue(.Z, "Ω", 3, True)
                    DataRow.Item("colR") = Utilities.FormatValue(.R, "Ω", 3, True)

                    ' Same range check as for the execution image, applied to the evaluated state
                    ' and the imgEvaluated list.
                    If CType(.Evaluate.evaluated, Integer) >= 0 And CType(.Evaluate.evaluated, Integer) < imgEvaluated.Images.Count Then
                        nImageIndex = .Evaluate.evaluated
                    Else
                        nImageIndex = 0
                    End If
                    imgEvaluatedCopy = New Bitmap(imgEvaluated.Images.Item(nImageIndex))
                    imgEvaluatedCopy.Tag = nImageIndex
                    DataRow.Item("colEvaluated") = imgEvaluatedCopy
                    dtbData.Rows.Add(DataRow)
                End With

            Next
        End If

        ' Rebinding replaces every row, so any selection has to be restored by the caller (see
        ' TableAdd_Click and ctxEvaluate_Click).
        griTestPoints.DataSource = dtbData
        GoTo EXT_LoadGridTestPoints

ERR_LoadGridTestPoints:
        nGestError = Utilities.GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                GoTo EXT_LoadGridTestPoints
        End Select

EXT_LoadGridTestPoints:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

#End Region

#Region " Event Handle Methods "

    ''' <summary>
    ''' This method is involved when the user control is load.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub EventLoad_ucGGSoilResistivity(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Const C_PROC As String = "ucGGSoilResistivity:EventLoad_ucCTPolarity"
        gcNomProc.Add(C_PROC)

On Error GoTo ERR_EventLoad_ucGGSoilResistivity

        ' Disarmed for the whole load, so translation and layout changes that touch the combos do
        ' not run the change handlers.
        m_IsLoaded = False

        ' Seeds the working copy's range from whatever index the range combo holds before the
        ' control is shown.
        m_DummyData.TestRange = GetOutputRangeGGEarth(cmbTestRange.SelectedIndex)

        ' Translate control
        g_fMain.Translations.TranslateControls(Me.Name, Me)

        SetUserControlLayout()
        ChangeUserControlMessages()
        m_IsLoaded = True
        GoTo EXT_EventLoad_ucGGSoilResistivity

ERR_EventLoad_ucGGSoilResistivity:
        nGestError = Utilities.GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                GoTo EXT_EventLoad_ucGGSoilResistivity
        End Select

EXT_EventLoad_ucGGSoilResistivity:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    Private Sub EventSelectedIndexChanged_cmbTestRange(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTestRange.SelectedIndexChanged
        Const C_PROC As String = "ucGGSoilResistivity:EventSelectedIndexChanged_cmbTestRange"
        gcNomProc.Add(C_PROC)

On Error GoTo ERR_EventSelectedIndexChanged_chkStepCompensation
        ' Ignores index changes made by code during loading or UpdateUI; only user changes reach
        ' the working copy.
        If Not m_IsLoaded Then
            GoTo EXT_EventSelectedIndexChanged_chkStepCompensation
        End If

        ' Only the range is stored here. The other control values reach m_DummyData at the next
        ' SaveValues.
        m_DummyData.TestRange = GetOutputRangeGGEarth(DirectCast(sender, ComboBox).SelectedIndex)
        SetUserControlLayout()
        GoTo EXT_EventSelectedIndexChanged_chkStepCompensation

ERR_EventSelectedIndexChanged_chkStepCompensation:
        nGestError = Utilities.GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                GoTo EXT_EventSelectedIndexChanged_chkStepCompensation
        End Select

EXT_EventSelectedIndexChanged_chkStepCompensation:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    ''' <summary>
    ''' This method is involved when the popup menu is selected on the "Add" option.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub TableAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxAdd.Click
        ' Captures the current control values into the working copy and the database first, so the
        ' redraw below does not discard unsaved edits. This happens even when the device is
        ' running and no point is added.
        SaveControlValues()
        If IsRunningLevel Then
            Exit Sub
        End If

        ' An empty array lets the bounds-based loop and UBound work. On an empty array
        ' GetUpperBound(0) is -1, so the loop does not run.
        If m_DummyData.TestPoints Is Nothing Then m_DummyData.TestPoints = New STSPrint.structures.struct_GGEARTH() {}

        Dim k As Integer
        Dim Index As Integer
        Dim NewNumber As Integer
        ' The new point number is one more than the largest existing Number, and 1 when the list
        ' is empty. For example, numbers 1, 4 and 2 give 5. Because NewNumber starts at 0, zero or
        ' negative numbers never raise it.
        For k = m_DummyData.TestPoints.GetLowerBound(0) To m_DummyData.TestPoints.GetUpperBound(0)
            If NewNumber < m_DummyData.TestPoints(k).Number Then
                NewNumber = m_DummyData.TestPoints(k).Number
            End If
        Next
        ' Grows the array by one and keeps the existing points. The new element keeps default
        ' values except for its Number. For example, with an empty array UBound is -1, so the
        ' array becomes element 0 with Number 1.
        ReDim Preserve m_DummyData.TestPoints(UBound(m_DummyData.TestPoints) + 1)
        m_DummyData.TestPoints(UBound(m_DummyData.TestPoints)).Number = NewNumber + 1

        ' The row index is read before FillControlValues rebinds the grid, so the same row can be
        ' scrolled to and selected again afterwards. With no current row it stays 0.
        If griTestPoints.CurrentRow IsNot Nothing Then
            Index = griTestPoints.CurrentRow.Index
        End If
        FillControlValues()
        If Index >= 0 AndAlso Index < griTestPoints.RowCount Then
            griTestPoints.FirstDisplayedScrollingRowIndex = Index
            griTestPoints.CurrentCell = griTestPoints.Item(0, Index)
        End If
    End Sub

    ''' <summary>
    ''' This method is involved when the popup menu is selected on the "Remove" option.
    ''' </summary>
    ''' <param name="sender">Contains a reference to the control/object that raised the event.</param>
    ''' <param name="e">Contains the event data.</param>
    ''' <remarks></remarks>
    Private Sub TableRemove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxRemove.Click
        ' Builds a new array one shorter than the grid and copies every point except the one at
        ' the current row. For example, 3 rows with row 1 selected keep points 0 and 2 as l(0) and
        ' l(1). With a single row, ReDim l(-1) gives an empty array.
        If griTestPoints.Rows.Count = 0 Then Exit Sub

        Dim j As Integer
        Dim k As Integer
        Dim l() As struct_GGEARTH

        ReDim l(griTestPoints.Rows.Count - 1 - 1)

        For j = 0 To griTestPoints.Rows.Count - 1
            If j <> griTestPoints.CurrentRow.Index Then
                l(k) = m_DummyData.TestPoints(j)
                k = k + 1
            End If
        Next
        ' The working copy changes only in memory here. It reaches the database at the next
        ' SaveControlValues.
        m_DummyData.TestPoints = l.Clone

        FillControlValues()
    End Sub

    Private Sub ctxClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxClear.Click
        Try

            ' The row index doubles as the TestPoints index, so it is checked against the array
            ' length. Any exception in this handler is caught and discarded.
            If griTestPoints.CurrentRow.Index >= 0 AndAlso griTestPoints.CurrentRow.Index < m_DummyData.TestPoints.Length Then
                If MessageBox.Show(g_fMain.Translations.GetString("messageBox(5)", ""), g_fMain.Translations.GetString("messageBoxWarningCaption", ""), MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.OK Then
                    Dim nNumber As Integer
                    ' Replaces the point with a default struct but keeps its Number, so the row
                    ' keeps its numbering. The change is redrawn but not saved here.
                    nNumber = m_DummyData.TestPoints(griTestPoints.CurrentRow.Index).Number
                    m_DummyData.TestPoints(griTestPoints.CurrentRow.Index) = New struct_GGEARTH
                    m_DummyData.TestPoints(griTestPoints.CurrentRow.Index).Number = nNumber
                    UpdateUI(m_DummyData)
                End If
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' This method is used to run the evaluation form.
    ''' </summary>
    ''' <param name="sender">Contains a reference to the control/object that raised the event.</param>
    ''' <param name="e">Contains the event data.</param>
    ''' <remarks></remarks>
    Private Sub ctxEvaluate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxEvaluate.Click
        Dim fEval As FrmEvaluation
        Dim Index As Integer

        Try
            If griTestPoints.CurrentRow.Index >= 0 AndAlso griTestPoints.CurrentRow.Index < m_DummyData.TestPoints.Length Then
                fEval = New FrmEvaluation
                ' The dialog edits the point's Evaluate value, which is written back only when the
                ' dialog returns OK.
                fEval.Evaluation = m_DummyData.TestPoints(griTestPoints.CurrentRow.Index).Evaluate
                If fEval.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    m_DummyData.TestPoints(griTestPoints.CurrentRow.Index).Evaluate = fEval.Evaluation

                    If griTestPoints.CurrentRow IsNot Nothing Then
                        Index = griTestPoints.CurrentRow.Index
                    End If
                    UpdateUI(m_DummyData)
                    ' Saves right away only when the working copy has a positive OrdinalKey.
                    ' Otherwise the new evaluation stays in memory until a later save.
                    If (m_DummyData.OrdinalKey > 0) Then Save()
                    If Index >= 0 AndAlso Index < griTestPoints.RowCount Then
                        griTestPoints.FirstDisplayedScrollingRowIndex = Index
                        griTestPoints.CurrentCell = griTestPoints.Item(0, Index)
                    End If

                End If
                ' A form shown with ShowDialog is not disposed when it closes, so it is disposed
                ' here after its result has been read.
                fEval.Dispose()
            End If
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' This method is involved when is selected a differen item of Y axis graph.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmbGraphYAxis_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbGraphYAxis.SelectedIndexChanged
        If Not m_IsLoaded Then
            Exit Sub
        End If

        ' SaveValues reads the new axis selection together with every other control, and UpdateUI
        ' redraws the chart from it. Nothing is written to the database here.
        SaveValues(m_DummyData)
        UpdateUI(m_DummyData)
    End Sub

#End Region

#Region " FrmResult calls this methods "

    ''' <summary>
    ''' This is method used to set the form parent.
    ''' </summary>
    Public Property Owner() As FrmResult
        Get
            Return m_FormResult
        End Get
        Set(ByVal Value As FrmResult)
            m_FormResult = Value
        End Set
    End Property

    ''' <summary>
    ''' This methods is used to set the form parent, it is called once by the FrmResult form.
    ''' </summary>
    Public Sub Init(ByVal FormParent As Object)
        ' Owner is typed FrmResult, so FormParent must be one. ResetDummyData reads PlanTest,
        ' which needs PT_MyData to be set before this call.
        Owner = FormParent

        ResetDummyData()
    End Sub

#End Region

#Region " Manage test data "

    ''' <summary>
    ''' This methods is used to reset the dummy data using the default data or the current test plan selected.
    ''' </summary>
    Private Sub ResetDummyData()
        ' A plan with at least one OrdinalKey loads the test stored under its first key. A plan
        ' with none starts from the module defaults. In both cases a Clone is edited, and edits go
        ' back through SaveTest in SaveControlValues.
        With PlanTest
            If .OrdinalKey.Length > 0 Then
                m_DummyData = CType(m_MyData.GetTest(PlanTest.testtype, PlanTest.OrdinalKey(0)), struct_GGEARTH_RESISTANCE).Clone
            Else
                ' SaveValues updates def_GGEARTHRESISTANCE, so a fresh test starts with the last
                ' settings used.
                m_DummyData = defaults.def_GGEARTHRESISTANCE.Clone
            End If
        End With
    End Sub

    ''' <summary>
    ''' This methods is used to check the number of TAP added to the single PlanTest.
    ''' </summary>
    Public Sub CheckTap()
        With PlanTest
            If .OrdinalKey.Length <= 0 Then
            End If
        End With
    End Sub

    ''' <summary>
    ''' This methods is used to save all the data only on the database and not in the device.
    ''' </summary>
    Public Sub Save()
        ' Control values go into m_MyData before the whole database is handed to Owner. Owner must
        ' have been set through Init.
        SaveControlValues()
        Me.Owner.Save(m_MyData)
    End Sub

    ''' <summary>
    ''' This method save all data in the database and device, single impulse only.
    ''' </summary>
    Public Sub SaveOnlyCurrentChange()
        ' Same capture as Save, but the database is handed to the owner's single-change save
        ' instead.
        SaveControlValues()
        Me.Owner.SaveOnlyCurrentChange(m_MyData)
    End Sub
#End Region

#Region " User interface "
    ''' <summary>
    ''' This methods is used to update the UI using a data struct passed to the method.
    ''' </summary>
    ''' <param name="Item"></param>
    ''' <remarks></remarks>
    Private Sub UpdateUI(ByRef Item As struct_GGEARTH_RESISTANCE)
        ' Disarms the change handlers while controls are filled, because setting combo indexes and
        ' text raises their events.
        m_IsLoaded = False

        chkAuto.Checked = Item.AutomaticTest
        SetTextBoxValue(txtNomResistance, Item.NomResistance, "Ω", False)
        ' Each combo is reloaded before its index is set from the data, so it always holds its
        ' full item list first.
        LoadComboGGEarthRange(cmbTestRange)
        SetComboIndexGGEarthRange(cmbTestRange, Item.TestRange)
        ' The 500 V range shows the maximum-voltage box and hides the input choice, and the
        ' external 3000 A range does the opposite. The 70 V and 140 V ranges leave both as the
        ' previous call set them.
        Select Case Item.TestRange
            Case RANGE_OUTPUTS.AC_70V_,
                RANGE_OUTPUTS.AC_140V_
            Case RANGE_OUTPUTS.AC_500V_

                lblMaxVoltage.Visible = True
                txtMaxVoltage.Visible = True
                lblInput.Visible = False
                cmbInput.Visible = False
            Case RANGE_OUTPUTS.EXT_3000A_
                lblMaxVoltage.Visible = False
                txtMaxVoltage.Visible = False
                lblInput.Visible = True
                cmbInput.Visible = True
        End Select
        SetTextBoxValue(txtMaxVoltage, Item.MaxVoltage, "V", False)
        LoadComboGGEarthInput(cmbInput)
        SetComboIndexGGEarthInput(cmbInput, Item.Input300V)
        SetTextBoxValue(txtTestCurrent, Item.TestCurrent, "A", False)
        SetTextBoxValue(txtFrequency, Item.TestFrequency, "Hz", False)
        SetTextBoxValue(txtDistance, Item.ResDistance, "m", True)
        SetTextBoxValue(txtResistance, Item.ResResistance, "Ω", True)
        SetTextBoxValue(txtError, Item.ResError100, "%", True)


        ' Rebuilds the grid rows from the test points. Any current-row selection is restored by
        ' the caller.
        LoadGridTestPoints(Item.TestPoints)

        LoadComboGGEarthYAxis(cmbGraphYAxis)
        ' The axis combo and chart read m_DummyData rather than Item. Every caller in this class
        ' passes m_DummyData, so both are the same data.
        SetComboGGEarthYAxis(cmbGraphYAxis, m_DummyData.GraphYAxis)

        InitializeGGEarthChart(chartEarth)
        RedrawGGEarthChart(chartEarth, m_DummyData.GraphYAxis, m_DummyData)
        ' Re-arms the change handlers on return, also when called from inside the PlanTestIndex
        ' setter, which then sets the flag again itself.
        m_IsLoaded = True
        Exit Sub
    End Sub
#End Region



#Region " Save Control Value "

    ''' <summary>
    ''' This methods is used to save the control values into the dummy data database.
    ''' </summary>
    ''' <param name="Item">Is the database passed by reference.</param>
    ''' <remarks></remarks>
    Private Sub SaveValues(ByRef Item As struct_GGEARTH_RESISTANCE)
        ' PT_TxtValue is the numeric value held by each text box. Every setup and result field is
        ' read from its control.
        Item.AutomaticTest = chkAuto.Checked
        Item.NomResistance = txtNomResistance.PT_TxtValue

        Item.TestRange = GetOutputRangeGGEarth(cmbTestRange.SelectedIndex)
        Item.Input300V = GetOutputInputGGEarth(cmbInput.SelectedIndex)
        Item.MaxVoltage = txtMaxVoltage.PT_TxtValue
        Item.TestCurrent = txtTestCurrent.PT_TxtValue
        Item.TestFrequency = txtFrequency.PT_TxtValue


        Item.ResDistance = txtDistance.PT_TxtValue
        Item.ResResistance = txtResistance.PT_TxtValue
        Item.ResError100 = txtError.PT_TxtValue

        ' The axis goes into m_DummyData directly, and the loop below copies Item.GraphYAxis. Both
        ' refer to the same data when Item is m_DummyData.
        m_DummyData.GraphYAxis = GetOutputGGEarthYAxis(cmbGraphYAxis.SelectedIndex)

        Try
            ' Copies the setup fields, but not results or test points, into every
            ' GG_EarthResistance record and into the defaults, so all earth-resistance tests share
            ' the last settings. If GG_EarthResistance is Nothing, the exception from
            ' GetLowerBound is swallowed and the defaults are left unchanged.
            For i As Integer = m_MyData.GG_EarthResistance.GetLowerBound(0) To m_MyData.GG_EarthResistance.GetUpperBound(0)
                With m_MyData.GG_EarthResistance(i)
                    .TestRange = Item.TestRange
                    .Input300V = Item.Input300V
                    .MaxVoltage = Item.MaxVoltage
                    .TestCurrent = Item.TestCurrent
                    .TestFrequency = Item.TestFrequency
                    .AutomaticTest = Item.AutomaticTest
                    .GraphYAxis = Item.GraphYAxis
                End With
            Next
            def_GGEARTHRESISTANCE.TestRange = Item.TestRange
            def_GGEARTHRESISTANCE.Input300V = Item.Input300V
            def_GGEARTHRESISTANCE.MaxVoltage = Item.MaxVoltage
            def_GGEARTHRESISTANCE.TestCurrent = Item.TestCurrent
            def_GGEARTHRESISTANCE.TestFrequency = Item.TestFrequency
            def_GGEARTHRESISTANCE.AutomaticTest = Item.AutomaticTest
        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' This methods is used to save all the controls values to the current test plan.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SaveControlValues()
        Const C_PROC As String = "ucGGSoilResistivity:SaveControlValues"
        gcNomProc.Add(C_PROC)

On Error GoTo ERR_SaveControlValues

        ' The controls must be read into the working copy before SaveTest stores it in m_MyData
        ' under the plan's test type. Reversing these two steps would store stale values.
        SaveValues(m_DummyData)

        m_MyData.SaveTest(PlanTest.testtype, m_DummyData)
        GoTo EXT_SaveControlValues

ERR_SaveControlValues:
        nGestError = Utilities.GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                GoTo EXT_SaveControlValues
        End Select

EXT_SaveControlValues:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

#End Region

#Region " Help and directions "

    Private Sub btnAddTap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        With PlanTest
            ' Adds only while the plan holds no test key yet, so a plan gets at most one test this
            ' way.
            If .OrdinalKey.Length > 0 Then Exit Sub
        End With

        ' The module ID chooses whether the test goes into the CT or the ground-grid plan list.
        If m_ModuleID = MODULE_ID.CT_POLARITY_BY_IMPULSES Then
            m_MyData.AddTestNoTap(m_MyData.CT_TestPlan(PlanTestIndex), m_DummyData)
        Else
            m_MyData.AddTestNoTap(m_MyData.GG_TestPlan(PlanTestIndex), m_DummyData)
        End If

        ' Save stores the control values and hands the updated database, with its new test, to the
        ' owner.
        CheckTap()
        Save()
    End Sub

    Private Sub btnRemoveTap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If m_ModuleID = MODULE_ID.CT_POLARITY_BY_IMPULSES Then
            ' The module ID picks the plan list, as in btnAddTap_Click.
            m_MyData.RemoveTestNoTap(m_MyData.CT_TestPlan(PlanTestIndex))
        Else
            m_MyData.RemoveTestNoTap(m_MyData.GG_TestPlan(PlanTestIndex))
        End If

        ' After removal the working copy is reloaded from the plan, or from the defaults if the
        ' plan now has no key, then redrawn and saved.
        ResetDummyData()
        FillControlValues()
        Save()
    End Sub

    ''' <summary>
    ''' This method is used to set the selected step as passed.
    ''' </summary>
    Private Sub btnPass_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Marks the current row's point as evaluated OK, then redraws and selects the same row
        ' again. The change is not saved here.
        If griTestPoints.CurrentRow.Index >= 0 AndAlso griTestPoints.CurrentRow.Index < m_DummyData.TestPoints.Length Then
            Dim Index As Integer

            ' The row index is used directly as the TestPoints index, which the check above keeps
            ' in range.
            m_DummyData.TestPoints(griTestPoints.CurrentRow.Index).Evaluate.evaluated = EVALUATED_.OK_
            If griTestPoints.CurrentRow IsNot Nothing Then
                Index = griTestPoints.CurrentRow.Index
            End If
            UpdateUI(m_DummyData)
            If Index >= 0 AndAlso Index < griTestPoints.RowCount Then
                griTestPoints.FirstDisplayedScrollingRowIndex = Index
                griTestPoints.CurrentCell = griTestPoints.Item(0, Index)
            End If

        End If
    End Sub

    ''' <summary>
    ''' This method is used to set the selected step as failed.
    ''' </summary>
    Private Sub btnFail_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Same steps as btnPass_Click but sets the evaluated state to KO.
        If griTestPoints.CurrentRow.Index >= 0 AndAlso griTestPoints.CurrentRow.Index < m_DummyData.TestPoints.Length Then
            Dim Index As Integer

            m_DummyData.TestPoints(griTestPoints.CurrentRow.Index).Evaluate.evaluated = EVALUATED_.KO_
            If griTestPoints.CurrentRow IsNot Nothing Then
                Index = griTestPoints.CurrentRow.Index
            End If
            UpdateUI(m_DummyData)
            If Index >= 0 AndAlso Index < griTestPoints.RowCount Then
                griTestPoints.FirstDisplayedScrollingRowIndex = Index
                griTestPoints.CurrentCell = griTestPoints.Item(0, Index)
            End If

        End If
    End Sub

    Private Function CreateDummyTest() As structDatabase
        Try
            Dim ReturnTestPlan As New structDatabase

            ' Gives the working copy itself a new key, not only the returned database. Modules
            ' other than the two CT and VT IDs get a database with no test in it.
            m_DummyData.OrdinalKey = ReturnTestPlan.GenerateOrdinalKey
            If m_ModuleID = MODULE_ID.CT_POLARITY_BY_IMPULSES Then
                ReDim ReturnTestPlan.CT_Polarity(0)
                ReturnTestPlan.CT_Polarity.SetValue(m_DummyData, 0)
                ReturnTestPlan.CT_Header = m_MyData.CT_Header
            ElseIf m_ModuleID = MODULE_ID.VT_POLARITY_BY_IMPULSES Then
                ReDim ReturnTestPlan.VT_Polarity(0)
                ReturnTestPlan.VT_Polarity.SetValue(m_DummyData, 0)
                ReturnTestPlan.VT_Header = m_MyData.VT_Header
            End If
            Return ReturnTestPlan
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try

    End Function

    ''' <summary>
    ''' This method is involved when the button help is clicked, it shows the help image of the selected range.
    ''' </summary>
    ''' <param name="sender">Contains a reference to the control/object that raised the event.</param>
    ''' <param name="e">Contains the event data.</param>
    ''' <remarks></remarks>
    Private Sub btnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        Const C_PROC As String = "ucGGEarthResistance:btnHelp_Click"
        gcNomProc.Add(C_PROC)

On Error GoTo ERR_btnHelp_Click

        '---------------------------------------------------------------------------------
        Dim f As FrmHelpImage
        Dim strFileName As String

        strFileName = String.Empty

        ' Picks the wiring help image from the selected range. The external 3000 A range chooses
        ' between two images according to the input setting.
        Select Case m_DummyData.TestRange
            Case RANGE_OUTPUTS.AC_70V_
            Case RANGE_OUTPUTS.AC_140V_
                strFileName = "Earth Resistance 140V 70V.jpg"
            Case RANGE_OUTPUTS.AC_500V_
                strFileName = "Earth Resistance 500V.jpg"
            Case RANGE_OUTPUTS.EXT_3000A_
                If m_DummyData.Input300V = GGEARTH_300VINPUT.DIRECT_ Then
                    strFileName = "Earth Resistance STLG direct.jpg"
                Else
                    strFileName = "Earth Resistance STLG via STLG.jpg"
                End If
        End Select

        f = New FrmHelpImage
        f.Filename = g_fMain(strFileName)
        ' The dialog is modal and is disposed after it closes.
        f.ShowDialog()
        f.Dispose()
        '----------------------------------------------------------------------------------
        GoTo EXT_btnHelp_Click

ERR_btnHelp_Click:
        nGestError = Utilities.GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                GoTo EXT_btnHelp_Click
        End Select

EXT_btnHelp_Click:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

#End Region

#Region " Protocol "

    Public ReadOnly Property PlanTest() As structures.struct_Testplan
        Get
            ' Reads the plan at PlanTestIndex from GG_TestPlan, so an index outside that array
            ' throws.
            Return m_MyData.GG_TestPlan(PlanTestIndex)
        End Get
    End Property

    Public ReadOnly Property IsRunningLevel() As Boolean
        Get
            ' True only while the device reports RUNNING level; TableAdd_Click refuses to add
            ' points then.
            Return (g_fMain.TCPProtocol.Device.Level = ProtocolEnums.DeviceLevel.RUNNING)
        End Get
    End Property

#Region " Update UI load data "

    ''' <summary>
    ''' Redraws all controls from m_DummyData before the base repaint; the framework's own
    ''' refreshes only repaint.
    ''' </summary>
    Public Shadows Sub Refresh()

        ' Shadows hides the base Refresh only for calls made through this type. A call through a
        ' Control reference runs just the base repaint.
        UpdateUI(m_DummyData)

        MyBase.Refresh()
    End Sub
#End Region

#Region " Start/Stop the test "

    ''' <summary>
    ''' This method is used to enable o disable the control for the test.
    ''' </summary>
    Public Sub RefreshControlsByProtocol()
        Try
            ' Without remote control the inputs are always enabled. With it, IDLE enables them,
            ' NOT_CONNECTED and STOPTEST leave them as they are, and RUNTEST disables them.
            If g_fMain.RemoteControl = False Then
                EnableProtocolControls(True)
                CheckTap()
            Else
                Select Case g_fMain.TCPProtocol.Device.State
                    Case ProtocolEnums.DeviceState.IDLE
                        EnableProtocolControls(True)
                        CheckTap()
                    Case ProtocolEnums.DeviceState.NOT_CONNECTED
                        CheckTap()
                    Case ProtocolEnums.DeviceState.RUNTEST
                        EnableProtocolControls(False)
                        Select Case g_fMain.TCPProtocol.Device.Level
                            Case ProtocolEnums.DeviceLevel.START
                            Case ProtocolEnums.DeviceLevel.RUNNING
                                ' During a run, only the test-current box is enabled again while
                                ' the device is at RUNNING level.
                                txtTestCurrent.Enabled = True
                            Case ProtocolEnums.DeviceLevel.RUNTEST
                            Case ProtocolEnums.DeviceLevel.TEST
                            Case ProtocolEnums.DeviceLevel.TYPE
                        End Select
                    Case ProtocolEnums.DeviceState.STOPTEST
                End Select
            End If
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    Private Sub EnableProtocolControls(ByVal enable As Boolean)
        Try
            ' The group box toggles as a whole. In the grid, cells 0, 1, 3 and 5 are always
            ' read-only, while cells 2 and 4 are editable only when enabled.
            gboTestValues.Enabled = enable

            'Enable or disable items in the data grid
            Dim item As DataGridViewRow
            For Each item In griTestPoints.Rows
                item.Cells.Item(0).ReadOnly = True
                item.Cells.Item(1).ReadOnly = True
                item.Cells.Item(2).ReadOnly = Not enable
                item.Cells.Item(3).ReadOnly = True
                item.Cells.Item(4).ReadOnly = Not enable
                item.Cells.Item(5).ReadOnly = True
            Next item
            If enable = False Then
                Exit Sub
            End If

            ' To enable the control in UpdateUi
            Dim lngSelectedNumber As Integer
            If griTestPoints.CurrentRow IsNot Nothing Then
                lngSelectedNumber = -1

                lngSelectedNumber = griTestPoints.CurrentRow.Index

            End If

        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' This methods is used to start the single test.
    ''' </summary>
    Private Sub StartTest()
        Try
            ' Saves first so the dummy database sent to the device holds the current control
            ' values, even if the device then turns out not to be idle.
            SaveControlValues()

            Dim NewDb As structDatabase = m_MyData.CreateDummyTest(PlanTest.testtype, m_DummyData)

            ' A start request is sent only from the IDLE state. Otherwise the method returns after
            ' the save.
            If g_fMain.TCPProtocol.Device.State <> ProtocolEnums.DeviceState.IDLE Then Exit Sub

            ' Start from the first evaluation!
            If griTestPoints.CurrentRow Is Nothing Then
                MessageBox.Show(g_fMain.Translations.GetString("messageBox(6)", ""), g_fMain.Translations.GetString("messageBoxWarningCaption", ""), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If

            ' UPDATE STEP DATA
            g_fMain.TCPProtocol.StartTestWithIndex(NewDb, m_DummyData.OrdinalKey, PlanTest.testtype, AddressOf DeviceValuesCallback, CType(griTestPoints.CurrentRow.Index, Short), 0)

            EnableProtocolControls(False)
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' This method is used to stop the step or test.
    ''' </summary>
    Private Sub StopTest()
        'Check test runnning (not evaluation!)
        If g_fMain.TCPProtocol.Device.Level = ProtocolEnums.DeviceLevel.RUNNING Then
            ' Stops only a running test, not one waiting at another level.
            g_fMain.TCPProtocol.StopTestPlan()
            EnableProtocolControls(False)
        End If
    End Sub

    ''' <summary>
    ''' This callback method is called by the protocol when the request is terminated with the device.
    ''' </summary>
    Private Sub DeviceValuesCallback(ByVal Database As structDatabase, ByVal responceGetMeasure As ProtocolEnums.ResponseValueGetMeasure, ByVal KeepValueEnable As Boolean)
        Dim CurrentKey As Integer
        ' The key held before the call is kept and put back on the returned test, so later saves
        ' address the same stored record.
        CurrentKey = m_DummyData.OrdinalKey

        ' Replaces the working copy with the first test of the plan's type in the database
        ' returned by the device, then redraws it.
        m_DummyData = Database.GetFirstTest(PlanTest.testtype)
        m_DummyData.OrdinalKey = CurrentKey
        UpdateUI(m_DummyData)

        ' Disarmed while saving. On a HighLight response, a plan with no test yet gets one through
        ' btnAddTap_Click, which also saves; otherwise the existing test is saved. Other responses
        ' only redraw.
        m_IsLoaded = False
        If responceGetMeasure = ProtocolEnums.ResponseValueGetMeasure.HighLight Then
            If PlanTest.OrdinalKey.Length = 0 Then
                btnAddTap_Click(Nothing, Nothing)
            Else
                Save()
            End If
        End If
        m_IsLoaded = True
    End Sub

    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        StartTest()
    End Sub

    Private Sub btnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        StopTest()
    End Sub

#End Region

#End Region

#End Region

#Region " Event Handle "

    Private Sub gboTestValues_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gboTestValues.Enter

    End Sub
#End Region

End Class

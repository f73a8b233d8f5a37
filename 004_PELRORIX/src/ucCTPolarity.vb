' Edits one polarity-by-impulses test, for either a current or a voltage transformer, belonging to
' one entry of a test plan, and sends it to a remote instrument. A working copy, m_DummyData, is
' loaded from the database in m_MyData, shown in combos, value boxes and a grid of test points,
' and copied back into m_MyData by SaveControlValues before the owning FrmResult saves it. Both
' ResetDummyData, run from Init and PlanTestIndex, and PlanTest read the test plan through
' m_MyData, so PT_MyData must be set before either is used. m_IsLoaded is kept False while
' controls are refilled, so the range combo's change handler ignores changes made by code. Option
' Compare Text makes string comparisons in this file, such as the empty-unit check,
' case-insensitive.
Option Compare Text

Imports STSPrint

Public Class ucCTPolarity
#Region " Private variables "
    ''' <summary>
    ''' False while controls are being filled by code; EventSelectedIndexChanged_cmbTestRange
    ''' returns at once in that state, and it is set True again at the end of Load, PlanTestIndex
    ''' and the device callback.
    ''' </summary>
    Private m_IsLoaded As Boolean
    ''' <summary>
    ''' CT or VT module, set only by the PT_MyData setter; it picks the header, the unit and ceiling
    ''' of the amplitude box, the help image and which CT_/VT_ arrays of m_MyData are read and
    ''' written.
    ''' </summary>
    Private m_ModuleID As structures.MODULE_ID
    ''' <summary>
    ''' Whole database structure; SaveValues copies the shared settings into its polarity arrays,
    ''' SaveTest stores the working copy in it, and Save hands it to the owner.
    ''' </summary>
    Private m_MyData As STSPrint.MDDatabase.structDatabase
    ''' <summary>
    ''' Working copy of the shown polarity test; grid, context menu and Pass/Fail handlers change
    ''' only this copy, and it reaches m_MyData only through SaveControlValues.
    ''' </summary>
    Private m_DummyData As STSPrint.structures.struct_POLARITY
    ''' <summary>
    ''' Index into CT_TestPlan or VT_TestPlan, chosen by m_ModuleID inside PlanTest.
    ''' </summary>
    Private m_TestPlanIndex As Integer
#End Region

    Public Sub New()

        ' La chiamata è richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' gcNomProc is a shared stack of procedure names pushed on entry and popped on exit by the
        ' methods with On Error handlers; it is created here if still Nothing so their first Add
        ' cannot fail.
        If gcNomProc Is Nothing Then
            gcNomProc = New Collection
        End If

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
    End Sub

#Region " PROPERTIES "
    ''' <summary>
    ''' Specifica il Database in uso.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>
    ''' Imposta il Database in uso e il tipo di modulo in base al tipo di risultato.
    ''' </remarks>
    Friend Property PT_MyData() As STSPrint.MDDatabase.structDatabase
        Get
            Return m_MyData
        End Get
        Set(ByVal value As STSPrint.MDDatabase.structDatabase)
            m_MyData = value

            ' Only these two result types set the module; any other result type leaves m_ModuleID
            ' as it was.
            Select Case GetResultType(m_MyData)
                Case RESULT_TYPE.CURRENT_TRANSFORMER
                    m_ModuleID = structures.MODULE_ID.CT_POLARITY_BY_IMPULSES
                Case RESULT_TYPE.VOLTAGE_TRANSFORMER
                    m_ModuleID = structures.MODULE_ID.VT_POLARITY_BY_IMPULSES
            End Select

            ' The panel is loaded before its data is set, so the header is chosen again now that
            ' the module is known. PlanTestIndex then refills the amplitude box.
            Call SetUserControlLayout()
        End Set
    End Property

    ''' <summary>
    ''' Indice corrente all'interno del Piano di Test.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property PlanTestIndex() As Integer
        Get
            Return m_TestPlanIndex
        End Get
        Set(ByVal value As Integer)
            ' Order matters: the working copy must be reloaded before FillControlValues draws it,
            ' and RefreshControlsByProtocol runs last because it sets the read-only state of grid
            ' rows that exist only after the grid has been rebuilt.
            m_IsLoaded = False

            m_TestPlanIndex = value

            Call ResetDummyData()

            Call FillControlValues()

            Call RefreshControlsByProtocol()

            m_IsLoaded = True
        End Set
    End Property
#End Region

#Region " PRIVATE FUNCTIONS "
    ''' <summary>
    ''' Carica i messaggi della finestra.
    ''' </summary>
    ''' <remarks>
    ''' Carica i messaggi della finestra e delle librerie ad essa collegate
    ''' </remarks>
    Private Sub ChangeUserControlMessages()

        ' Same error pattern as the other methods: the name is pushed here and the last entry
        ' popped at LeaveSubTag, which the error path also reaches when GestError returns 0, so
        ' pushes and pops stay balanced.
        gcNomProc.Add("ucCTPolarity:ChangeUserControlMessages", , , Nothing)

        On Error GoTo eTag

        GoTo LeaveSubTag
eTag:
        ' GestError's code chooses the recovery: 1 retries the statement that failed, 2 continues
        ' after it, 0 falls through to LeaveSubTag and leaves the method.
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
LeaveSubTag:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    ''' <summary>
    ''' Imposta il layout della finestra in base al Rapporto.
    ''' </summary>
    ''' <remarks>
    ''' Il settaggio è differente in base al tipo di risultato previsto dal Piano di Test.
    ''' </remarks>
    Private Sub SetUserControlLayout()

        gcNomProc.Add("ucCTPolarity:SetUserControlLayout", , , Nothing)

        On Error GoTo eTag

        ' Starts as one space so that a module matching neither branch still passes a non-empty
        ' unit to SetTextBoxValue.
        Dim sTmpStr As String = " "

        If m_ModuleID = STSPrint.structures.MODULE_ID.CT_POLARITY_BY_IMPULSES Then
            lblHeader.Text = g_fMain.Translations.GetString("ucCTPolarity.lblHeader.Text", "")

            ' The unit depends on the range currently selected in cmbTestRange, which is why the
            ' range change handler calls this method again.
            sTmpStr = MD_STSPRO.GetRangeOutputUOM(cmbTestRange.SelectedIndex, structures.MODULE_ID.CT_POLARITY_BY_IMPULSES, m_MyData)

            ' The CT amplitude ceiling is 800 and the VT one below is 2000, the same limits
            ' UpdateUI applies with the units A and V.
            txtTestCurrent.PT_TxtMaxValue = 800

        ElseIf m_ModuleID = STSPrint.structures.MODULE_ID.VT_POLARITY_BY_IMPULSES Then
            lblHeader.Text = g_fMain.Translations.GetString("ucCTPolarity.lblHeader.Text1", "")

            sTmpStr = MD_STSPRO.GetRangeOutputUOM(cmbTestRange.SelectedIndex, structures.MODULE_ID.VT_POLARITY_BY_IMPULSES, m_MyData)

            txtTestCurrent.PT_TxtMaxValue = 2000
        End If

        ' An empty unit from GetRangeOutputUOM is turned into a single space, the same value as
        ' the initial one.
        If sTmpStr = "" Then
            sTmpStr = " "
        End If

        ' Rewrites the amplitude box with the stored TestCurrent and the range-derived unit, so
        ' the shown unit follows every range change.
        Call SetTextBoxValue(txtTestCurrent, m_DummyData.TestCurrent, sTmpStr, True)

        GoTo LeaveSubTag
eTag:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
LeaveSubTag:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    ''' <summary>
    ''' Effettua la visualizzazione del Database in uso sulla griglia.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub FillControlValues()

        gcNomProc.Add("ucCTPolarity:FillControlValues", , , Nothing)

        On Error GoTo eTag

        ' UpdateUI redraws every control from the working copy, then CheckTap sets the Add/Remove
        ' tap buttons from the plan entry's keys.
        Call UpdateUI(m_DummyData)
        Call CheckTap()

        GoTo LeaveSubTag
eTag:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
LeaveSubTag:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    ''' <summary>
    ''' Carica la griglia dove vengono visualizzati gli impulsi di test.
    ''' </summary>
    ''' <param name="TestPoints">Punti di test.</param>
    ''' <remarks></remarks>
    Private Sub LoadGridTestPoints(ByVal TestPoints() As structures.struct_CTPOL)

        gcNomProc.Add("ucCTPolarity:LoadGridTestPoints", , , Nothing)

        On Error GoTo eTag

        Dim i As Integer
        Dim idx As Integer
        Dim tmpTable As DataTable
        Dim tmpRow As DataRow = Nothing
        Dim bMenuEnabled As Boolean

        ' A new table is built on each call; the previous one is swapped out and disposed further
        ' down.
        tmpTable = New DataTable("CTPOL_TESTPOINTS")
        tmpTable.Rows.Clear()
        With tmpTable.Columns
            .Clear()
            ' Column order is fixed: indices 0 to 5 are used by the read-only loops here and in
            ' EnableProtocolControls, and by the CellValueChanged handler, where 2 is the location
            ' and 4 is the note.
            .Add("colNumber", System.Type.GetType("System.Int32"))
            ' The two Object columns hold Bitmaps whose Tag keeps the execution or evaluation
            ' value; SaveValues reads those Tags back into the test points.
            .Add("colExecution", System.Type.GetType("System.Object"))
            .Add("colLocation", System.Type.GetType("System.String"))
            .Add("colPhaseShift", System.Type.GetType("System.String"))
            .Add("colNote", System.Type.GetType("System.String"))
            .Add("colEvaluated", System.Type.GetType("System.Object"))

        End With

        If TestPoints IsNot Nothing Then
            ' Uses the array's own bounds; an empty array, such as one made with ReDim (-1), gives
            ' no rows.
            For i = TestPoints.GetLowerBound(0) To TestPoints.GetUpperBound(0)

                tmpRow = tmpTable.NewRow()

                With TestPoints(i)
                    tmpRow("colNumber") = .Number

                    ' The stored value is used as the image index only when it lies inside the
                    ' image list; for example, execution 7 with 3 images gives image 0 and Tag 0,
                    ' and that 0 is what SaveValues later writes back.
                    If .Evaluate.execution >= 0 And .Evaluate.execution < imgExecuted.Images.Count Then
                        idx = .Evaluate.execution
                    Else
                        idx = 0
                    End If
                    Dim imgExeSrc As Image = imgExecuted.Images(idx)
                    ' The grid gets its own Bitmap copy and the image taken from the list is
                    ' disposed at once; the copies are disposed when this table is replaced.
                    Dim bmpExe As Bitmap = New Bitmap(imgExeSrc)
                    imgExeSrc.Dispose()

                    bmpExe.Tag = idx
                    tmpRow("colExecution") = bmpExe

                    tmpRow("colLocation") = .Location

                    ' Phase shift is stored as formatted text, and SaveValues turns it back into a
                    ' number with CDbl.
                    tmpRow("colPhaseShift") = FormatValue(.PhaseShift, "", 3, True)
                    tmpRow("colNote") = .Evaluate.usernote

                    If .Evaluate.evaluated >= 0 And .Evaluate.evaluated < imgEvaluated.Images.Count Then
                        idx = .Evaluate.evaluated
                    Else
                        idx = 0
                    End If
                    Dim imgEvalSrc As Image = imgEvaluated.Images(idx)
                    Dim bmpEval As Bitmap = New Bitmap(imgEvalSrc)
                    imgEvalSrc.Dispose()

                    bmpEval.Tag = idx
                    tmpRow("colEvaluated") = bmpEval

                    tmpTable.Rows.Add(tmpRow)
                End With
            Next
        End If

        ' The grid is pointed at the new table before the old bitmaps are disposed, so the grid
        ' never paints an image that has already been disposed.
        Dim oldTable As DataTable = TryCast(griTestPoints.DataSource, DataTable)
        griTestPoints.DataSource = tmpTable
        If oldTable IsNot Nothing Then
            For Each oldRow As DataRow In oldTable.Rows
                Dim oldExe As Bitmap = TryCast(oldRow("colExecution"), Bitmap)
                If oldExe IsNot Nothing Then oldExe.Dispose()
                Dim oldEval As Bitmap = TryCast(oldRow("colEvaluated"), Bitmap)
                If oldEval IsNot Nothing Then oldEval.Dispose()
            Next
            oldTable.Dispose()
        End If

        ' Location and note can be edited only while the context menu is enabled; number,
        ' execution, phase shift and evaluation are always read-only.
        bMenuEnabled = ctxMenuTable.Enabled

        For Each row As DataGridViewRow In griTestPoints.Rows
            row.Cells(0).ReadOnly = True
            row.Cells(1).ReadOnly = True
            row.Cells(2).ReadOnly = Not bMenuEnabled
            row.Cells(3).ReadOnly = True
            row.Cells(4).ReadOnly = Not bMenuEnabled
            row.Cells(5).ReadOnly = True
        Next

        GoTo LeaveSubTag
eTag:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
LeaveSubTag:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    ''' <summary>
    ''' Verifica la licenza.
    ''' </summary>
    ''' <remarks>
    ''' Le pulsantiere per l'avvio dei Test sono visibili/invisibili in base alla licenza inserita.
    ''' </remarks>
    Private Sub CheckLicense()
        gcNomProc.Add("ucCTPolarity:CheckLicense", , , Nothing)
        On Error GoTo eTag

        ' Start and Stop are shown only with a valid base license; RefreshControlsByProtocol calls
        ' this again before it sets their Enabled state.
        btnStart.Visible = g_fMain.isBaseLicenseValid
        btnStop.Visible = g_fMain.isBaseLicenseValid

        GoTo LeaveSubTag
eTag:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
LeaveSubTag:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub
#End Region

#Region " EVENTS FUNCTIONS "
    Private Sub EventLoad_ucCTPolarity(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        gcNomProc.Add("ucCTPolarity:EventLoad_ucCTPolarity", , , Nothing)
        On Error GoTo eTag

        m_IsLoaded = False

        ' The initial range comes from whatever index the combo holds at load time, before
        ' UpdateUI has reloaded it.
        m_DummyData.Range = Combos.GetOutputHIGHIAC(cmbTestRange.SelectedIndex, m_ModuleID, m_MyData)

        CheckLicense()

        ' SetUserControlLayout runs after the general translation, so its module-specific header
        ' is the text left on lblHeader.
        g_fMain.Translations.TranslateControls(Me.Name, Me)

        Call SetUserControlLayout()

        ' Cambio Messaggi della finestra e delle librerie collegate
        Call ChangeUserControlMessages()

        m_IsLoaded = True

        GoTo LeaveSubTag
eTag:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
LeaveSubTag:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    Private Sub EventSelectedIndexChanged_cmbTestRange(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTestRange.SelectedIndexChanged
        gcNomProc.Add("ucCTPolarity:EventSelectedIndexChanged_cmbTestRange", , , Nothing)
        On Error GoTo eTag

        ' Index changes raised while controls are filled by code are ignored, so they cannot
        ' overwrite the stored range.
        If m_IsLoaded = False Then GoTo LeaveSubTag

        ' The new range is stored in the working copy at once; saving to the database still waits
        ' for SaveControlValues.
        m_DummyData.Range = Combos.GetOutputHIGHIAC(CType(sender, ComboBox).SelectedIndex, m_ModuleID, m_MyData)

        ' The OFF_ range hides the amplitude box.
        If m_DummyData.Range = STSPrint.CommonEnums.RANGE_OUTPUTS.OFF_ Then
            txtTestCurrent.Visible = False
        Else
            txtTestCurrent.Visible = True
        End If

        ' Fetches the unit again for the new range and rewrites the amplitude box.
        Call SetUserControlLayout()

        GoTo LeaveSubTag
eTag:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
LeaveSubTag:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    ''' <summary>
    ''' Copies an edited location or note from the grid's table into the working copy at the same
    ''' row index; grid rows and TestPoints entries line up because the grid is filled straight from
    ''' the array, and any exception is swallowed, leaving the working copy unchanged.
    ''' </summary>
    Private Sub EventRowValidated_griTestPoints(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles griTestPoints.CellValueChanged
        Try
            If m_DummyData.TestPoints Is Nothing Then Exit Try

            Dim tmp As DataTable = CType(griTestPoints.DataSource, DataTable)
            ' ToString turns a DBNull cell into an empty string.
            Dim tmpValue As Object = tmp.Rows(e.RowIndex).Item(e.ColumnIndex).ToString()

            If e.ColumnIndex = 2 Then ' Location
                m_DummyData.TestPoints(e.RowIndex).Location = CStr(tmpValue)
            ElseIf e.ColumnIndex = 4 Then ' Note
                m_DummyData.TestPoints(e.RowIndex).Evaluate.usernote = CStr(tmpValue)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub TableAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxAdd.Click
        Dim index As Integer
        Dim max As Integer
        Dim i As Integer

        ' Saves the boxes and grid first, because the grid is rebuilt from the working copy below
        ' and unsaved edits would be lost; nothing is added while the instrument is in the RUNNING
        ' level.
        Call SaveControlValues()

        If IsRunningLevel = True Then
            Exit Sub
        End If

        If m_DummyData.TestPoints Is Nothing Then
            ' An empty array keeps the bound-based loops below valid when there are no test
            ' points.
            ReDim m_DummyData.TestPoints(-1)
        End If

        ' The new point's number is the largest existing number plus one; for numbers 1, 2 and 5
        ' it gets 6 and the location "Point 6". With no points, or only non-positive numbers, max
        ' stays 0 and the point gets number 1.
        For index = m_DummyData.TestPoints.GetLowerBound(0) To m_DummyData.TestPoints.GetUpperBound(0)
            If max < m_DummyData.TestPoints(index).Number Then
                max = m_DummyData.TestPoints(index).Number
            End If
        Next

        ' Grows the array by one element and keeps the existing points.
        ReDim Preserve m_DummyData.TestPoints(UBound(m_DummyData.TestPoints) + 1)

        With m_DummyData.TestPoints(UBound(m_DummyData.TestPoints))
            .Number = max + 1
            .Location = "Point " & CStr(.Number)
        End With

        ' Remembers the current row so the view can return to it after the rebuild; with no
        ' current row, i stays 0.
        If griTestPoints.CurrentRow IsNot Nothing Then
            i = griTestPoints.CurrentRow.Index
        End If

        Call FillControlValues()

        If i >= 0 AndAlso i < griTestPoints.RowCount Then
            griTestPoints.FirstDisplayedScrollingRowIndex = i
            griTestPoints.CurrentCell = griTestPoints(0, i)
        End If

    End Sub

    Private Sub TableRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxRemove.Click
        If griTestPoints.Rows.Count = 0 Then Exit Sub

        Dim i As Integer, j As Integer
        ' The new array has one element fewer than the grid has rows; for example, 4 rows with
        ' current row 1 give tmp(0 to 2) holding points 0, 2 and 3. With one row, the upper bound
        ' -1 gives an empty array.
        Dim tmp(griTestPoints.Rows.Count - 2) As structures.struct_CTPOL

        For i = 0 To griTestPoints.Rows.Count - 1
            If i <> griTestPoints.CurrentRow.Index Then
                tmp(j) = m_DummyData.TestPoints(i)
                j += 1
            End If
        Next

        ' The working copy takes a clone of the shortened array, and the grid is then rebuilt from
        ' it.
        m_DummyData.TestPoints = CType(tmp.Clone, structures.struct_CTPOL())

        Call FillControlValues()
    End Sub

    Private Sub ctxClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxClear.Click
        Dim tmpNum As Integer

        Try
            ' Acts only when the current row has a matching entry in TestPoints; any exception,
            ' including one raised when there is no current row, is swallowed.
            If griTestPoints.CurrentRow.Index >= 0 AndAlso griTestPoints.CurrentRow.Index < m_DummyData.TestPoints.Length Then
                If MessageBox.Show(g_fMain.Translations.GetString("messageBox(5)", ""), _
                        g_fMain.Translations.GetString("messageBoxWarningCaption", ""), _
                        MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.OK Then
                    tmpNum = m_DummyData.TestPoints(griTestPoints.CurrentRow.Index).Number
                    ' Clearing resets every field of the point to its default value but puts its
                    ' Number back, so the numbering used by TableAdd_Click stays intact.
                    m_DummyData.TestPoints(griTestPoints.CurrentRow.Index) = Nothing
                    m_DummyData.TestPoints(griTestPoints.CurrentRow.Index).Number = tmpNum
                    ' Only the display is redrawn; the cleared point reaches the database at the
                    ' next save.
                    Call UpdateUI(m_DummyData)
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ctxEvaluate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxEvaluate.Click
        Try
            Dim tmpIndex As Integer

            ' Opens the evaluation dialog on the current point's Evaluate value and copies the
            ' result back only on OK.
            If griTestPoints.CurrentRow.Index >= 0 AndAlso griTestPoints.CurrentRow.Index < m_DummyData.TestPoints.Length Then
                Dim fMnl As FrmEvaluation = New FrmEvaluation
                fMnl.Evaluation = m_DummyData.TestPoints(griTestPoints.CurrentRow.Index).Evaluate
                If fMnl.ShowDialog = Windows.Forms.DialogResult.OK Then
                    m_DummyData.TestPoints(griTestPoints.CurrentRow.Index).Evaluate = fMnl.Evaluation
                    ' Any evaluation, Pass or Fail also marks the point's execution as EXECUTED_.
                    m_DummyData.TestPoints(griTestPoints.CurrentRow.Index).Evaluate.execution = structures.EXECUTION_.EXECUTED_
                    If griTestPoints.CurrentRow IsNot Nothing Then
                        tmpIndex = griTestPoints.CurrentRow.Index
                    End If
                    Call UpdateUI(m_DummyData)
                    ' Saves at once only when the working copy's OrdinalKey is positive; otherwise
                    ' the evaluation stays in the working copy until a later save.
                    If m_DummyData.OrdinalKey > 0 Then
                        Call Save()
                    End If

                    ' Scroll to previous position and select the row if possible.
                    If tmpIndex >= 0 AndAlso tmpIndex < griTestPoints.RowCount Then
                        griTestPoints.FirstDisplayedScrollingRowIndex = tmpIndex
                        griTestPoints.CurrentCell = griTestPoints(0, tmpIndex)
                    End If
                End If
                ' The dialog is disposed whether or not it was confirmed.
                fMnl.Dispose()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click
        gcNomProc.Add("ucCTPolarity:btnHelp_Click", , , Nothing)
        On Error GoTo eTag

        Dim fHelpImg As FrmHelpImage
        Dim sImgFilename As String = String.Empty

        ' Help image per module; any other module leaves the file name empty.
        Select Case m_ModuleID
            Case structures.MODULE_ID.CT_POLARITY_BY_IMPULSES
                sImgFilename = "CT - Polarity Check.jpg"
            Case structures.MODULE_ID.VT_POLARITY_BY_IMPULSES
                sImgFilename = "VT - Polarity Check.jpg"
        End Select

        fHelpImg = New FrmHelpImage()
        fHelpImg.Filename = g_fMain(sImgFilename)
        fHelpImg.ShowDialog()
        fHelpImg.Dispose()

        GoTo LeaveSubTag
eTag:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
LeaveSubTag:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub
#End Region

#Region " FUNCTIONS NOT OVERRIDES "

    ''' <summary>
    ''' Parent form.
    ''' </summary>
    ''' <remarks></remarks>
    Private m_FormResult As FrmResult
    Public Property Owner() As FrmResult
        Get
            Return m_FormResult
        End Get
        Set(ByVal value As FrmResult)
            m_FormResult = value
        End Set
    End Property

    ''' <summary>
    ''' Initializes the user control's values.
    ''' </summary>
    ''' <param name="FormParent">The parent form.</param>
    ''' <remarks>
    ''' Initializes some structures and prepares the user control with values given
    ''' from the parent form.
    ''' </remarks>
    Public Sub Init(ByVal FormParent As Object)
        ' The parent must be a FrmResult or the cast throws; Owner is used by Save and
        ' SaveOnlyCurrentChange, so Init must run before either.
        Owner = CType(FormParent, FrmResult)

        Call ResetDummyData()
    End Sub

#Region " GUI "
    Private Sub ResetDummyData()
        ' A plan entry that has keys loads its test under the first key and works on a clone, so
        ' edits do not reach the database until SaveTest; an entry without keys starts from a
        ' clone of def_POLARITYCT, for both CT and VT.
        If PlanTest.OrdinalKey.Length > 0 Then
            m_DummyData = CType(m_MyData.GetTest(PlanTest.testtype, PlanTest.OrdinalKey(0)), STSPrint.structures.struct_POLARITY).Clone
        Else
            m_DummyData = CType(defaults.def_POLARITYCT.Clone, STSPrint.structures.struct_POLARITY)
        End If
    End Sub

    ''' <summary>
    ''' Abilitazione Pulsanti Added/Remove Tap
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub CheckTap()
        ' An entry that already has a key can only be removed; one without a key can only be
        ' added.
        If PlanTest.OrdinalKey.Length > 0 Then
            btnAddTap.Enabled = False
            btnRemoveTap.Enabled = True
        Else
            btnAddTap.Enabled = True
            btnRemoveTap.Enabled = False
        End If
    End Sub

#End Region

#Region " INTERFACE DATABASE / CONTROL "

    Public Sub Save()
        ' Controls are copied into m_MyData first so the owner saves the current values.
        Call SaveControlValues()
        Call Owner.Save(m_MyData)
    End Sub

    Public Sub SaveOnlyCurrentChange()
        ' Same sequence as Save, but the owner is asked to save only the current change.
        Call SaveControlValues()
        Call Owner.SaveOnlyCurrentChange(m_MyData)
    End Sub

    ''' <summary>
    ''' Aggiorna la visualizzazione dell'interfaccia utente sulla base dell'elemento passato come argomento.
    ''' </summary>
    ''' <param name="Item">Elemento da utilizzare per aggiornare l'interfaccia utente.</param>
    ''' <remarks>
    ''' L'interfaccia utente dovrebbe essere aggiornata in base al database corrente e l'indice di prova corrente.
    ''' </remarks>
    Private Sub UpdateUI(ByRef Item As STSPrint.structures.struct_POLARITY)
        ' Reloading the combo can raise SelectedIndexChanged, so m_IsLoaded is cleared until the
        ' stored range has been reapplied.
        Dim bWasLoaded As Boolean = m_IsLoaded
        m_IsLoaded = False
        Combos.LoadComboOutputsHIGHIAC(Me.cmbTestRange, m_ModuleID, m_MyData)
        ' The stored range is set back on the freshly reloaded combo while change events are still
        ' ignored.
        Call Combos.SetComboOutputsHIGHIAC(Me.cmbTestRange, m_ModuleID, Item.Range, m_MyData)
        ' Restores the previous flag instead of forcing True, so UpdateUI can be called both
        ' during loading and afterwards.
        m_IsLoaded = bWasLoaded

        Combos.LoadComboPolarityDetector(Me.cmbDetector)
        Call Combos.SetComboPolarityDetector(Me.cmbDetector, Item.Detector)

        ' On and off times are shown in seconds.
        Call SetTextBoxValue(Me.txtTon, Item.Ton, "s", False)
        Call SetTextBoxValue(Me.txtToff, Item.Toff, "s", False)

        ' VT shows the amplitude in volts with a ceiling of 2000; every other module shows amperes
        ' with a ceiling of 800.
        If m_ModuleID = STSPrint.structures.MODULE_ID.VT_POLARITY_BY_IMPULSES Then
            Call SetTextBoxValue(Me.txtTestCurrent, Item.TestCurrent, "V", False)
            txtTestCurrent.PT_TxtMaxValue = 2000
        Else
            Call SetTextBoxValue(Me.txtTestCurrent, Item.TestCurrent, "A", False)
            txtTestCurrent.PT_TxtMaxValue = 800
        End If

        ' The grid is rebuilt last, from the item's test points.
        Call LoadGridTestPoints(Item.TestPoints)
    End Sub

    ''' <summary>
    ''' Salva sull'elemento passato come argomento il contenuto dell'interfaccia utente.
    ''' </summary>
    ''' <param name="Item">Elemento che dovrà poi essere salvato nel Database.</param>
    ''' <remarks>
    ''' Una volta che il database è stato chiuso le informazioni immesse vengono riportate 
    ''' anche a seguito dei database presenti all'interno del Piano di Prova dichiarato
    ''' come Default. Ciò per permettere una continuità dell'Utente che sta conducendo
    ''' una determinata tipologia di Prova.
    ''' </remarks>
    Private Sub SaveValues(ByRef Item As STSPrint.structures.struct_POLARITY)
        If m_ModuleID = STSPrint.structures.MODULE_ID.CT_POLARITY_BY_IMPULSES Then
            Item.Range = Combos.GetOutputHIGHIAC(Me.cmbTestRange.SelectedIndex, STSPrint.structures.MODULE_ID.CT_POLARITY_BY_IMPULSES, m_MyData)
        Else
            Item.Range = Combos.GetOutputHIGHIAC(Me.cmbTestRange.SelectedIndex, STSPrint.structures.MODULE_ID.VT_POLARITY_BY_IMPULSES, m_MyData)
        End If

        ' The detector is taken from the combo index cast to the enum, so the combo's item order
        ' must match the enum's order.
        Item.TestCurrent = Me.txtTestCurrent.PT_TxtValue
        Item.Detector = CType(Me.cmbDetector.SelectedIndex, STSPrint.CommonEnums.POL_DETECTION)
        Item.Ton = Me.txtTon.PT_TxtValue
        Item.Toff = Me.txtToff.PT_TxtValue

        Try
            If griTestPoints.DataSource IsNot Nothing Then
                Dim dt As DataTable = CType(griTestPoints.DataSource, DataTable)
                Dim i As Integer
                Dim dr As DataRow

                ' Row i is written back into TestPoints(i); the bitmap Tags give execution and
                ' evaluation, and the phase-shift text is parsed with CDbl. An exception stops the
                ' loop, and the rows not yet processed keep their earlier values.
                For i = 0 To dt.Rows.Count - 1
                    dr = dt.Rows(i)

                    Item.TestPoints(i).Location = dr.Item("colLocation").ToString()
                    Item.TestPoints(i).PhaseShift = CDbl(dr.Item("colPhaseShift"))
                    Item.TestPoints(i).Evaluate.usernote = dr.Item("colNote").ToString()

                    Item.TestPoints(i).Evaluate.execution = CType(CType(dr.Item("colExecution"), Bitmap).Tag, STSPrint.structures.EXECUTION_)
                    Item.TestPoints(i).Evaluate.evaluated = CType(CType(dr.Item("colEvaluated"), Bitmap).Tag, STSPrint.structures.EVALUATED_)
                Next
            End If
        Catch ex As Exception
        End Try

        Try
            ' Range, amplitude, detector and timings, but not the test points, go to every
            ' polarity entry of the shown module, and for CT also to def_POLARITYCT. New tests
            ' therefore start from the last used CT settings.
            If m_ModuleID = STSPrint.structures.MODULE_ID.CT_POLARITY_BY_IMPULSES Then
                For i As Integer = m_MyData.CT_Polarity.GetLowerBound(0) To m_MyData.CT_Polarity.GetUpperBound(0)
                    With m_MyData.CT_Polarity(i)
                        .Range = Item.Range
                        .TestCurrent = Item.TestCurrent
                        .Detector = Item.Detector
                        .Ton = Item.Ton
                        .Toff = Item.Toff
                    End With
                Next

                ' Riversamento valori nei defaults
                With defaults.def_POLARITYCT
                    .Range = Item.Range
                    .TestCurrent = Item.TestCurrent
                    .Detector = Item.Detector
                    .Ton = Item.Ton
                    .Toff = Item.Toff
                End With
            ElseIf m_ModuleID = STSPrint.structures.MODULE_ID.VT_POLARITY_BY_IMPULSES Then
                For i As Integer = m_MyData.VT_Polarity.GetLowerBound(0) To m_MyData.VT_Polarity.GetUpperBound(0)
                    With m_MyData.VT_Polarity(i)
                        .Range = Item.Range
                        .TestCurrent = Item.TestCurrent
                        .Detector = Item.Detector
                        .Ton = Item.Ton
                        .Toff = Item.Toff
                    End With
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Salva sul database il Tap di Test visualizzato.
    ''' </summary>
    ''' <remarks>
    ''' Dopo aver salvato i valori sul Database viene  anche richiamato il metodo
    ''' per il Riversamento dei valori immessi nei database collegati al Piano 
    ''' di Test definito come Default.
    ''' <see cref="SaveValues"/>
    ''' </remarks>
    Private Sub SaveControlValues()
        gcNomProc.Add("ucCTPolarity:SaveControlValues", , , Nothing)
        On Error GoTo eTag

        ' Copies the controls into the working copy and the shared settings into m_MyData, then
        ' stores the working copy under the plan entry's test type.
        Call SaveValues(m_DummyData)
        Call m_MyData.SaveTest(PlanTest.testtype, m_DummyData)

        GoTo LeaveSubTag
eTag:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
LeaveSubTag:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    Private Sub btnAddTap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddTap.Click
        ' The key count is used as a Boolean, so any nonzero count exits; a test is added only
        ' when the plan entry has no key yet.
        If PlanTest.OrdinalKey.Length Then Exit Sub

        If m_ModuleID = STSPrint.structures.MODULE_ID.CT_POLARITY_BY_IMPULSES Then
            ' The working copy is added as the test of the current plan entry; CheckTap then swaps
            ' the tap buttons and Save writes everything.
            m_MyData.AddTestNoTap(m_MyData.CT_TestPlan(PlanTestIndex), m_DummyData)
        Else
            m_MyData.AddTestNoTap(m_MyData.VT_TestPlan(PlanTestIndex), m_DummyData)
        End If

        Call CheckTap()
        Call Save()
    End Sub

    Private Sub btnRemoveTap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveTap.Click
        If m_ModuleID = STSPrint.structures.MODULE_ID.CT_POLARITY_BY_IMPULSES Then
            ' After removal, ResetDummyData reloads from whatever the plan entry now holds, and
            ' the controls are redrawn before saving.
            m_MyData.RemoveTestNoTap(m_MyData.CT_TestPlan(PlanTestIndex))
        Else
            m_MyData.RemoveTestNoTap(m_MyData.VT_TestPlan(PlanTestIndex))
        End If

        Call ResetDummyData()
        Call FillControlValues()
        Call Save()
    End Sub

    Private Sub btnPass_Click(sender As Object, e As EventArgs) Handles btnPass.Click
        Dim tmpIndex As Integer

        If griTestPoints.CurrentRow IsNot Nothing AndAlso m_DummyData.TestPoints IsNot Nothing AndAlso griTestPoints.CurrentRow.Index >= 0 AndAlso griTestPoints.CurrentRow.Index < m_DummyData.TestPoints.Length Then
            ' Marks the current point as passed and executed; UpdateUI then rebuilds the grid so
            ' its bitmap Tags carry the new state, because the next SaveValues reads those Tags
            ' back and would otherwise restore the old state.
            m_DummyData.TestPoints(griTestPoints.CurrentRow.Index).Evaluate.evaluated = _
                STSPrint.structures.EVALUATED_.OK_
            m_DummyData.TestPoints(griTestPoints.CurrentRow.Index).Evaluate.execution = _
                STSPrint.structures.EXECUTION_.EXECUTED_
            If griTestPoints.CurrentRow IsNot Nothing Then
                tmpIndex = griTestPoints.CurrentRow.Index
            End If
            Call UpdateUI(m_DummyData)

            ' Scroll to previous position and select the row if possible.
            If tmpIndex >= 0 AndAlso tmpIndex < griTestPoints.RowCount Then
                griTestPoints.FirstDisplayedScrollingRowIndex = tmpIndex
                griTestPoints.CurrentCell = griTestPoints(0, tmpIndex)
            End If
        End If


    End Sub

    Private Sub btnFail_Click(sender As Object, e As EventArgs) Handles btnFail.Click
        Dim tmpIndex As Integer

        If griTestPoints.CurrentRow IsNot Nothing AndAlso m_DummyData.TestPoints IsNot Nothing AndAlso griTestPoints.CurrentRow.Index >= 0 AndAlso griTestPoints.CurrentRow.Index < m_DummyData.TestPoints.Length Then
            ' Same as Pass, but the point is marked KO_.
            m_DummyData.TestPoints(griTestPoints.CurrentRow.Index).Evaluate.evaluated = _
                STSPrint.structures.EVALUATED_.KO_
            m_DummyData.TestPoints(griTestPoints.CurrentRow.Index).Evaluate.execution = _
                STSPrint.structures.EXECUTION_.EXECUTED_
            If griTestPoints.CurrentRow IsNot Nothing Then
                tmpIndex = griTestPoints.CurrentRow.Index
            End If
            Call UpdateUI(m_DummyData)

            ' Scroll to previous position and select the row if possible.
            If tmpIndex >= 0 AndAlso tmpIndex < griTestPoints.RowCount Then
                griTestPoints.FirstDisplayedScrollingRowIndex = tmpIndex
                griTestPoints.CurrentCell = griTestPoints(0, tmpIndex)
            End If
        End If

    End Sub

#End Region

    ''' <summary>
    ''' Builds a one-entry database for the shown module that holds the working copy and that
    ''' module's header, after giving the working copy a newly generated OrdinalKey; on error the
    ''' error is reported and the function returns Nothing.
    ''' </summary>
    Private Function CreateDummyTest() As STSPrint.MDDatabase.structDatabase
        Try
            Dim Database As New STSPrint.MDDatabase.structDatabase

            m_DummyData.OrdinalKey = Database.GenerateOrdinalKey()

            If m_ModuleID = STSPrint.structures.MODULE_ID.CT_POLARITY_BY_IMPULSES Then

                ReDim Database.CT_Polarity(0)
                Database.CT_Polarity.SetValue(m_DummyData, 0)
                Database.CT_Header = m_MyData.CT_Header

            ElseIf m_ModuleID = STSPrint.structures.MODULE_ID.VT_POLARITY_BY_IMPULSES Then

                ReDim Database.VT_Polarity(0)
                Database.VT_Polarity.SetValue(m_DummyData, 0)
                Database.VT_Header = m_MyData.VT_Header

            End If

            Return Database

        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try

    End Function

#End Region

    Public ReadOnly Property PlanTest() As STSPrint.structures.struct_Testplan
        Get
            ' Any module other than CT reads the VT plan list.
            If m_ModuleID = STSPrint.structures.MODULE_ID.CT_POLARITY_BY_IMPULSES Then
                Return m_MyData.CT_TestPlan(PlanTestIndex)
            Else
                Return m_MyData.VT_TestPlan(PlanTestIndex)
            End If
        End Get
    End Property

    Public ReadOnly Property IsRunningLevel() As Boolean
        Get
            ' True only while the instrument reports the RUNNING level; TableAdd_Click uses it to
            ' block changes during a run.
            Return g_fMain.TCPProtocol.Device.Level = ProtocolEnums.DeviceLevel.RUNNING
        End Get
    End Property

    ''' <summary>
    ''' The UI is reloaded from m_DummyData before repainting; the framework's own refreshes only
    ''' repaint.
    ''' </summary>
    Public Shadows Sub Refresh()
        Call UpdateUI(m_DummyData)
        MyBase.Refresh()
    End Sub

#Region " PROTOCOL ENVIRONMENT "
    ''' <summary>
    ''' Arrangia alcuni controlli in base al protocollo di comunicazione.
    ''' </summary>
    ''' <remarks>
    ''' Viene solitamente richiamato dopo che si è cambiato lo stato del protocollo TCP oppure quando si è
    ''' modificato il Tap mentre era attiva una procedura di Test.
    ''' </remarks>
    Public Sub RefreshControlsByProtocol()
        Try
            CheckLicense()

            ' Without remote control, Start and Stop stay disabled while editing and the tap
            ' buttons stay enabled.
            If Not g_fMain.RemoteControl Then
                UcFlash1.IsFlashOn = False
                btnStart.Enabled = False
                btnStop.Enabled = False

                Call EnableProtocolControls(True)

                Call CheckTap()

                Exit Sub
            End If

            ' IDLE allows editing and Start; RUNTEST locks editing and, only at the RUNNING level,
            ' enables Stop, the flash, the amplitude box and the Pass/Fail buttons. NOT_CONNECTED
            ' only updates the tap buttons, and STOPTEST and the other levels leave the controls
            ' as they are.
            Select Case g_fMain.TCPProtocol.Device.State
                Case ProtocolEnums.DeviceState.IDLE
                    UcFlash1.IsFlashOn = False
                    btnStart.Enabled = True
                    btnStop.Enabled = False

                    Call EnableProtocolControls(True)

                    Call CheckTap()
                Case ProtocolEnums.DeviceState.NOT_CONNECTED
                    Call CheckTap()
                Case ProtocolEnums.DeviceState.RUNTEST
                    UcFlash1.IsFlashOn = False
                    Call EnableProtocolControls(False)

                    Select Case g_fMain.TCPProtocol.Device.Level
                        Case ProtocolEnums.DeviceLevel.START
                        Case ProtocolEnums.DeviceLevel.RUNNING
                            btnStop.Enabled = True
                            UcFlash1.IsFlashOn = True

                            txtTestCurrent.Enabled = True

                            btnPass.Visible = True
                            btnFail.Visible = True

                        Case ProtocolEnums.DeviceLevel.RUNTEST
                        Case ProtocolEnums.DeviceLevel.TEST
                        Case ProtocolEnums.DeviceLevel.TYPE
                    End Select
                Case ProtocolEnums.DeviceState.STOPTEST

            End Select
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub
    Private Sub EnableProtocolControls(ByVal enable As Boolean)
        Try
            gboTestValues.Enabled = enable
            ' Same column rule as LoadGridTestPoints, except that location and note follow enable
            ' instead of the context menu.
            For Each row As DataGridViewRow In griTestPoints.Rows
                row.Cells(0).ReadOnly = True
                row.Cells(1).ReadOnly = True
                row.Cells(2).ReadOnly = Not enable
                row.Cells(3).ReadOnly = True
                row.Cells(4).ReadOnly = Not enable
                row.Cells(5).ReadOnly = True
            Next
            ' Locking also disables Start, Stop and both tap buttons and hides Pass/Fail;
            ' unlocking does not turn them back on, which is left to RefreshControlsByProtocol and
            ' CheckTap.
            If enable = False Then
                btnStart.Enabled = False
                btnStop.Enabled = False
                btnAddTap.Enabled = False
                btnRemoveTap.Enabled = False
                btnPass.Visible = False
                btnFail.Visible = False
            Else
                If griTestPoints.CurrentRow IsNot Nothing Then
                    Dim s As Integer = -1
                    s = griTestPoints.CurrentRow.Index
                End If
            End If
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

#Region " VALIDATION "
    ' Avvio Test
    Private Sub StartTest()
        Try

            ' Saves first so the database sent to the instrument holds the values shown, then
            ' builds it from the working copy with m_MyData.CreateDummyTest.
            Call SaveControlValues()
            Dim Database As STSPrint.MDDatabase.structDatabase = m_MyData.CreateDummyTest(PlanTest.testtype, m_DummyData)

            If g_fMain.TCPProtocol.Device.State = ProtocolEnums.DeviceState.IDLE Then
                If griTestPoints.CurrentRow Is Nothing Then
                    MessageBox.Show(g_fMain.Translations.GetString("messageBox(6)", ""), g_fMain.Translations.GetString("messageBoxWarningCaption", ""), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If

                ' Starts only from IDLE with a selected row; the current row index is passed as a
                ' Short, and device responses arrive in DeviceValuesCallback.
                g_fMain.TCPProtocol.StartTestWithIndex(Database, m_DummyData.OrdinalKey, PlanTest.testtype, New MDGlobal.DelegateEventDeviceValues(AddressOf DeviceValuesCallback), CType(griTestPoints.CurrentRow.Index, Short), 0)
                Call EnableProtocolControls(False)
            End If
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try

    End Sub

    ' STOP Test
    Private Sub StopTest()
        ' Stopping is sent only while the instrument is in the RUNNING level; the controls are
        ' locked until the protocol state is shown again.
        If g_fMain.TCPProtocol.Device.Level = ProtocolEnums.DeviceLevel.RUNNING Then
            g_fMain.TCPProtocol.StopTestPlan()
            Call EnableProtocolControls(False)
        End If

    End Sub

#End Region

#Region " CALLBACKS "
    ''' <summary>
    ''' Function with Delegate called when Start Command has been sent.
    ''' </summary>
    ''' <param name="Database"></param>
    ''' <param name="responceGetMeasure">always TRUE during START process</param>
    ''' <param name="KeepValueEnable">Defined if Keep-values button as to be enebled</param>
    ''' <remarks></remarks>
    Private Sub DeviceValuesCallback(ByVal Database As STSPrint.MDDatabase.structDatabase, ByVal responceGetMeasure As ProtocolEnums.ResponseValueGetMeasure, _
                                     ByVal KeepValueEnable As Boolean)
        ' On a HighLight response, an entry with no key first gets the working copy added as its
        ' test through btnAddTap_Click, which also saves; an entry that already has a key is just
        ' saved, and other responses change nothing.
        m_IsLoaded = False

        If (responceGetMeasure = ProtocolEnums.ResponseValueGetMeasure.HighLight) Then

            If PlanTest.OrdinalKey.Length = 0 Then
                btnAddTap_Click(Nothing, Nothing)
            Else
                Save()
            End If
        End If

        m_IsLoaded = True
    End Sub

#End Region

#End Region

    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click

        ' For instrument models 5 and 6 a warning message is shown and no test is started.
        If (g_fMain.instrumentModel) = 5 Or (g_fMain.instrumentModel) = 6 Then
            MessageBox.Show(MDMessages.Messages(535), "PADS", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' Avvio Start
        Call StartTest()

    End Sub

    Private Sub btnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStop.Click
        Call StopTest()
    End Sub

    Private Sub gboTestValues_Enter(sender As Object, e As EventArgs) Handles gboTestValues.Enter

    End Sub
End Class

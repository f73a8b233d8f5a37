' Hosts the line-impedance test of a test plan. It keeps a working copy of the test record from
' the database structure, shows a connection-diagram help image, saves the copy back, and exports
' the copy with its measures and results to an .xls workbook. PT_MyData must be set before
' PlanTestIndex or Init, because both reload the working copy through PlanTest, which indexes the
' plan list of m_MyData. Setting PlanTestIndex reloads the copy and refreshes the controls while
' m_IsLoaded is cleared. SaveOnlyCurrentChange writes the copy into m_MyData and hands m_MyData to
' the owning result form. Each procedure with an error handler pushes its name onto gcNomProc on
' entry and removes the last entry on exit.
Imports STSPrint.CommonEnums
Imports STSPrint
Imports STSPrint.structures
Imports NPOI.HSSF.Util
Imports System.IO
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel
Imports NPOI.SS.Util

Public Class ucGGLineImpedance

#Region "Constants"
    ''' <summary>
    ''' File name passed through g_fMain's default member to get the image shown by the help button.
    ''' </summary>
    Const HELP_IMAGE_FILENAME As String = "Line impedance.jpg"
#End Region

#Region "Attributes"
    ''' <summary>
    ''' Database structure that the plan and the test are read from and saved into; it is assigned
    ''' through PT_MyData.
    ''' </summary>
    Private m_MyData As MDDatabase.structDatabase
    Private m_TestPlanIndex As Integer
    Private m_FormResult As FrmResult
    Dim m_IsLoaded As Boolean

    ''' <summary>
    ''' Working copy of the line-impedance test: ResetDummyData refills it, SaveControlValues writes
    ''' it back and the Excel export reads it.
    ''' </summary>
    Private m_DummyData As structures.struct_LINEIMPEDANCE
#End Region

#Region "Properties"
    Friend Property PT_MyData() As MDDatabase.structDatabase
        Get
            Return m_MyData
        End Get
        Set(ByVal value As MDDatabase.structDatabase)
            m_MyData = value
        End Set
    End Property

    Public Property PlanTestIndex() As Integer
        Get
            PlanTestIndex = m_TestPlanIndex
        End Get
        Set(ByVal value As Integer)
            ' The index must be stored before ResetDummyData runs, because ResetDummyData reads
            ' PlanTest and therefore this index.
            m_IsLoaded = False
            m_TestPlanIndex = value
            ResetDummyData()
            FillControlValues()
            RefreshControlsByProtocol()
            m_IsLoaded = True
        End Set
    End Property

    Public Property Owner() As FrmResult
        Get
            Return m_FormResult
        End Get
        Set(ByVal value As FrmResult)
            m_FormResult = value
        End Set
    End Property

#End Region

#Region "Constructor"

    ''' <summary>
    ''' Translates the control's texts by looking up its name, with m_IsLoaded cleared while this
    ''' runs.
    ''' </summary>
    Private Sub ucGGLineImpedance_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        gcNomProc.Add("ucGGLineImpedance:ucGGLineImpedance_Load")

        On Error GoTo errorHandler
        m_IsLoaded = False

        ' 	TRASLAZIONE MASCHERA
        g_fMain.Translations.TranslateControls(Me.Name, Me)

        m_IsLoaded = True

        GoTo removeSub

errorHandler:
        nGestError = GestError(False)

        ' GestError chooses the recovery: 1 retries the failing line, 2 continues after it, and 0
        ' falls through to removeSub and leaves the procedure.
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
removeSub:
        ' Removes the name pushed on entry; an exit that skips this leaves the name on the
        ' gcNomProc stack.
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

#End Region

#Region "Methods"
    Private Sub ResetDummyData()
        ' The plan's first ordinal key selects the stored test; a plan without keys starts from a
        ' Clone of the defaults instead.
        If PlanTest.OrdinalKey.Length > 0 Then
            m_DummyData = DirectCast(m_MyData.GetTest(PlanTest.testtype, PlanTest.OrdinalKey(0)), structures.struct_LINEIMPEDANCE).Clone
        Else
            m_DummyData = defaults.def_GGLINEIMPEDANCE.Clone
        End If
    End Sub

    Private Sub FillControlValues()
        gcNomProc.Add("ucGGLineImpedance:FillControlValues")

        On Error GoTo errorHandler

        UpdateUI(m_DummyData)

        GoTo removeSub

errorHandler:
        nGestError = GestError(False)

        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select

removeSub:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    Private Sub UpdateUI(ByRef Item As structures.struct_LINEIMPEDANCE)
        m_IsLoaded = False
        m_IsLoaded = True
    End Sub

    ''' <summary>
    ''' Sets the owner and loads the working copy for the current PlanTestIndex, so PT_MyData has to
    ''' be assigned beforehand.
    ''' </summary>
    Public Sub Init(ByVal FormParent As Object)
        Owner = FormParent
        ResetDummyData()
    End Sub

    ''' <summary>
    ''' The working copy is stored into m_MyData before m_MyData goes to the owner; in the reverse
    ''' order the owner would receive data without the current change.
    ''' </summary>
    Public Sub SaveOnlyCurrentChange()
        SaveControlValues()
        Owner.SaveOnlyCurrentChange(m_MyData)
    End Sub
#End Region

    Private Sub btnHelp_Click(sender As System.Object, e As System.EventArgs) Handles btnHelp.Click
        gcNomProc.Add("ucGGLineImpedance:btnHelp_Click")

        On Error GoTo errorHandler

        ' visualizza finestra con immagine schema connessioni
        Dim cFormHelp As New FrmHelpImage

        cFormHelp.Filename = g_fMain(HELP_IMAGE_FILENAME)
        cFormHelp.ShowDialog()
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
        ' explicitly.
        cFormHelp.Dispose()

        GoTo removeSub
errorHandler:
        nGestError = GestError(False)

        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select

removeSub:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

#Region "Private Procedures"
    Public ReadOnly Property PlanTest() As structures.struct_Testplan
        Get
            ' Reads the plan entry at PlanTestIndex from m_MyData, so the index must be valid for
            ' GG_TestPlan.
            Return m_MyData.GG_TestPlan(PlanTestIndex)
        End Get
    End Property

    Public Sub RefreshControlsByProtocol()

    End Sub


#End Region

#Region "Save Change"
    Private Sub SaveControlValues()
        gcNomProc.Add("ucGGLineImpedance:SaveControlValues")

        On Error GoTo errorHandler

        SaveValues(m_DummyData)
        ' Stores the working copy under the plan's test type.
        m_MyData.SaveTest(PlanTest.testtype, m_DummyData)

        GoTo removeSub

errorHandler:
        nGestError = GestError(False)

        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select

removeSub:
        gcNomProc.Remove(gcNomProc.Count)

    End Sub

    Private Sub SaveValues(ByRef Item As structures.struct_LINEIMPEDANCE)

    End Sub


#End Region

    Private Sub btnExportExcel_Click(sender As System.Object, e As System.EventArgs) Handles btnExportExcel.Click
        gcNomProc.Add("ucGGLineImpedance:btnExportExcel_Click")

        On Error GoTo errorHandler

        'Open save dialog
        Dim fileDialog As New SaveFileDialog
        Dim rowIndex As Integer, saveResult As DialogResult
        Dim cellContent As List(Of String), cellContentResult As List(Of String)
        Dim additionalCellImpedance As List(Of String)
        Dim book As IWorkbook, sheet As ISheet, fs As FileStream
        Dim iMeasure As Integer

        'Configure SaveDialog
        fileDialog.Title = g_fMain.Translations.GetString("messageBox(34)", "")
        fileDialog.AddExtension = True
        fileDialog.CheckPathExists = True
        fileDialog.Filter = "Excel file (.xls)|*.xls"
        fileDialog.OverwritePrompt = True
        'Show the save dialog
        saveResult = fileDialog.ShowDialog()
        ' The cancel path returns before removeSub, so it removes its gcNomProc entry itself; the
        ' cursor has not been changed yet, so nothing else needs restoring.
        If (saveResult <> System.Windows.Forms.DialogResult.OK) Then
            'The user canceled the save
            gcNomProc.Remove(gcNomProc.Count)
            Exit Sub
        End If
        Cursor = Cursors.WaitCursor

        'cellContent
        cellContent = New List(Of String)
        ' Labels for the measure groups, picked by half the measure index; entry 3 is replaced
        ' below when parallel measures are off.
        cellContent.Add(ReportMessages(774))
        cellContent.Add(ReportMessages(775))
        cellContent.Add(ReportMessages(776))
        cellContent.Add(ReportMessages(777))
        cellContent.Add(ReportMessages(778))
        cellContent.Add(ReportMessages(779))
        'additionalCellImpedance
        additionalCellImpedance = New List(Of String)
        ' Row labels for the eight calculated impedances in the results section.
        additionalCellImpedance.Add(ReportMessages(780))
        additionalCellImpedance.Add(ReportMessages(781))
        additionalCellImpedance.Add(ReportMessages(782))
        additionalCellImpedance.Add(ReportMessages(783))
        additionalCellImpedance.Add(ReportMessages(784))
        additionalCellImpedance.Add(ReportMessages(785))
        additionalCellImpedance.Add(ReportMessages(786))
        additionalCellImpedance.Add(ReportMessages(787))
        'cellContentResult
        cellContentResult = New List(Of String)
        ' Labels for the eight results written in column 6 beside the calculated impedances.
        cellContentResult.Add(ReportMessages(788))
        cellContentResult.Add(ReportMessages(789))
        cellContentResult.Add(ReportMessages(790))
        cellContentResult.Add(ReportMessages(791))
        cellContentResult.Add(ReportMessages(792))
        cellContentResult.Add(ReportMessages(793))
        cellContentResult.Add(ReportMessages(794))
        cellContentResult.Add(ReportMessages(795))

        'Create a new Excel workbook
        book = New HSSFWorkbook
        ' The sheet is named after report message 761.
        sheet = book.CreateSheet(ReportMessages(761))

        'Set the width (in units of 1/256th of a character width)
        sheet.SetColumnWidth(0, 15 * 256)
        sheet.SetColumnWidth(2, 10 * 256)
        sheet.SetColumnWidth(3, 10 * 256)

        rowIndex = 0
        'Create the settings for the first row 
        GetSheetRow(sheet, rowIndex).CreateCell(0).SetCellValue(ReportMessages(762).ToString)
        GetSheetRow(sheet, rowIndex).CreateCell(2).SetCellValue(ReportMessages(763).ToString)

        rowIndex += 1
        'Create the settings for the second row 
        GetSheetRow(sheet, rowIndex).CreateCell(0).SetCellValue(String.Format("{0} < {1:0.0} {2}", ReportMessages(169), m_DummyData.MaxVoltage, ReportMessages(169)))
        ' IIf evaluates both MDMessages.Combos entries before it chooses one.
        GetSheetRow(sheet, rowIndex).CreateCell(2).SetCellValue(String.Format("{0}: {1}", ReportMessages(632), IIf(m_DummyData.Material = PT_MATERIAL_.ALU_, MDMessages.Combos(85), MDMessages.Combos(86))))

        rowIndex += 1
        'Create the settings I_test
        GetSheetRow(sheet, rowIndex).CreateCell(0).SetCellValue(String.Format("{0} = {1:0.00} {2}", ReportMessages(118), m_DummyData.TestCurrent, UnitOfMeasures(1)))
        'Create the settings t_measure 
        GetSheetRow(sheet, rowIndex).CreateCell(2).SetCellValue(String.Format("{0} = {1:0.0} {2}", ReportMessages(588), m_DummyData.TMeasurement, UnitOfMeasures(12)))

        rowIndex += 1
        'Create the settings for the first frequency
        GetSheetRow(sheet, rowIndex).CreateCell(0).SetCellValue(String.Format("{0} = {1:0.0} {2}", ReportMessages(765), m_DummyData.TestFrequencies(0).Frequency, UnitOfMeasures(0)))
        'Create the settings for the t_reference
        GetSheetRow(sheet, rowIndex).CreateCell(2).SetCellValue(String.Format("{0} = {1:0.0} {2}", ReportMessages(589), m_DummyData.TReference, UnitOfMeasures(12)))

        rowIndex += 1
        'Create the settings for the second frequency
        GetSheetRow(sheet, rowIndex).CreateCell(0).SetCellValue(String.Format("{0} = {1:0.0} {2}", ReportMessages(764), m_DummyData.TestFrequencies(1).Frequency, UnitOfMeasures(0)))
        'create the settings for the k 
        GetSheetRow(sheet, rowIndex).CreateCell(2).SetCellValue(String.Format("{0} = {1:0.00}", ReportMessages(590), m_DummyData.k))

        ' Leaves one blank row, so the measure title lands on row 6, its header on row 7 and
        ' measure data starts at row 8.
        rowIndex += 2
        'section measure
        GetSheetRow(sheet, rowIndex).CreateCell(0).SetCellValue(ReportMessages(715).ToString)

        rowIndex += 1
        'Create first row
        GetSheetRow(sheet, rowIndex).CreateCell(0).SetCellValue(ReportMessages(766).ToString)
        GetSheetRow(sheet, rowIndex).CreateCell(1).SetCellValue(ReportMessages(767).ToString)
        GetSheetRow(sheet, rowIndex).CreateCell(2).SetCellValue(ReportMessages(768).ToString)
        GetSheetRow(sheet, rowIndex).CreateCell(3).SetCellValue(ReportMessages(769).ToString)
        GetSheetRow(sheet, rowIndex).CreateCell(4).SetCellValue(ReportMessages(770).ToString)
        GetSheetRow(sheet, rowIndex).CreateCell(5).SetCellValue(ReportMessages(771).ToString)
        GetSheetRow(sheet, rowIndex).CreateCell(6).SetCellValue(ReportMessages(772).ToString)
        GetSheetRow(sheet, rowIndex).CreateCell(7).SetCellValue(ReportMessages(773).ToString)

        rowIndex += 1
        ' Without parallel measures, the fourth group label is replaced by message 819.
        If m_DummyData.ParallelOn = False Then
            cellContent(3) = ReportMessages(819)
        End If

        'Section measure values
        For iMeasure = m_DummyData.Measures.GetLowerBound(0) To m_DummyData.Measures.GetUpperBound(0)
            Select Case m_DummyData.Measures(iMeasure).meastype
                Case LINEIMPEDANCE_MEASTYPE.PHASE_AB_
                    rowIndex = 8 + m_DummyData.Measures(iMeasure).number - 1
                Case LINEIMPEDANCE_MEASTYPE.PHASE_BC_
                    rowIndex = 10 + m_DummyData.Measures(iMeasure).number - 1
                Case LINEIMPEDANCE_MEASTYPE.PHASE_CA_
                    rowIndex = 12 + m_DummyData.Measures(iMeasure).number - 1
                Case LINEIMPEDANCE_MEASTYPE.PHASE_ABC_ON
                    rowIndex = 14 + m_DummyData.Measures(iMeasure).number - 1
                Case LINEIMPEDANCE_MEASTYPE.PHASE_ABC_OFF_
                    If m_DummyData.ParallelOn = False Then
                        Continue For
                    End If
                    rowIndex = 16 + m_DummyData.Measures(iMeasure).number - 1
                Case LINEIMPEDANCE_MEASTYPE.PHASE_ABC_GND_
                    If m_DummyData.ParallelOn = False Then
                        Continue For
                    End If
                    rowIndex = 18 + m_DummyData.Measures(iMeasure).number - 1
            End Select

            ' Only the measure with number 1 writes the group label. CInt(iMeasure / 2) turns
            ' index 6 into label 3, and because CInt rounds halves to even, an odd index such as 3
            ' also gives label 2.
            If m_DummyData.Measures(iMeasure).number = 1 Then
                'Create the settings for the cell content of the measure 
                GetSheetRow(sheet, rowIndex).CreateCell(0).SetCellValue(cellContent(CInt(iMeasure / 2)))
            End If

            'set the frequency
            GetSheetRow(sheet, rowIndex).CreateCell(1).SetCellValue(m_DummyData.Measures(iMeasure).frequency)
            'Set the voltage
            GetSheetRow(sheet, rowIndex).CreateCell(2).SetCellValue(m_DummyData.Measures(iMeasure).voltagemeas)
            'Set the current
            GetSheetRow(sheet, rowIndex).CreateCell(3).SetCellValue(m_DummyData.Measures(iMeasure).currentmeas)

            'set the R measure
            GetSheetRow(sheet, rowIndex).CreateCell(4).SetCellValue(m_DummyData.Measures(iMeasure).RMeas)
            'Set the X measure
            GetSheetRow(sheet, rowIndex).CreateCell(5).SetCellValue(m_DummyData.Measures(iMeasure).XMeas)
            'Set the Z measure
            GetSheetRow(sheet, rowIndex).CreateCell(6).SetCellValue(m_DummyData.Measures(iMeasure).ZMeas)
            'Set the fi measure
            GetSheetRow(sheet, rowIndex).CreateCell(7).SetCellValue(m_DummyData.Measures(iMeasure).FiMeas)

            'the line impedance change every two lines
            rowIndex += 2
        Next iMeasure

        ' Results start below the measure block. Row 19 is used when only rows 8 to 15 can hold
        ' measures, and row 23 when the parallel rows up to 19 are in use. IIf returns Object,
        ' which is converted to Integer on assignment.
        rowIndex = IIf(m_DummyData.ParallelOn = False, 19, 23)
        'Section result value
        GetSheetRow(sheet, rowIndex).CreateCell(0).SetCellValue(ReportMessages(738).ToString)

        rowIndex += 1
        'Create the settings for the cell content of the result 
        GetSheetRow(sheet, rowIndex).CreateCell(0).SetCellValue(ReportMessages(766).ToString)
        GetSheetRow(sheet, rowIndex).CreateCell(1).SetCellValue(ReportMessages(770).ToString) 'R
        GetSheetRow(sheet, rowIndex).CreateCell(2).SetCellValue(ReportMessages(771).ToString) 'X
        GetSheetRow(sheet, rowIndex).CreateCell(3).SetCellValue(ReportMessages(772).ToString) 'Z
        GetSheetRow(sheet, rowIndex).CreateCell(4).SetCellValue(ReportMessages(773).ToString) 'Theta

        ' Columns 6 to 8 of the same header row title the result block, which shares its rows with
        ' the calculated values.
        GetSheetRow(sheet, rowIndex).CreateCell(6).SetCellValue(ReportMessages(797).ToString)
        GetSheetRow(sheet, rowIndex).CreateCell(7).SetCellValue(ReportMessages(798).ToString)
        GetSheetRow(sheet, rowIndex).CreateCell(8).SetCellValue(ReportMessages(766).ToString)

        ' Writes CalcMeasures 0 to 7 on consecutive rows, for example rows 21 to 28 without
        ' parallel measures, so CalcMeasures must hold at least eight entries.
        rowIndex += 1
        'Create the settings for the diferent value of impedance
        For iMeasure = 0 To 7
            'print R
            GetSheetRow(sheet, rowIndex).CreateCell(0).SetCellValue(additionalCellImpedance(iMeasure))
            GetSheetRow(sheet, rowIndex).CreateCell(1).SetCellValue(m_DummyData.CalcMeasures(iMeasure).R)
            'print X
            GetSheetRow(sheet, rowIndex).CreateCell(2).SetCellValue(m_DummyData.CalcMeasures(iMeasure).X)
            'print Z
            GetSheetRow(sheet, rowIndex).CreateCell(3).SetCellValue(m_DummyData.CalcMeasures(iMeasure).Z)
            'print theta 
            GetSheetRow(sheet, rowIndex).CreateCell(4).SetCellValue(m_DummyData.CalcMeasures(iMeasure).Fi)

            rowIndex += 1
        Next iMeasure

        ' Steps back to the first calculated row so the eight results fill columns 6 to 8 of the
        ' same rows; GetSheetRow returns those existing rows and keeps the cells already written.
        rowIndex = rowIndex - 8
        'Create the settings for the diferent result of impedance
        For iMeasure = 0 To 7
            GetSheetRow(sheet, rowIndex).CreateCell(6).SetCellValue(cellContentResult(iMeasure))

            ' Without parallel measures, a zero magnitude is written as an empty cell instead of
            ' 0.
            If m_DummyData.ParallelOn = False And m_DummyData.Results(iMeasure).Magnitude = 0.0 Then
                GetSheetRow(sheet, rowIndex).CreateCell(7).SetCellValue(String.Empty)
            Else
                GetSheetRow(sheet, rowIndex).CreateCell(7).SetCellValue(m_DummyData.Results(iMeasure).Magnitude)
            End If

            ' Results 1, 2, 5 and 6 get an empty phase cell. The others get their phase only when
            ' the magnitude is non-zero; otherwise column 8 gets no cell at all.
            If iMeasure = 1 Or iMeasure = 2 Or iMeasure = 5 Or iMeasure = 6 Then
                GetSheetRow(sheet, rowIndex).CreateCell(8).SetCellValue(String.Empty)
            Else
                If m_DummyData.Results(iMeasure).Magnitude <> 0.0 Then
                    GetSheetRow(sheet, rowIndex).CreateCell(8).SetCellValue(m_DummyData.Results(iMeasure).Phase)
                End If
            End If

            rowIndex += 1
        Next iMeasure

        'Save Excel sheet
        fs = IO.File.Create(fileDialog.FileName)
        book.Write(fs)
        fs.Close()

        MessageBox.Show(g_fMain.Translations.GetString("messageBox(35)", ""), "PADS", MessageBoxButtons.OK, MessageBoxIcon.Information)

        GoTo removeSub
errorHandler:
        nGestError = GestError(False)

        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select

removeSub:
        gcNomProc.Remove(gcNomProc.Count)
        ' Closes the stream on every path that reaches removeSub, including a failed Write;
        ' closing an already closed FileStream has no effect.
        If fs IsNot Nothing Then fs.Close()
        ' Restores the cursor that was set to WaitCursor before the workbook was built.
        Cursor = Cursors.Arrow


    End Sub

    ''' <summary>
    ''' Returns the row at the given index and creates it only when it is absent, because NPOI's
    ''' CreateRow replaces an existing row and would drop cells written earlier. With no sheet it
    ''' returns Nothing, and the caller's CreateCell then raises an error that the caller's handler
    ''' receives.
    ''' </summary>
    Private Function GetSheetRow(sheet As ISheet, row As Integer) As IRow
        Dim rowHndl As IRow = Nothing
        If IsNothing(sheet) Then
            Return rowHndl
        End If
        rowHndl = sheet.GetRow(row)
        If IsNothing(rowHndl) Then
            rowHndl = sheet.CreateRow(row)
        End If

        Return rowHndl
    End Function
End Class

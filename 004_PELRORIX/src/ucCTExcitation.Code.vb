' Shows and edits CT excitation data for the test plan chosen through PlanTestIndex and the tap
' chosen in cmbTaps. Setting PlanTestIndex rebuilds the tap list, resets and refills the controls,
' and refreshes them by protocol. While it does this, m_IsLoaded stays False so that change
' handlers firing during the refill do nothing. The table menu handlers edit m_DummyData and then
' call FillControlValues, which passes m_DummyData to UpdateUI; tap changes and grid edits call
' SaveControlValues first. The charts are drawn by the MDCTExcitation helpers, both on screen and
' in an off-screen chart that ExportBMP saves as a bitmap. Most methods push their name on
' gcNomProc and share the same On Error handler pattern.
Option Compare Text
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports Ext_Controls
Imports STSPrint.MDDatabase.structDatabase
Imports STSPrint.MDCommon
Imports STSPrint.MDCTExcitation
Imports STSPrint.structures
Imports STSPrint.CommonEnums
Imports STSPrint.Consts

Partial Public Class ucCTExcitation
    Inherits System.Windows.Forms.UserControl

#Region "Module"

    ''' <summary>
    ''' Gives direct access to m_MyData, which PlanTestIndex, ExportBMP, GetLocalExcitation and the
    ''' chkDrawAll and test-mode handlers read and write; assigning it refreshes nothing.
    ''' </summary>
    Friend Property PT_MyData() As STSPrint.MDDatabase.structDatabase
        Get
            PT_MyData = m_MyData
        End Get
        Set(Value As  STSPrint.MDDatabase.structDatabase)
            m_MyData = Value
        End Set
    End Property

    ''' <summary>
    ''' Holds the tap indexes built by FillTapsArray when PlanTestIndex is set; CheckTapNrIsDefined
    ''' searches it, and the setter replaces it without refreshing any control.
    ''' </summary>
    Public Property PT_TapsIdxs() As Integer()
        Get
            PT_TapsIdxs = m_TapsIdxs
        End Get
        Set(Value As  Integer())
            m_TapsIdxs = Value
        End Set
    End Property

    Public Property PlanTestIndex() As Integer
        Get
            PlanTestIndex = m_TestPlanIndex
        End Get
        Set(Value As Integer)

            ' Cleared first so that cmbTaps and grid change events raised while the controls
            ' refill return at once instead of calling SaveControlValues on half-loaded data.
            m_IsLoaded = False

            'Init del sottomenu in base al piano-test
            m_TestPlanIndex = Value

            ' Gives an empty, zero-length array rather than Nothing, so loops from 0 to -1 over it
            ' simply do not run.
            ReDim m_TapsIdxs(-1)
            ' Runs before ResetDummyData and FillControlValues, so the tap list for the new plan
            ' is in place before the controls are rebuilt.
            m_MyData.FillTapsArray(PlanTest, m_TapsIdxs, m_LastSelectedTap)

            ResetDummyData()

            'Mostro i dati
            FillControlValues()

            Call RefreshControlsByProtocol()

            ' Set only after the refresh, which re-arms the change handlers guarded by m_IsLoaded.
            m_IsLoaded = True
        End Set
    End Property

    ''' <summary>
    ''' Called on a test-mode tab change; as shown, it only pushes its name on gcNomProc and pops it
    ''' again.
    ''' </summary>
    Private Sub SetGraphModeLayout()

        ' Pushes the procedure name; the Remove(Count) at EXIT_LABEL pops the last entry, so every
        ' exit must pass through EXIT_LABEL to keep the list balanced.
        gcNomProc.Add("ucCTExcitation:SetGraphModeLayout")
        On Error GoTo GestError

        ' On the normal path this jump skips the handler.
        GoTo EXIT_LABEL

GestError:
        ' A result of 1 retries the failing statement, 2 continues after it, and 0 falls out of
        ' the Select to EXIT_LABEL; every handler in this class works the same way.
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select

EXIT_LABEL:

        gcNomProc.Remove(gcNomProc.Count)

    End Sub

    ''' <summary>Carico la tabella con i valori</summary>
    Private Sub LoadGridModeTable(ByVal MyCTExcConf As STSPrint.structures.struct_CT_EXCITATION)

        gcNomProc.Add("ucCTExcitation:LoadGridModeTable")
        On Error GoTo GestError

        Dim IMeasErr As Double
        Dim bFound As Boolean
        Dim nTpIdx As Integer
        Dim nExecutionIdx As Integer
        Dim rowNew As DataRow = Nothing
        'creazione di una tabella virtuale
        Dim tblCTExc As New DataTable("CT_EXT_TABLE")
        tblCTExc.Rows.Clear()
        With tblCTExc.Columns
            .Clear()
            .Add("colMTNumber", System.Type.GetType("System.Int32"))
            .Add("colExecuted", System.Type.GetType("System.Object"))
            .Add("colMTVNom", System.Type.GetType("System.String"))
            .Add("colMTINom", System.Type.GetType("System.String"))
            .Add("colMTVMeas", System.Type.GetType("System.String"))
            .Add("colMTIMeas", System.Type.GetType("System.String"))
            .Add("colMTErr100", System.Type.GetType("System.String"))
        End With
        ' Set when any point has an execution state other than NOT_EXECUTED_; later it makes the
        ' editable cells read-only.
        bFound = False

        'write table with values
        Dim RowIDX As Integer = 0
        If MyCTExcConf.TestPoints IsNot Nothing Then
            For nTpIdx = MyCTExcConf.TestPoints.GetLowerBound(0) To MyCTExcConf.TestPoints.GetUpperBound(0)
                rowNew = tblCTExc.NewRow()
                With MyCTExcConf.TestPoints(nTpIdx)
                    rowNew.Item("colMTNumber") = .Number
                    If .Evaluation.execution = EXECUTION_.EXECUTING_ Then
                        RowIDX = nTpIdx
                    End If
                    ' Execution values outside the image list show image 0. Any point whose
                    ' execution state is not NOT_EXECUTED_ locks the editable columns.
                    If CInt(.Evaluation.execution) >= 0 And CInt(.Evaluation.execution) < imgExecuted.Images.Count Then
                        nExecutionIdx = CInt(.Evaluation.execution)
                        If .Evaluation.execution <> EXECUTION_.NOT_EXECUTED_ Then
                            bFound = True
                        End If
                    Else
                        nExecutionIdx = 0
                    End If
                    rowNew.Item("colExecuted") = New System.Drawing.Bitmap(imgTableModeExecuted.Images(nExecutionIdx))
                    rowNew.Item("colMTVNom") = FormatValue(.Voltage, " ", 3, True)
                    rowNew.Item("colMTINom") = FormatValue(.INom, " ", 3, True)
                    rowNew.Item("colMTVMeas") = FormatValue(.VMis, " ", 3, True)
                    rowNew.Item("colMTIMeas") = FormatValue(.IMis, " ", 3, True)
                    ' The error is the absolute percentage gap between nominal and measured
                    ' current, rounded to two decimals; for example INom 2.0 and IMis 1.9 give 0.1
                    ' / 2 * 100 = 5. A zero INom shows 0 and avoids dividing by zero.
                    If .INom <> 0 Then
                        IMeasErr = Math.Abs(.INom - .IMis) / .INom * 100
                        IMeasErr = Math.Round(IMeasErr, 2)
                    Else
                        IMeasErr = 0
                    End If
                    rowNew.Item("colMTErr100") = FormatValue(IMeasErr, "", 2, False)
                    tblCTExc.Rows.Add(rowNew)
                End With
            Next
        End If

        'Imposto la sorgente dati
        With griModeTable
            ' The measured-voltage column is always hidden; the error column follows ResErr100,
            ' the same flag that chkResErr100 toggles.
            .Columns("colMTVMeas").Visible = False
            .Columns("colMTErr100").Visible = MyCTExcConf.ResErr100
            .DataSource = tblCTExc
        End With
        ' Columns 1 to 3 are editable only while the table context menu is enabled and no point
        ' has run; columns 0, 4 and 5, which follow the grid's own column order, are always
        ' read-only.
        Dim bEnableEdit As Boolean = ctxMenuTable.Enabled
        If bFound = True Then
            bEnableEdit = False
        End If
        Dim myRow As DataGridViewRow
        For Each myRow In griModeTable.Rows
            myRow.Cells(0).ReadOnly = True
            myRow.Cells(1).ReadOnly = Not bEnableEdit
            myRow.Cells(2).ReadOnly = Not bEnableEdit
            myRow.Cells(3).ReadOnly = Not bEnableEdit
            myRow.Cells(4).ReadOnly = True
            myRow.Cells(5).ReadOnly = True
        Next
        If RowIDX >= 0 Then
            ' With an empty table RowCount is 0, so the scroll and cell selection are skipped.
            If RowIDX < griModeTable.RowCount Then
                griModeTable.FirstDisplayedScrollingRowIndex = RowIDX
                'かかな確実にセル選択する
                griModeTable.CurrentCell = griModeTable(0, RowIDX)
            End If
        End If

        GoTo EXIT_LABEL

GestError:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select

EXIT_LABEL:

        gcNomProc.Remove(gcNomProc.Count)

    End Sub

    ''' <summary>Carico la tabella con i valori del grafico</summary>
    Private Sub LoadGridModeGraph(ByVal MyCTExcConf As STSPrint.structures.struct_CT_EXCITATION)

        gcNomProc.Add("ucCTExcitation:LoadGridModeGraph")
        On Error GoTo GestError

        ' Every row uses one execution state, taken from the whole curve rather than from single
        ' points, so all rows show the same image.
        Dim nPnt, CurrentExecution As Integer
        Dim rowNew As DataRow = Nothing
        'Creazione di una tabella virtuale
        Dim tblCTExc As New DataTable("CT_EXT_GRAPH")
        tblCTExc.Rows.Clear()
        With tblCTExc.Columns
            .Clear()
            .Add("colMGNumber", System.Type.GetType("System.Int32"))
            .Add("colGraphExecuted", System.Type.GetType("System.Object"))
            .Add("colMGVMeas", System.Type.GetType("System.String"))
            .Add("colMGIMeas", System.Type.GetType("System.String"))
        End With

        If CInt(MyCTExcConf.Evaluation.execution) >= 0 And CInt(MyCTExcConf.Evaluation.execution) < imgExecuted.Images.Count Then
            CurrentExecution = CInt(MyCTExcConf.Evaluation.execution)
        Else
            CurrentExecution = 0
        End If

        'write table with values
        If MyCTExcConf.XValues IsNot Nothing Then
            If MyCTExcConf.XValues.Count > 0 Then
                With MyCTExcConf
                    ' Rows follow the first curve only: XValues(0) supplies the current column and
                    ' YValues(0) the voltage column, and numbers are shown 1-based.
                    For nPnt = .XValues(0).GetLowerBound(0) To .XValues(0).GetUpperBound(0)
                        rowNew = tblCTExc.NewRow()
                        rowNew.Item("colMGNumber") = nPnt + 1
                        rowNew.Item("colGraphExecuted") = New System.Drawing.Bitmap(imgTableModeExecuted.Images(CurrentExecution))
                        ' When YValues(0) is shorter than XValues(0), the missing voltages show as
                        ' "-".
                        If nPnt <= .YValues(0).GetUpperBound(0) Then
                            rowNew.Item("colMGVMeas") = FormatValue(.YValues(0)(nPnt), " ", 3, True)
                        Else
                            rowNew.Item("colMGVMeas") = "-"
                        End If
                        rowNew.Item("colMGIMeas") = FormatValue(.XValues(0)(nPnt), " ", 3, True)
                        tblCTExc.Rows.Add(rowNew)
                    Next
                End With
            End If
        End If

        With griModeGraph
            ' Only columns that already exist at this point are made fixed-width and unsortable,
            ' because it runs before the new DataSource is bound.
            For AuxCol As Integer = 0 To .Columns.Count - 1
                .Columns(AuxCol).Resizable = DataGridViewTriState.False
                .Columns(AuxCol).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
            .DataSource = tblCTExc
        End With

        GoTo EXIT_LABEL

GestError:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select

EXIT_LABEL:

        gcNomProc.Remove(gcNomProc.Count)

    End Sub

    ''' <summary>
    ''' Called once from the Load handler; as shown, it only runs the gcNomProc and error-handler
    ''' frame.
    ''' </summary>
    Private Sub ChangeUserControlMessages()

        gcNomProc.Add("ucCTExcitation:ChangeUserControlMessages")
        On Error GoTo GestError

        GoTo EXIT_LABEL

GestError:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select

EXIT_LABEL:

        gcNomProc.Remove(gcNomProc.Count)

    End Sub

    ''' <summary>Sistemo il layout dei controlli</summary>
    Private Sub SetUserControlLayout()

        gcNomProc.Add("ucCTExcitation:SetUserControlLayout")
        On Error GoTo GestError

        'Disable Control
        EnableControls(Me.pnlCTExcitation, Not m_MyData.FileHeader.ReadOnly_)

        GoTo EXIT_LABEL

GestError:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select

EXIT_LABEL:

        gcNomProc.Remove(gcNomProc.Count)

    End Sub

    ''' <summary>Riempio i controlli per l'edit con i dati</summary>
    Private Sub FillControlValues()

        gcNomProc.Add("ucCTExcitation:FillControlValues")
        On Error GoTo GestError

        ' Always shows m_DummyData; CheckTap runs only when IsRunningLevel is False.
        Call UpdateUI(m_DummyData)

        If Not IsRunningLevel Then
            Call CheckTap()
        End If

        GoTo EXIT_LABEL

GestError:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select

EXIT_LABEL:

        gcNomProc.Remove(gcNomProc.Count)

    End Sub

    ''' <summary>
    ''' Linear search of m_TapsIdxs; for example {1, 3, 5} with TapIdx 3 gives True. Nothing or an
    ''' empty array gives False.
    ''' </summary>
    Private Function CheckTapNrIsDefined(ByVal TapIdx As Integer) As Boolean

        If m_TapsIdxs Is Nothing Then Return False

        For nTapIdx As Integer = m_TapsIdxs.GetLowerBound(0) To m_TapsIdxs.GetUpperBound(0)
            If m_TapsIdxs(nTapIdx) = TapIdx Then Return True
        Next

        Return (False)

    End Function

    Private Function ExportBMP(ByVal CurveMode As CommonEnums.CTEXC_CURVE_MODE) As Boolean

        gcNomProc.Add("ucCTExcitation:ExportBMP")
        On Error GoTo GestError

        Dim nIdx, Breadth, Height As Integer
        Dim sfd As System.Windows.Forms.SaveFileDialog
        Dim sPathName As String
        Dim oCTExc As CustomChart.CustomChart
        Dim graph As System.Drawing.Bitmap


        ' Looks for the record in the current plan whose Tap equals m_LastSelectedTap. If none
        ' matches, the For loop ends with nIdx one past the upper bound, which the next test
        ' detects.
        For nIdx = m_MyData.CT_Excitation.GetLowerBound(0) To m_MyData.CT_Excitation.GetUpperBound(0)
            If m_MyData.CT_TestPlan(m_TestPlanIndex).ContainsOrdinalKey(m_MyData.CT_Excitation(nIdx).OrdinalKey) Then
                If m_MyData.CT_Excitation(nIdx).Tap = m_LastSelectedTap Then
                    Exit For
                End If
            End If
        Next

        If nIdx <= m_MyData.CT_Excitation.GetUpperBound(0) Then
            ' Also requires m_LastSelectedTap - 1 to be a valid index of CT_Excitation; for
            ' example, with 3 records, tap 4 gives index 3, which is above 2, so nothing is
            ' exported.
            If m_LastSelectedTap - 1 < m_MyData.CT_Excitation.GetLowerBound(0) OrElse m_LastSelectedTap - 1 > m_MyData.CT_Excitation.GetUpperBound(0) Then
                GoTo EXIT_LABEL
            End If

            ' sfd and oCTExc stay Nothing on every earlier exit, so the disposal at EXIT_LABEL
            ' only touches objects that were actually created.
            sfd = New System.Windows.Forms.SaveFileDialog
            If CurveMode = CommonEnums.CTEXC_CURVE_MODE.CURVE_CHART_ Then
                If m_MyData.CT_Excitation(nIdx).XValues Is Nothing Then GoTo EXIT_LABEL
                ' The bitmap takes the size of the on-screen chart for the chosen mode, so the
                ' export matches the size of the visible view.
                Breadth = chartModeGraph.Width
                Height = chartModeGraph.Height
            Else
                If m_MyData.CT_Excitation(nIdx).TestPoints Is Nothing Then GoTo EXIT_LABEL
                Breadth = chartModeTable.Width
                Height = chartModeTable.Height
            End If

            With sfd
                .Title = "Export bitmap"
                .Filter = "Bitmap file (*.bmp)|*.bmp"
                .DefaultExt = "bmp"
                .OverwritePrompt = True
            End With

            If sfd.ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then GoTo EXIT_LABEL

            sPathName = sfd.FileName

            oCTExc = New CustomChart.CustomChart
            oCTExc.Width = Breadth
            oCTExc.Height = Height

            ' Both saturation limits are passed as Double.MinValue, whereas the chkDrawAll handler
            ' passes the maxima over all records.
            Call MDCTExcitation.PrepareChartCTExc(oCTExc, m_MyData.CT_Excitation(nIdx), Double.MinValue, Double.MinValue)

            If CurveMode = CommonEnums.CTEXC_CURVE_MODE.CURVE_CHART_ Then
                ' Chart mode also passes every excitation of the current plan through
                ' GetLocalExcitation; table mode draws only the selected record.
                Call MDCTExcitation.RedrawGraphCTExc(oCTExc, m_MyData.CT_Excitation(nIdx), GetLocalExcitation(), True)
            Else
                Call MDCTExcitation.RedrawGraphTableCTExc(oCTExc, m_MyData.CT_Excitation(nIdx))
            End If

            ' The bitmap is disposed here after saving, while the off-screen chart is disposed at
            ' EXIT_LABEL.
            graph = oCTExc.GetBitmap
            graph.Save(sPathName, System.Drawing.Imaging.ImageFormat.Bmp)
            graph.Dispose()
            graph = Nothing

            GoTo EXIT_LABEL
        End If

        GoTo EXIT_LABEL

GestError:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select

EXIT_LABEL:

        If sfd IsNot Nothing Then sfd.Dispose()
        If oCTExc IsNot Nothing Then oCTExc.Dispose()
        gcNomProc.Remove(gcNomProc.Count)

    End Function

    ''' <summary>
    ''' Linearly interpolates the X value (current) at a given Y value (voltage) and needs at least
    ''' two Y values, with lstX at least as long as lstY.
    ''' </summary>
    Private Function Interpolate(ByRef lstX As List(Of Double), ByRef lstY As List(Of Double), ByVal Voltage As Double) As Double

        Dim i1 As Integer
        Dim x1, x2, y1, y2 As Double

        If lstY.Count < 2 Then
            Throw New Exception("Not enough values")
        End If

        ' Stops at the first Y above Voltage; the clamps below keep i1 between 1 and Count - 1, so
        ' out-of-range voltages extrapolate from the first or last segment.
        For i1 = 0 To lstY.Count - 1
            If lstY(i1) > Voltage Then Exit For
        Next

        If i1 = 0 Then
            i1 = 1
        End If

        If i1 >= lstY.Count Then
            i1 = lstY.Count - 1
        End If

        y1 = lstY(i1 - 1)
        y2 = lstY(i1)

        x1 = lstX(i1 - 1)
        x2 = lstX(i1)

        ' For example, Y = {10, 20, 30} and X = {0.1, 0.2, 0.4} with Voltage 25 give i1 = 2 and
        ' 0.2 + 0.2 * 0.5 = 0.3; Voltage 5 gives i1 = 1 and 0.1 + 0.1 * (-0.5) = 0.05.
        Return (x1 + ((x2 - x1) * ((Voltage - y1) / (y2 - y1))))

    End Function

    Private Sub CheckLicense()

        gcNomProc.Add("ucCTExcitation:CheckLicense")
        On Error GoTo GestError

        ' The start, stop, keep, evaluate and clear buttons are shown only while the base license
        ' is valid.
        Me.BtnStart.Visible = g_fMain.isBaseLicenseValid
        Me.BtnStop.Visible = g_fMain.isBaseLicenseValid
        Me.btnKeepValues.Visible = g_fMain.isBaseLicenseValid
        Me.btnEvaluate.Visible = g_fMain.isBaseLicenseValid
        Me.btnClear.Visible = g_fMain.isBaseLicenseValid

        GoTo EXIT_LABEL

GestError:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select

EXIT_LABEL:

        gcNomProc.Remove(gcNomProc.Count)

    End Sub

#End Region

#Region "Events"

    Private Sub EventLoad_UserControl(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        gcNomProc.Add("ucCTExcitation:EventLoad_UserControl")
        On Error GoTo GestError

        ' Kept False during license, translation and layout setup, so change handlers fired by
        ' these steps are ignored.
        m_IsLoaded = False

        Call CheckLicense()

        g_fMain.Translations.TranslateControls(Me.Name, Me)
        'Imposto il layout sulla il testo e i colori
        Call SetUserControlLayout()
        Call ChangeUserControlMessages()


        m_IsLoaded = True

        GoTo EXIT_LABEL

GestError:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select

EXIT_LABEL:

        gcNomProc.Remove(gcNomProc.Count)

    End Sub

    ''' <summary>
    ''' Saves before m_LastSelectedTap changes, so the current edits are stored under the old tap.
    ''' </summary>
    Private Sub EventSelectedIndexChanged_cmbTaps(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTaps.SelectedIndexChanged

        Dim nLastIDX As Integer

        If Not m_IsLoaded Then Exit Sub
        'Salvo i dati correnti
        Call SaveControlValues()
        'Nuovo indice selezionato
        nLastIDX = CType(sender, ComboBox).SelectedIndex + 1
        ' The tap number is the combo index plus one, so the first item is tap 1, and a cleared
        ' selection (-1) gives 0.
        m_LastSelectedTap = nLastIDX

        'Mostro i dati
        Call ResetDummyData()
        Call FillControlValues()
        Call RefreshControlsByProtocol()

    End Sub

    Private Sub CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles griModeTable.CellValueChanged

        ' Every grid edit is saved at once, but only after loading has finished.
        If Not m_IsLoaded Then Exit Sub
        'Salvo i dati correnti
        Call SaveControlValues()

    End Sub

    Private Sub EventCheckedChanged_chkDrawAll(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDrawAll.CheckedChanged

        gcNomProc.Add("ucCTExcitation:EventCheckedChanged_chkDrawAll")
        On Error GoTo GestError

        Dim nIdx As Integer
        Dim ISaturation, VSaturation As Double

        ISaturation = Double.MinValue
        VSaturation = Double.MinValue

        ' Sets DrawAll on every record and takes the largest TestImax and TestVmax across all of
        ' them, starting from Double.MinValue; for example, TestImax values 0.5 and 2.0 give 2.0.
        For nIdx = m_MyData.CT_Excitation.GetLowerBound(0) To m_MyData.CT_Excitation.GetUpperBound(0)
            m_MyData.CT_Excitation(nIdx).DrawAll = CType(sender, CheckBox).Checked
            If m_MyData.CT_Excitation(nIdx).TestImax > ISaturation Then ISaturation = m_MyData.CT_Excitation(nIdx).TestImax
            If m_MyData.CT_Excitation(nIdx).TestVmax > VSaturation Then VSaturation = m_MyData.CT_Excitation(nIdx).TestVmax
        Next

        m_DummyData.DrawAll = CType(sender, CheckBox).Checked

        'Compongo il grafico
        Call MDCTExcitation.PrepareChartCTExc(chartModeGraph, m_DummyData, ISaturation, VSaturation)
        'Disegno i punti su grafico e tabella
        Call MDCTExcitation.RedrawGraphCTExc(chartModeGraph, m_DummyData, GetLocalExcitation(), True)
        'Creo il diagramma
        Call MDCTExcitation.PrepareChartCTExc(chartModeTable, m_DummyData, ISaturation, VSaturation)
        'Disegno i punti su grafico e tabella
        Call MDCTExcitation.RedrawGraphTableCTExc(chartModeTable, m_DummyData)

        GoTo EXIT_LABEL

GestError:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select

EXIT_LABEL:

        gcNomProc.Remove(gcNomProc.Count)

    End Sub

    Private Sub EventSelectedIndexChanged_tbcTestMode(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbcTestMode.SelectedIndexChanged

        gcNomProc.Add("ucCTExcitation:EventSelectedIndexChanged_tbcTestMode")
        On Error GoTo GestError

        If Not m_IsLoaded Then GoTo EXIT_LABEL

        'Imposto la modalità di visualizzazione sui valori dummy
        If CType(sender, TabControl).SelectedTab Is tbpTableMode Then
            m_DummyData.TestMode = STSPrint.CommonEnums.CTEXC_TEST_MODE.TEST_TABLE_
        Else
            m_DummyData.TestMode = STSPrint.CommonEnums.CTEXC_TEST_MODE.TEST_CHART_
        End If

        Dim nIdx As Integer
        ' The mode is copied to every record in CT_Excitation, not only to those of the current
        ' plan.
        For nIdx = m_MyData.CT_Excitation.GetLowerBound(0) To m_MyData.CT_Excitation.GetUpperBound(0)
            m_MyData.CT_Excitation(nIdx).TestMode = m_DummyData.TestMode
        Next

        Call SetGraphModeLayout()

        GoTo EXIT_LABEL

GestError:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select

EXIT_LABEL:

        gcNomProc.Remove(gcNomProc.Count)

    End Sub

    Private Sub EventSelectedIndexChanged_tbcGraphMode(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Does nothing until loading has finished.
        If Not m_IsLoaded Then Exit Sub

        Call SetGraphModeLayout()

    End Sub

    ''' <param name="sender">Oggetto</param>
    ''' <param name="e">Parametro evento</param>
    Private Sub EventCheckedChanged_chkErr100(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkResErr100.CheckedChanged

        ' Has no m_IsLoaded guard, so it updates the flag and the column at any time.
        m_DummyData.ResErr100 = CType(sender, CheckBox).Checked
        griModeTable.Columns("colMTErr100").Visible = m_DummyData.ResErr100

    End Sub

    ''' <summary>Setup export bmp</summary>
    Private Sub ExportGraphToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportGraphToolStripMenuItem.Click

        ' The export mode is chosen from the name of the chart that opened the context menu; any
        ' other source control is ignored.
        Dim mnu As Object = CType(sender, ToolStripMenuItem).Owner
        If TypeOf mnu Is ContextMenuStrip Then
            Dim ctrl As Object = CType(mnu, ContextMenuStrip).SourceControl
            If TypeOf ctrl Is CustomChart.CustomChart Then
                If CType(ctrl, CustomChart.CustomChart).Name = "chartModeGraph" Then
                    Call ExportBMP(CommonEnums.CTEXC_CURVE_MODE.CURVE_CHART_)
                ElseIf CType(ctrl, CustomChart.CustomChart).Name = "chartModeTable" Then
                    Call ExportBMP(CommonEnums.CTEXC_CURVE_MODE.CURVE_TABLE_)
                End If
            End If
        End If

    End Sub

#End Region

#Region "Table"

    ''' <summary>Aggiungo un punto dalla tabella dei test-point</summary>
    ''' <param name="sender">Oggetto</param>
    ''' <param name="e">Parametro evento</param>
    Private Sub TableAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxMenuTableAdd.Click

        ' Saves the current values even when a test is running, and only then refuses the change.
        Dim nTP_IDX As Integer
        'Salvo i dati correnti
        Call SaveControlValues()

        'not allow to change if running
        If IsRunningLevel Then Exit Sub

        ' Turns a missing array into an empty one, so UBound is -1 and ReDim Preserve below
        ' creates element 0.
        If m_DummyData.TestPoints Is Nothing Then
            ReDim m_DummyData.TestPoints(-1)
        End If

        ' Renumbers the existing points 1..n before appending; with two points they become 1 and
        ' 2, and the new point gets Number 3 and the voltage from txtTestVoltage.
        For nTP_IDX = m_DummyData.TestPoints.GetLowerBound(0) To m_DummyData.TestPoints.GetUpperBound(0)
            m_DummyData.TestPoints(nTP_IDX).Number = nTP_IDX + 1
        Next
        ReDim Preserve m_DummyData.TestPoints(UBound(m_DummyData.TestPoints) + 1)
        With m_DummyData.TestPoints(UBound(m_DummyData.TestPoints))
            .Number = m_DummyData.TestPoints.Length
            .Voltage = txtTestVoltage.PT_TxtValue
        End With

        Call FillControlValues()

    End Sub

    ''' <summary>Rimuovo un punto dalla tabella dei test-point</summary>
    ''' <param name="sender">Oggetto</param>
    ''' <param name="e">Parametro evento</param>
    ''' <remarks>default</remarks>
    Private Sub TableRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxMenuTableRemove.Click

        Dim arTmpTestPoints() As STSPrint.structures.struct_CTEXC_TestPoints, tpValue As Object
        ' Sizes the new array from the grid row count and assumes that the rows match
        ' m_DummyData.TestPoints index for index.
        If griModeTable.Rows.Count = 0 Then Exit Sub

        ' One fewer than the row count; with a single row ReDim(-1) leaves an empty array.
        ReDim arTmpTestPoints(griModeTable.Rows.Count - 2)

        Dim IdxJ As Integer = 0
        ' Copies every point except the current row and renumbers the rest; for example, four rows
        ' with row 1 selected keep rows 0, 2 and 3 as numbers 1, 2 and 3.
        For idxI As Integer = 0 To griModeTable.Rows.Count - 1
            If idxI <> griModeTable.CurrentRow.Index Then
                arTmpTestPoints(IdxJ) = m_DummyData.TestPoints(idxI)
                arTmpTestPoints(IdxJ).Number = IdxJ + 1
                IdxJ += 1
            End If
        Next

        'prendo l'array modificato
        tpValue = arTmpTestPoints.Clone
        m_DummyData.TestPoints = CType(tpValue, STSPrint.structures.struct_CTEXC_TestPoints())
        Call FillControlValues()

    End Sub

    ''' <summary>Tolgo un valore dalla tabella dei test-point</summary>
    ''' <param name="sender">Oggetto</param>
    ''' <param name="e">Parametro evento</param>
    Private Sub TableClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxMenuTableClear.Click

        Try
            ' Resets the selected point to a new default structure but keeps its Number and
            ' Voltage, which clears the remaining fields.
            If griModeTable.CurrentRow.Index >= 0 AndAlso griModeTable.CurrentRow.Index < m_DummyData.TestPoints.Length Then
                Dim nNum As Integer = m_DummyData.TestPoints(griModeTable.CurrentRow.Index).Number
                Dim nVoltage As Double = m_DummyData.TestPoints(griModeTable.CurrentRow.Index).Voltage
                m_DummyData.TestPoints(griModeTable.CurrentRow.Index) = New STSPrint.structures.struct_CTEXC_TestPoints
                m_DummyData.TestPoints(griModeTable.CurrentRow.Index).Number = nNum
                m_DummyData.TestPoints(griModeTable.CurrentRow.Index).Voltage = nVoltage
                Call FillControlValues()
            End If
        Catch ex As Exception

        End Try

    End Sub

#End Region

#Region "GetLocalExcitation"

    ''' <summary>
    ''' Returns the excitations whose OrdinalKey belongs to PlanTest, in array order starting at
    ''' index 0; any exception returns Nothing.
    ''' </summary>
    Private Function GetLocalExcitation() As STSPrint.structures.struct_CT_EXCITATION()

        Try
            Dim lstExc As New List(Of STSPrint.structures.struct_CT_EXCITATION)
            For nExcItem As Integer = 0 To m_MyData.CT_Excitation.GetUpperBound(0)
                If PlanTest.ContainsOrdinalKey(m_MyData.CT_Excitation(nExcItem).OrdinalKey) Then lstExc.Add(m_MyData.CT_Excitation(nExcItem))
            Next

            Return (lstExc.ToArray)
        Catch ex As Exception
            Return (Nothing)
        End Try

    End Function

#End Region

#Region "txtMeasVoltage_Validated"

    Private Sub txtMeasVoltage_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMeasVoltage.Validated

        Try
            ' A conversion failure, missing curve data or fewer than two points all reach the
            ' empty Catch, which leaves txtMeasCurrent unchanged.
            Dim MVoltage As Double = Convert.ToDouble(txtMeasVoltage.PT_TxtValue)

            ' Copies only the first curve into new lists, so the sorting below does not reorder
            ' m_DummyData.
            Dim lstXa As New List(Of Double)(m_DummyData.XValues(0))
            Dim lstYa As New List(Of Double)(m_DummyData.YValues(0))

            ' Each list is sorted on its own into ascending order before Interpolate searches the
            ' voltages.
            lstXa.Sort()
            lstYa.Sort()

            Dim CTAmount As Double = Interpolate(lstXa, lstYa, MVoltage)
            ' Shows the interpolated current, with unit "A", for the voltage the user entered.
            Call Utilities.SetTextBoxValue(txtMeasCurrent, CTAmount, "A", True)
        Catch ex As Exception : End Try

    End Sub

#End Region

End Class

' Partial code of a WinForms user control that edits the settings of one PT ratio tap test and
' shows its measures in a grid. It keeps the loaded database in m_MyData and a working record in
' m_DummyData, which is rebuilt from defaults each time PlanTestIndex is set and then pushed to
' the controls. Edits land in m_DummyData first, and SyncTap and SyncSTCS copy them into every
' m_MyData.PT_RatioTap entry of the matching ratio type. m_IsLoaded is cleared around programmatic
' loads so that change handlers which test it, such as the STCS checkbox handler, ignore those
' changes. Option Compare Text makes string comparisons with = in this file case-insensitive,
' including the vector group lookup in UpdateTurnRatio.
Option Compare Text
Imports STSPrint.MDDatabase.CTRATIO_DEFINIITIONS
Imports STSPrint.MDDatabase
Imports STSPrint.MDDatabase.PTCONF_DEFINITIONS
Imports STSPrint.MDDatabase.PTRATIO_DEFINITIONS
Imports STSPrint
Imports STSPRO.I18NStrings
Imports STSPRO.ModDeclaredStructureList
Imports STSPrintExlPT
Imports DPFormLibraryNS
Imports DPFormLibraryNS.ConversionFunctions

Partial Public Class ucPTRatioTap
    Inherits System.Windows.Forms.UserControl

#Region " Properties "
    ''' <summary>
    ''' Object member that stores all the activation protocol global data
    ''' </summary>
    ''' <remarks></remarks>
    Friend Property PT_MyData() As STSPrint.MDDatabase.structDatabase
        Get
            PT_MyData = m_MyData
        End Get
        Set(ByVal value As STSPrint.MDDatabase.structDatabase)
            ' Storing the database also reloads the test range combo from it, with m_IsLoaded
            ' False so that handlers which test the flag ignore the combo changes this load
            ' causes.
            m_MyData = value
            '------------------------------
            m_IsLoaded = False
            '------------------------------
            Combos.LoadComboOutputsHIGHIAC(cmbTestRange, structures.MODULE_ID.PT_RATIO, m_MyData)
            '------------------------------
            m_IsLoaded = True
        End Set
    End Property

    ''' <summary>
    ''' This property stores the test plan selected for the user control
    ''' </summary>
    ''' <remarks></remarks>
    Public Property PlanTestIndex() As Integer
        Get
            PlanTestIndex = m_TestPlanIndex
        End Get
        Set(ByVal value As Integer)
            '--------------------------------
            m_IsLoaded = False
            '--------------------------------
            m_TestPlanIndex = value
            '------------ reset the sides arrays
            ReDim m_RatioTypeIdxs(-1)
            ' ReDim with upper bound -1 leaves each index array empty rather than Nothing. The
            ' CheckXxxIsDefined functions then return False until FillSideArrays adds indexes and
            ' last-selected values for the plan test.
            ReDim m_HVTapsIdxs(-1)
            ReDim m_LVTapsIdxs(-1)
            ReDim m_TTapsIdxs(-1)
            '------------ fill side array
            m_MyData.FillSideArrays(PlanTest, m_RatioTypeIdxs, m_LastSelectedRatioType, m_HVTapsIdxs, m_HVLastSelectedTap, m_LVTapsIdxs, m_LVLastSelectedTap, m_TTapsIdxs, m_TLastSelectedTap)
            '------------
            m_DummyData = defaults.def_PTRATIO.Clone
            ' The order matters: m_DummyData is rebuilt and reset first, the controls are then
            ' filled from it, and RefreshControlsByProtocol runs last so it acts on controls that
            ' already hold the new values.
            Call Me.ResetDummyData()
            '-----------
            Call Me.FillControlValues()
            Call Me.RefreshControlsByProtocol()
            '--------------------------
            m_IsLoaded = True
        End Set
    End Property
#End Region

#Region " Utility Functions "
    ''' <summary>
    ''' Searches m_MyData.PT_RatioTap linearly for the first entry whose ratio type and primary,
    ''' secondary and tertiary taps all equal the last selected ones. It returns that position, or
    ''' -1 when there is no match or when the plan test does not hold m_DummyData's ordinal key.
    ''' </summary>
    Private Function GetTestIndex() As Integer
        Try
            Dim indice As Integer
            For indice = m_MyData.PT_RatioTap.GetLowerBound(0) To m_MyData.PT_RatioTap.GetUpperBound(0)
                If m_MyData.PT_RatioTap(indice).RatioType = m_LastSelectedRatioType And m_MyData.PT_RatioTap(indice).TapPrimary = m_HVLastSelectedTap And m_MyData.PT_RatioTap(indice).TapSecondary = m_LVLastSelectedTap And m_MyData.PT_RatioTap(indice).TapTertiary = m_TLastSelectedTap Then
                    Exit For
                End If
            Next
            ' With no match the For loop leaves indice one past the upper bound. For example, with
            ' entries 0 to 3 the loop ends with indice 4, and this test turns it into -1. An empty
            ' array has an upper bound of -1, so the loop never runs, indice stays 0, and the
            ' result is also -1.
            If indice > m_MyData.PT_RatioTap.GetUpperBound(0) Or Not PlanTest.ContainsOrdinalKey(m_DummyData.OrdinalKey) Then
                indice = -1
            End If
            '-----
            GetTestIndex = indice
            '------
        Catch ex As Exception
            ' Any exception, for example PT_RatioTap being Nothing, is reported and then treated
            ' as "not found".
            g_fMain.ManageInternalError(ex)
            Return -1
        End Try
    End Function

#Region " Check Pt Ratio Tap Is Defined Functions "
    ''' <summary>
    ''' Unlike the tap checks, this one also returns False for an empty array. The enum value is
    ''' compared against the integer list by its numeric value.
    ''' </summary>
    Private Function CheckRatioTypeIsDefined(ByVal ratioType As CommonEnums.PT_RATIOTYPE) As Boolean
        '-----------------------------
        If m_RatioTypeIdxs Is Nothing OrElse m_RatioTypeIdxs.Count = 0 Then Return False
        '-----------------------------
        Dim aList As New List(Of Integer)(m_RatioTypeIdxs)
        Return aList.Contains(ratioType)
    End Function
    ''' <summary>
    ''' The tap checks return False only for Nothing. An empty array also yields False because
    ''' Contains finds nothing in it. Each call copies the array into a new list before searching.
    ''' </summary>
    Private Function CheckHVTapNrIsDefined(ByVal tapIdx As Integer) As Boolean
        '-----------------------------
        If m_HVTapsIdxs Is Nothing Then Return False
        '-----------------------------
        Dim aList As New List(Of Integer)(m_HVTapsIdxs)
        Return aList.Contains(tapIdx)
    End Function
    Private Function CheckLVTapNrIsDefined(ByVal tapIdx As Integer) As Boolean
        '-----------------------------
        If m_LVTapsIdxs Is Nothing Then Return False
        '-----------------------------
        Dim aList As New List(Of Integer)(m_LVTapsIdxs)
        Return aList.Contains(tapIdx)
    End Function
    Private Function CheckTTapNrIsDefined(ByVal tapIdx As Integer) As Boolean
        '-----------------------------
        If m_TTapsIdxs Is Nothing Then Return False
        '-----------------------------
        Dim aList As New List(Of Integer)(m_TTapsIdxs)
        Return aList.Contains(tapIdx)
    End Function
#End Region

    ''' <summary>
    ''' This function sets the user control layout
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetUserControlLayout()
        ' Pushes the procedure name onto gcNomProc on entry. Every exit path reaches ExitProc,
        ' which removes the last entry again, so the stack stays balanced.
        gcNomProc.Add("ucPTRatioTap:SetUserControlLayout")
        On Error GoTo ErrorHandler
        ' Both phase combos are always disabled here, whatever the loaded data holds.
        cmbPTPhases.Enabled = False
        cmbPTOnePhase.Enabled = False
        GoTo ExitProc
' GestError chooses how to recover: 1 retries the failing line, 2 continues with the line after
' it, and 0 falls through to ExitProc and leaves the procedure.
ErrorHandler:
        nGestError = GestError()
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
ExitProc:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    ''' <summary>
    ''' Shows m_DummyData in the controls, then validates the tap selection.
    ''' </summary>
    Private Sub FillControlValues()
        gcNomProc.Add("ucPTRatioTap:FillControlValues")
        On Error GoTo ErrorHandler
        Me.UpdateUI(m_DummyData)
        '-------------------------
        If g_fMain.TCPProtocol.Device.State <> ProtocolEnums.DeviceState.RUNTEST Then
            ' The tap check is skipped while the device is running a test, so the controls are
            ' refreshed without validating the tap during a run.
            Call Me.CheckTap()
        End If
        GoTo ExitProc
ErrorHandler:
        nGestError = GestError()
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
ExitProc:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    ''' <summary>
    ''' Rebuilds the measures grid from a new DataTable on each call, with one row per element of
    ''' Measures. Phase letters and nominal primary voltage are always filled in. The measured
    ''' values and the evaluation icon are only shown for executed or executing measures.
    ''' </summary>
    Private Sub LoadGridPTRatioMeasures(ByVal Measures() As structures.struct_PTRATIO_Measures)
        gcNomProc.Add("ucPTRatioTap:LoadGridPTRatioMeasures")
        On Error GoTo ErrorHandler
        Dim i As Integer
        Dim imageIdx As Integer
        Dim aRow As DataRow = Nothing
        ' Passing Nothing still binds an empty table with all the columns, so the grid is cleared
        ' rather than left showing old rows.
        Dim dTable As New DataTable("PTRATIO_MEASURES")

        '----------------------------
        dTable.Rows.Clear()
        With dTable.Columns
            .Clear()
            .Add("colExecution", Type.GetType("System.Object"))
            .Add("colPhase", Type.GetType("System.String"))
            .Add("colVPrimNom", Type.GetType("System.String"))
            .Add("colVPrim", Type.GetType("System.String"))
            .Add("colIPrim", Type.GetType("System.String"))
            .Add("colFiIPrim", Type.GetType("System.String"))
            .Add("colVSec", Type.GetType("System.String"))
            .Add("colFiVSec", Type.GetType("System.String"))
            .Add("colRatio", Type.GetType("System.String"))
            .Add("colErr100", Type.GetType("System.String"))
            .Add("colEvaluated", Type.GetType("System.Object"))
        End With
        '----------------------------------------------------
        If Not Measures Is Nothing Then
            For i = Measures.GetLowerBound(0) To Measures.GetUpperBound(0)
                aRow = dTable.NewRow
                '--------------------------------
                With Measures(i)
                    ' An execution code outside the image list falls back to image 0. For example,
                    ' code 5 with three images in imgExecuted shows image 0.
                    If .Evaluation.execution >= 0 And .Evaluation.execution < imgExecuted.Images.Count Then
                        imageIdx = .Evaluation.execution
                    Else
                        imageIdx = 0
                    End If
                    aRow("colExecution") = New Drawing.Bitmap(imgExecuted.Images(imageIdx))
                    ' A phase other than PHASE_A/PHASE_B/PHASE_C leaves the cell empty.
                    Select Case .Phase
                        Case structures.PT_PHASE_.PHASE_A : aRow("colPhase") = "A"
                        Case structures.PT_PHASE_.PHASE_B : aRow("colPhase") = "B"
                        Case structures.PT_PHASE_.PHASE_C : aRow("colPhase") = "C"
                    End Select
                    aRow("colVPrimNom") = FormatValue(.VPrimNom, " ", 1)
                    '--------------------------------------
                    If (.Evaluation.execution = structures.EXECUTION_.EXECUTED_ Or .Evaluation.execution = structures.EXECUTION_.EXECUTING_) Then
                        ' Decimal places differ per column: voltages and phases get 1, current and
                        ' secondary voltage get 3, ratio gets 4 and error gets 2.
                        aRow("colVPrim") = FormatValue(.VPrim, " ", 1)
                        aRow("colIPrim") = FormatValue(.IPrim, " ", 3)
                        aRow("colFiIPrim") = FormatValue(.FiIPrim, " ", 1)
                        aRow("colVSec") = FormatValue(.VSec, " ", 3)
                        aRow("colFiVSec") = FormatValue(.FiVSec, " ", 1)
                        aRow("colRatio") = FormatValue(.Ratio, " ", 4)
                        aRow("colErr100") = FormatValue(.Err100, " ", 2)
                        If .Evaluation.evaluated >= 0 And .Evaluation.evaluated < imgEvaluated.Images.Count Then
                            imageIdx = .Evaluation.evaluated
                        Else
                            imageIdx = 0
                        End If
                        aRow("colEvaluated") = New Drawing.Bitmap(imgEvaluated.Images(imageIdx))
                    Else
                        ' Measures that are neither executed nor executing show empty value cells
                        ' and evaluation image 0.
                        aRow("colVPrim") = ""
                        aRow("colIPrim") = ""
                        aRow("colFiIPrim") = ""
                        aRow("colVSec") = ""
                        aRow("colFiVSec") = ""
                        aRow("colRatio") = ""
                        aRow("colErr100") = ""
                        aRow("colEvaluated") = New Drawing.Bitmap(imgEvaluated.Images(0))
                    End If
                End With
                '----------------------------
                dTable.Rows.Add(aRow)
            Next
        End If
        '----------------------------------------------------
        With griMeasures
            ' The loop acts on the columns the grid has before the new table is bound, making them
            ' fixed-size and not sortable.
            For i = 0 To .Columns.Count - 1
                .Columns(i).Resizable = DataGridViewTriState.False
                .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
            .DataSource = dTable
        End With
        '----------------------------------------------------
        GoTo ExitProc
ErrorHandler:
        nGestError = GestError()
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
ExitProc:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    ''' <summary>
    ''' Shows the automatic tap changer fields (actual, start and stop tap, and pulse) only when
    ''' AutoTap is not NONE_. The phase combo is handled separately and depends on AutoPhase.
    ''' </summary>
    Private Sub SetSTCSOptionsVisibility(ByRef Item As structures.struct_PT_RATIO)
        Try
            With Item
                '---------------------
                If .TapChanger.AutoTap = CommonEnums.PT_TAPTYPE.NONE_ Then
                    lblSTCSActualTap.Visible = False
                    cmbSTCSActualTap.Visible = False
                    lblSTCSPulse.Visible = False
                    txtSTCSPulse.Visible = False
                    lblSTCSStartTap.Visible = False
                    cmbSTCSStartTap.Visible = False
                    lblSTCSStopTap.Visible = False
                    cmbSTCSStopTap.Visible = False
                Else
                    lblSTCSActualTap.Visible = True
                    cmbSTCSActualTap.Visible = True
                    lblSTCSPulse.Visible = True
                    txtSTCSPulse.Visible = True
                    lblSTCSStartTap.Visible = True
                    cmbSTCSStartTap.Visible = True
                    lblSTCSStopTap.Visible = True
                    cmbSTCSStopTap.Visible = True
                End If
                '-----------
                If .TapChanger.AutoPhase = CommonEnums.PT_TAPPHASE.NONE_ Then
                    cmbSTCSPhase.Visible = False
                Else
                    cmbSTCSPhase.Visible = True
                    ' The phase combo is reloaded and reselected on each call when the tap changer
                    ' has an AutoPhase other than NONE_.
                    Call Combos.LoadComboSTCSPhases(cmbSTCSPhase)
                    Call Combos.SetComboSTCSPhases(cmbSTCSPhase, .TapChanger.Phase)
                End If
            End With
            '------------------
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub
#End Region

#Region " Functions that manage the operations on the PT ratio tap "
    ''' <summary>
    ''' Replaces every measure with a fresh record that keeps only its phase and takes the given
    ''' primary voltage and current. All other fields, including the evaluation, return to their
    ''' default values. If Measures is Nothing, GetUpperBound throws, and the exception goes to the
    ''' caller's handler.
    ''' </summary>
    Private Sub ResetMeasures(ByRef Item As structures.struct_PT_RATIO, ByVal VPrim As Double, ByVal IPrim As Double)
        For ii = 0 To Item.Measures.GetUpperBound(0)
            Dim DefPhase = Item.Measures(ii).Phase
            Item.Measures(ii) = New structures.struct_PTRATIO_Measures With {.VPrim = VPrim, .IPrim = IPrim, .Phase = DefPhase}
        Next
    End Sub

    ''' <summary>
    ''' Copies the test range, voltage and frequency of m_DummyData into every PT_RatioTap entry of
    ''' the same ratio type and clears their measures. It returns True when the change was applied,
    ''' and False when the user declines or an exception occurs.
    ''' </summary>
    Private Function SyncTap(ByVal CheckResults As Object) As Boolean
        Try
            Dim i, j As Object
            '-----------------------
            i = 0 : j = 0
            ' CheckResults is late-bound, so any value that compares equal to True enables the
            ' confirmation step.
            If (CheckResults = True) Then   'Check if measures are executed
                '-------------------------
                For i = 0 To m_MyData.PT_RatioTap.GetUpperBound(0)
                    With m_MyData.PT_RatioTap(i)
                        For j = 0 To .Measures.GetUpperBound(0)
                            If (.Measures(j).Evaluation.execution = structures.EXECUTION_.EXECUTED_) Then
                                ' The question is asked for each executed measure found. The first
                                ' No answer returns before any data is changed.
                                Dim aMsgClass As New DecodeErrorMessage
                                '-----------------
                                If MessageBox.Show(aMsgClass.HandleProgramMessage(9), "PADS", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                                    Return False
                                End If
                            End If
                        Next
                    End With
                Next
            End If

            '-----------------------
            Call ResetMeasures(m_DummyData, m_DummyData.TestV, m_DummyData.TestFrequency)
            '--------------
            For i = 0 To m_MyData.PT_RatioTap.GetUpperBound(0)
                ' Matching here uses m_DummyData.RatioType. Every entry of that type is updated,
                ' whatever its taps.
                With m_MyData.PT_RatioTap(i)
                    If .RatioType = m_DummyData.RatioType Then
                        .TestRange = m_DummyData.TestRange
                        .TestV = m_DummyData.TestV
                        .TestFrequency = m_DummyData.TestFrequency

                        Call ResetMeasures(m_MyData.PT_RatioTap(i), m_DummyData.TestV, m_DummyData.TestFrequency)    'Reset the measures to the default test range
                    End If
                End With
            Next
            ' The return value is only set after all entries have been updated, so an exception
            ' partway through leaves the function returning False.
            SyncTap = True
            '-----------------------
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Function

    ''' <summary>
    ''' Copies m_DummyData's tap changer settings, through Clone, into every PT_RatioTap entry whose
    ''' ratio type equals m_LastSelectedRatioType. Entries of other ratio types keep their own tap
    ''' changer settings.
    ''' </summary>
    Private Sub SyncSTCS()
        Try
            Dim i As Object = 0
            For i = 0 To m_MyData.PT_RatioTap.GetUpperBound(0)
                With m_MyData.PT_RatioTap(i)
                    If .RatioType = m_LastSelectedRatioType Then
                        .TapChanger = m_DummyData.TapChanger.Clone
                    End If
                End With
            Next
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub
    ''' <summary>
    ''' This function updates turn ratio parameter with new HV and LV values selected
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub UpdateTurnRatio()
        ' Builds a vector group key from the primary description, the secondary or tertiary
        ' description and the group number with underscores removed. It looks that key up in the k
        ' lists to get a factor F, then sets NomRatio to the nominal primary voltage divided by
        ' the chosen side's voltage, times F.
        Try
            Dim primarySecondaryGroup As String
            primarySecondaryGroup = String.Empty
            '---------------------------------------------
            Select Case m_LastSelectedRatioType
                Case CommonEnums.PT_RATIOTYPE.HV_LV_
                    primarySecondaryGroup = String.Format("{0}{1}{2}", MD_STSPRO.GetGroupPrimaryDesc(m_DummyData.ptConfiguration.VectorGroup.Primary), _
                                                MD_STSPRO.GetGroupSecondaryDesc(m_LastSelectedRatioType, m_DummyData.ptConfiguration.VectorGroup.Primary, m_DummyData.ptConfiguration.VectorGroup.Secondary), _
                                                m_DummyData.ptConfiguration.VectorGroup.NumberSecondary.ToString.Replace("_", String.Empty))
                Case CommonEnums.PT_RATIOTYPE.HV_T_
                    primarySecondaryGroup = String.Format("{0}{1}{2}", MD_STSPRO.GetGroupPrimaryDesc(m_DummyData.ptConfiguration.VectorGroup.Primary), _
                                                MD_STSPRO.GetGroupTertiaryDesc(m_DummyData.ptConfiguration.VectorGroup.Primary, m_DummyData.ptConfiguration.VectorGroup.Tertiary), _
                                                m_DummyData.ptConfiguration.VectorGroup.NumberTertiary.ToString.Replace("_", String.Empty))
            End Select
            ' The key is upper-cased before the lookup, and because Option Compare Text is on, the
            ' = in each lambda also compares without regard to case.
            primarySecondaryGroup = primarySecondaryGroup.ToUpper
            '------------------------------------------
            Dim F As Double = 1
            ' The lists are tested in a fixed order and the first list holding the key decides F.
            ' A key found in none of them leaves F at 1.
            If Array.Exists(Of String)(k1, Function(x As String) x = primarySecondaryGroup) Then
                F = 1
            ElseIf Array.Exists(Of String)(kSQRT3, Function(x As String) x = primarySecondaryGroup) Then
                F = Math.Sqrt(3)
            ElseIf Array.Exists(Of String)(kSQRT3_2, Function(x As String) x = primarySecondaryGroup) Then
                F = (Math.Sqrt(3) / 2)
            ElseIf Array.Exists(Of String)(k15, Function(x As String) x = primarySecondaryGroup) Then
                F = 1.5
            ElseIf Array.Exists(Of String)(k1_SQRT3, Function(x As String) x = primarySecondaryGroup) Then
                F = 1 / Math.Sqrt(3)
            End If
            '-------------------------------------
            Select Case m_LastSelectedRatioType
                Case CommonEnums.PT_RATIOTYPE.HV_LV_
                    ' A zero secondary voltage skips the update, which avoids a division by zero.
                    ' NomRatio then keeps its earlier value.
                    If txtVSecondaryNom.PT_TxtValue <> 0 Then
                        m_DummyData.ptConfiguration.PrimaryVoltage = txtVPrimaryNom.PT_TxtValue
                        m_DummyData.ptConfiguration.SecondaryVoltage = txtVSecondaryNom.PT_TxtValue
                        ' Example: primary 11000 and secondary 110 with the key in kSQRT3 give
                        ' 11000 / 110 * 1.732, which is about 173.2.
                        m_DummyData.NomRatio = m_DummyData.ptConfiguration.PrimaryVoltage / m_DummyData.ptConfiguration.SecondaryVoltage * F
                    End If

                Case CommonEnums.PT_RATIOTYPE.HV_T_
                    If txtVTertiaryNom.PT_TxtValue <> 0 Then
                        m_DummyData.ptConfiguration.PrimaryVoltage = txtVPrimaryNom.PT_TxtValue
                        m_DummyData.ptConfiguration.TertiaryVoltage = txtVTertiaryNom.PT_TxtValue
                        m_DummyData.NomRatio = m_DummyData.ptConfiguration.PrimaryVoltage / m_DummyData.ptConfiguration.TertiaryVoltage * F
                    End If
            End Select
            ' For ratio types other than HV_LV_ and HV_T_, no voltage or ratio is recomputed, and
            ' the box just shows the stored NomRatio.
            txtNomRatio.PT_TxtValue = m_DummyData.NomRatio
            '---------------------------------
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub
#End Region

#Region " Measure Function "
    ''' <summary>
    ''' Returns the current grid row index when that row holds an executed measure, and -1
    ''' otherwise, including when there is no current row or the row lies past the last measure.
    ''' </summary>
    Private Function ExistMeasureEvaluated() As Integer
        Try
            If griMeasures.CurrentRow Is Nothing Then
                Return -1
            End If
            ' The grid row index is used directly as an index into m_DummyData.Measures.
            Dim currentPos As Integer = griMeasures.CurrentRow.Index
            If currentPos > m_DummyData.Measures.GetUpperBound(0) Then
                Return -1
            End If
            If m_DummyData.Measures(currentPos).Evaluation.execution = structures.EXECUTION_.EXECUTED_ Then
                Return currentPos
            Else
                Return -1
            End If
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
            Return -1
        End Try
    End Function
    Private Sub CheckEvaluateClear()
        ' Clear and Evaluate are shown only when the current row holds a EXECUTED_ measure.
        If ExistMeasureEvaluated() <> -1 Then
            btnClear.Visible = True
            btnEvaluate.Visible = True
        Else
            btnClear.Visible = False
            btnEvaluate.Visible = False
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Ties the visibility of the test and result buttons to the PT tan delta license flag. Clear
    ''' and Evaluate can later be hidden again by CheckEvaluateClear.
    ''' </summary>
    Private Sub CheckLicense()
        gcNomProc.Add("ucPTRatioTap:CheckLicense")
        On Error GoTo ErrorHandler
        btnStart.Visible = g_fMain.isPTTanDeltaLicenseValid
        btnStop.Visible = g_fMain.isPTTanDeltaLicenseValid
        btnKeepValues.Visible = g_fMain.isPTTanDeltaLicenseValid
        btnEvaluate.Visible = g_fMain.isPTTanDeltaLicenseValid
        btnClear.Visible = g_fMain.isPTTanDeltaLicenseValid
        GoTo ExitProc
ErrorHandler:
        nGestError = GestError()
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
ExitProc:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

#Region " ucPTRatioTAP Events "

#Region " Controls which invoke event method "
    ''' <summary>
    ''' This function loads control values, sets control enable property and checks controls values
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub EventLoad_UserControl(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Layout, license and translation run while m_IsLoaded is False, and the flag is set back
        ' to True only after the factor lists are loaded.
        gcNomProc.Add("ucPTRatioTap:EventLoad_UserControl")
        On Error GoTo ErrorHandler
        '----------------
        m_IsLoaded = False
        '---------------
        Call Me.SetUserControlLayout()
        Call Me.CheckLicense()
        '---------------
        g_fMain.Translations.TranslateControls(Me.Name, Me)
        '------------------------
        k1 = g_fMain.Translations.GetString("Messages(551)", "").Split(";"c)
        kSQRT3 = g_fMain.Translations.GetString("Messages(552)", "").Split(";"c)
        kSQRT3_2 = g_fMain.Translations.GetString("Messages(553)", "").Split(";"c)
        k15 = g_fMain.Translations.GetString("Messages(554)", "").Split(";"c)
        k1_SQRT3 = g_fMain.Translations.GetString("Messages(555)", "").Split(";"c)
        m_IsLoaded = True
        GoTo ExitProc
ErrorHandler:
        nGestError = GestError()
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
ExitProc:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    Private Sub EventCheckedChanged_chkTapSTCS(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSTCS.CheckedChanged
        ' Changes made while the control is loading are ignored, so programmatic loads do not
        ' write into m_DummyData.
        If Not m_IsLoaded Then Exit Sub
        '-------------------------------------------------------
        m_DummyData.TapChanger.STCS = chkSTCS.Checked
        PnlTapChanger.Visible = CType(sender, CheckBox).Checked
    End Sub

#End Region
#End Region

End Class

' Runs the results form's layout: it strips blank test-plan entries, loads the test grid for the
' open result type, restores the selected row, and shows either the header or a test control in
' PnlTestType. It also builds the window title and the SourceFilename value, and writes header
' edits back into m_MyDatabase. The methods share m_ResultType, m_MyDatabase, m_LastSelectedRow,
' m_IsShowingHeader and SourceFilename. ChangeFormMessages must run before
' GetSourceFilenameAndTest for the name to include the file, and SetFormLayout ends by refreshing
' the enabled state. Most methods push their name onto gcNomProc on entry, remove it at Exit_, and
' let GestError choose to retry, skip or leave. Option Compare Text makes every string "=" and
' Select Case comparison here case-insensitive.
Option Compare Text
Option Strict Off
Option Explicit On

Imports STSPrint.structures
Imports System.Drawing
Imports System.Collections.Generic

Partial Public Class FrmResult
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns a name made of the current local time, SourceFilename and testName, joined by
    ''' dashes. Year is padded to four digits and the other parts to two, so a month of 3 appears as
    ''' "03" and the stamp always has fourteen digits.
    ''' </summary>
    Public Function GetSourceFilenameAndTest(ByVal testName As String) As String
        gcNomProc.Add("Utilities:GetSourceFilenameAndTest")
        ' Any runtime error jumps to Err_, where GestError decides whether to retry the failing
        ' line, continue after it, or leave.
        On Error GoTo Err_

        Dim dtNow As Date = Date.Now
        GetSourceFilenameAndTest = String.Format("{0:D4}{1:D2}{2:D2}{3:D2}{4:D2}{5:D2}-{6}-{7}", _
                            dtNow.Year, dtNow.Month, dtNow.Day, dtNow.Hour, dtNow.Minute, dtNow.Second, _
                            SourceFilename, testName)

        ' The normal path skips the handler and goes straight to Exit_.
        GoTo Exit_
Err_:
        nGestError = GestError()
        Select Case nGestError
            Case enumGestError.RESUME_
                Resume
            Case enumGestError.RESUME_NEXT
                Resume Next
            ' EXIT_ needs no GoTo because Exit_ is the next label. Any other GestError value also
            ' falls through to it.
            Case enumGestError.EXIT_
        End Select
Exit_:
        ' Removes the last entry, which is the name this method pushed. This keeps gcNomProc
        ' balanced on every path that reaches Exit_.
        gcNomProc.Remove(gcNomProc.Count)
        Return GetSourceFilenameAndTest
    End Function

    ''' <summary>
    ''' Enables test navigation and the test-plan grid while the device is idle or disconnected, and
    ''' disables them while a test runs. Any other state leaves both as they were, and the active
    ''' user control is refreshed in every case.
    ''' </summary>
    Public Sub RefreshResultsState()
        Try
            Select Case g_fMain.TCPProtocol.Device.State
                Case ProtocolEnums.DeviceState.IDLE
                    NavigationTests.Enabled = True
                    griTestPlan.Enabled = True
                Case ProtocolEnums.DeviceState.NOT_CONNECTED
                    NavigationTests.Enabled = True
                    griTestPlan.Enabled = True
                Case ProtocolEnums.DeviceState.RUNTEST
                    NavigationTests.Enabled = False
                    griTestPlan.Enabled = False
                    Select Case g_fMain.TCPProtocol.Device.Level
                        Case ProtocolEnums.DeviceLevel.START
                        Case ProtocolEnums.DeviceLevel.RUNNING
                        Case ProtocolEnums.DeviceLevel.RUNTEST
                        Case ProtocolEnums.DeviceLevel.TEST
                    End Select
            End Select

            RefreshUserControlActive()

        Catch ex As Exception
            ' Exceptions, including those from RefreshUserControlActive, go to the main form's
            ' handler instead of propagating.
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

#Region "Form management"
    ''' <summary>
    ''' The setter creates the named control before storing the name. If creation raises,
    ''' _lastSelectedCtlName keeps its previous value.
    ''' </summary>
    Public Property m_LastSelectedCtlName() As String
        Set(ByVal name As String)
            CreateUserControlIfNotExist(name)
            _lastSelectedCtlName = name
        End Set
        Get
            Return _lastSelectedCtlName
        End Get
    End Property

    ''' <summary>
    ''' Returns a copy of TestPlan without the element at Index, or Nothing when TestPlan is
    ''' Nothing. For indices 0..3 and Index 2, the result holds elements 0, 1 and 3. An Index
    ''' outside the bounds returns every element.
    ''' </summary>
    Private Function AllTestPlanExceptThis(ByRef TestPlan() As struct_Testplan, ByVal Index As Integer) As struct_Testplan()
        Dim sarray() As struct_Testplan = Nothing
        If TestPlan Is Nothing = False Then
            sarray = New struct_Testplan() {}
            For i As Integer = TestPlan.GetLowerBound(0) To TestPlan.GetUpperBound(0)
                If Index <> i Then
                    ' Grows the result by one slot per kept element, so the bounds stay exact and
                    ' an input with no kept elements yields an empty array, not Nothing.
                    ReDim Preserve sarray(UBound(sarray) + 1)
                    sarray(UBound(sarray)) = TestPlan(i)
                End If
            Next i
        End If
        Return sarray
    End Function

    ''' <summary>
    ''' Keeps only the entries whose OrdinalKey is set and non-empty, in their original order.
    ''' Nothing in gives Nothing out, and an input with no keyed entries gives an empty array.
    ''' </summary>
    Private Function ClearEmptyTestPlan(ByRef TestPlan() As struct_Testplan) As struct_Testplan()
        Dim sarray() As struct_Testplan = Nothing
        If TestPlan Is Nothing = False Then
            sarray = New struct_Testplan() {}
            Dim i As Integer
            For i = TestPlan.GetLowerBound(0) To TestPlan.GetUpperBound(0) Step 1
                If TestPlan(i).OrdinalKey Is Nothing = False AndAlso TestPlan(i).OrdinalKey.Length > 0 Then
                    ReDim Preserve sarray(UBound(sarray) + 1)
                    sarray(UBound(sarray)) = TestPlan(i)
                End If
            Next i
        End If
        Return sarray
    End Function

    ''' <summary>
    ''' Replaces each of the five test-plan arrays in m_MyDatabase with its filtered form.
    ''' SetFormLayout calls this before loading the grid, so entries without a key never reach it.
    ''' </summary>
    Private Sub CheckEmptyTestPlans()
        m_MyDatabase.CT_TestPlan = ClearEmptyTestPlan(m_MyDatabase.CT_TestPlan)
        m_MyDatabase.VT_TestPlan = ClearEmptyTestPlan(m_MyDatabase.VT_TestPlan)
        m_MyDatabase.CB_TestPlan = ClearEmptyTestPlan(m_MyDatabase.CB_TestPlan)
        m_MyDatabase.PT_TestPlan = ClearEmptyTestPlan(m_MyDatabase.PT_TestPlan)
        m_MyDatabase.GG_TestPlan = ClearEmptyTestPlan(m_MyDatabase.GG_TestPlan)
    End Sub
    Private Sub SetPFNaming_Value(ByVal _Enabled As Boolean)
        gcNomProc.Add("FrmResult:SetPFNaming_Value") : On Error GoTo Err_
Exit_:
        gcNomProc.Remove(gcNomProc.Count) : Exit Sub
Err_:
        nGestError = GestError()
        Select Case nGestError
            Case enumGestError.RESUME_ : Resume
            Case enumGestError.RESUME_NEXT : Resume Next
            Case enumGestError.EXIT_ : GoTo Exit_
        End Select
    End Sub

    ''' <summary>
    ''' Validates the header control for the current result type, but only while the header is
    ''' showing.
    ''' </summary>
    Private Sub UpdateDatabase()
        gcNomProc.Add("FrmResult:SetFormLayout") : On Error GoTo Err_
        Dim nCurrentControl As Object
        nCurrentControl = Nothing
        If m_IsShowingHeader = True Then
            Select Case m_ResultType
                Case MD_STSPRO.RESULT_TYPE.CURRENT_TRANSFORMER
                    ' Only the five headers handled here are validated; any other result type
                    ' picks no control.
                    nCurrentControl = UcCTHeader
                Case MD_STSPRO.RESULT_TYPE.VOLTAGE_TRANSFORMER
                    nCurrentControl = UcVTHeader
                Case MD_STSPRO.RESULT_TYPE.POWER_TRANSFORMER
                    nCurrentControl = UcPTHeader
                Case MD_STSPRO.RESULT_TYPE.CIRCUIT_BREAKER
                    nCurrentControl = UcCBHeader
                Case MD_STSPRO.RESULT_TYPE.GROUND_GRID
                    nCurrentControl = UcGGHeader
                Case Else
                    nCurrentControl = Nothing
            End Select
        Else
            Select Case m_LastSelectedCtlName
                Case ""
            End Select
        End If

        ' When no header control was chosen, the method does nothing.
        If nCurrentControl Is Nothing = False Then
            EventValidateUserControl(nCurrentControl, New System.EventArgs)
        Else
        End If
Exit_:
        gcNomProc.Remove(gcNomProc.Count) : Exit Sub
Err_:
        nGestError = GestError()
        Select Case nGestError
            Case enumGestError.RESUME_ : Resume
            Case enumGestError.RESUME_NEXT : Resume Next
            Case enumGestError.EXIT_ : GoTo Exit_
        End Select
    End Sub

    ''' <summary>
    ''' Loads the test list for the current result type and chooses what the right-hand panel shows.
    ''' Types outside the five header types map to NOTYPE_, and for them the navigation panel is
    ''' hidden instead of loaded.
    ''' </summary>
    Private Sub SetFormLayout()
        gcNomProc.Add("FrmResult:SetFormLayout")
        On Error GoTo Err_

        CheckEmptyTestPlans()

        Dim nObjectType As structures.OBJECT_TYPE
        'Select and check the change of source
        Select Case m_ResultType
            Case MD_STSPRO.RESULT_TYPE.CURRENT_TRANSFORMER
                nObjectType = structures.OBJECT_TYPE.CT_
            Case MD_STSPRO.RESULT_TYPE.VOLTAGE_TRANSFORMER
                nObjectType = structures.OBJECT_TYPE.VT_
            Case MD_STSPRO.RESULT_TYPE.POWER_TRANSFORMER
                nObjectType = structures.OBJECT_TYPE.PT_
            Case MD_STSPRO.RESULT_TYPE.CIRCUIT_BREAKER
                nObjectType = structures.OBJECT_TYPE.CB_
            Case MD_STSPRO.RESULT_TYPE.GROUND_GRID
                nObjectType = structures.OBJECT_TYPE.GG_
            Case Else
                nObjectType = structures.OBJECT_TYPE.NOTYPE_
        End Select

        ' Cleared before ShowHeader or ShowUC runs below, so those calls start from a known state.
        m_IsShowingHeader = False

        Dim oldTestPlanRowCount
        ' The row count before reloading is kept to detect whether the reload changed the number
        ' of tests.
        oldTestPlanRowCount = griTestPlan.RowCount

        If nObjectType <> structures.OBJECT_TYPE.NOTYPE_ Then
            'Load the list of tests
            MD_STSPRO.LoadDBInCollection(m_MyDatabase, m_TestPlanList)
            ' LoadDBInCollection fills m_TestPlanList from m_MyDatabase. LoadTestList then fills
            ' griTestPlan from that list.
            MD_STSPRO.LoadTestList(griTestPlan, m_TestPlanList, nObjectType, imgExecution, imgPassFail, m_MyDatabase)

            ' If the last selected row was removed, update it to the last row
            If oldTestPlanRowCount <> griTestPlan.RowCount Then
                ' A change in count moves the selection to the last row. For example, 5 rows
                ' becoming 4 selects row 3, and an empty grid gives -1, so nothing is selected. An
                ' unchanged count keeps the previous selection, even -1.
                m_LastSelectedRow = griTestPlan.RowCount - 1
            End If

            ' The bounds check stops the scroll and CurrentCell assignments from raising when the
            ' grid is empty or the kept index is too large.
            If m_LastSelectedRow >= 0 AndAlso m_LastSelectedRow < griTestPlan.RowCount Then
                griTestPlan.FirstDisplayedScrollingRowIndex = m_LastSelectedRow
                griTestPlan.CurrentCell = griTestPlan.Item(1, m_LastSelectedRow)
            End If

            ' The tap columns apply only to current-transformer results and are hidden for the
            ' other four types.
            If nObjectType <> structures.OBJECT_TYPE.CT_ Then
                griTestPlan.Columns.Item("colTaps").Visible = False
                griTestPlan.Columns.Item("colTapsName").Visible = False
            End If
        Else
            'No data available, so no points in showing the test option
            NavigationTests.Visible = False
            SplitContainer1.Panel2Collapsed = True
            ' Marked loaded so that the check below depends only on m_LastSelectedRow for these
            ' types.
            m_IsLoaded = True
        End If

        ' With no selected row, or before the form is loaded, every type except manual measures,
        ' tan delta and reactor shows its header. Those three, and any case with a selected row,
        ' show the test control for m_LastSelectedRow. Or evaluates both operands, which has no
        ' effect here.
        If (m_LastSelectedRow = -1) Or Not m_IsLoaded Then
            If (Not (m_ResultType = MD_STSPRO.RESULT_TYPE.MANUAL_MEASURES)) _
                AndAlso (Not (m_ResultType = MD_STSPRO.RESULT_TYPE.TANDELTA)) _
                AndAlso (Not (m_ResultType = MD_STSPRO.RESULT_TYPE.REACTOR)) Then
                ShowHeader(False)
            Else
                ShowUC(m_LastSelectedRow, -1, False)
            End If
        Else
            ShowUC(m_LastSelectedRow, -1, False)
        End If

        SetPFNaming_Value((m_ResultType = MD_STSPRO.RESULT_TYPE.TANDELTA) Or (m_ResultType = MD_STSPRO.RESULT_TYPE.REACTOR))
        ' Runs last so the enabled state of navigation and grid matches the device after the
        ' layout change.
        RefreshResultsState()

Exit_:
        gcNomProc.Remove(gcNomProc.Count)
        Return
Err_:
        nGestError = GestError()
        Select Case nGestError
            Case enumGestError.RESUME_
                Resume
            Case enumGestError.RESUME_NEXT
                Resume Next
            Case enumGestError.EXIT_
                GoTo Exit_
        End Select
    End Sub

    ''' <summary>
    ''' Builds the window title from a translated text per result type. Tan delta and reactor use
    ''' GetTDDesc of the file's PF naming setting instead. A result type not listed leaves the text
    ''' empty.
    ''' </summary>
    Private Sub ChangeFormMessages()
        gcNomProc.Add("FrmResult:ChangeFormMessages")
        On Error GoTo Err_
        Dim strtitle As String

        ' exit if no result was open
        If m_ResultType = MD_STSPRO.RESULT_TYPE.NOT_VALID Then
            GoTo Exit_
        End If

        strtitle = ""
        Select Case m_ResultType
            Case MD_STSPRO.RESULT_TYPE.CURRENT_TRANSFORMER
                strtitle = MDGlobal.g_fMain.Translations.GetString("FrmResult.MyTitle", "")
            Case MD_STSPRO.RESULT_TYPE.VOLTAGE_TRANSFORMER
                strtitle = MDGlobal.g_fMain.Translations.GetString("FrmResult.MyTitle1", "")
            Case MD_STSPRO.RESULT_TYPE.POWER_TRANSFORMER
                strtitle = MDGlobal.g_fMain.Translations.GetString("FrmResult.MyTitle2", "")
            Case MD_STSPRO.RESULT_TYPE.CIRCUIT_BREAKER
                strtitle = MDGlobal.g_fMain.Translations.GetString("FrmResult.MyTitle3", "")
            Case MD_STSPRO.RESULT_TYPE.GROUND_GRID
                strtitle = MDGlobal.g_fMain.Translations.GetString("FrmResult.MyTitle4", "")
            Case MD_STSPRO.RESULT_TYPE.MANUAL_MEASURES
                strtitle = MDGlobal.g_fMain.Translations.GetString("FrmResult.MyTitle5", "")
            Case MD_STSPRO.RESULT_TYPE.TANDELTA
                strtitle = GetTDDesc(m_MyDatabase.SwInfo.SW_PFNaming)
            Case MD_STSPRO.RESULT_TYPE.REACTOR
                strtitle = GetTDDesc(m_MyDatabase.SwInfo.SW_PFNaming)
            Case MD_STSPRO.RESULT_TYPE.NOT_VALID
                GoTo Exit_
        End Select
        ' The name comes first from m_FilePath, then from the file header. Trim makes a path of
        ' only spaces count as empty. With neither, SourceFilename falls back to the bare title,
        ' which GetSourceFilenameAndTest then embeds.
        If Trim(m_FilePath) <> "" Then
            strtitle = strtitle & ": " & GetFileName(m_FilePath)
            SourceFilename = GetFileName(m_FilePath)
        ElseIf Trim(m_MyDatabase.FileHeader.FileName) <> "" Then
            strtitle = strtitle & ": " & m_MyDatabase.FileHeader.FileName
            SourceFilename = m_MyDatabase.FileHeader.FileName
        Else
            SourceFilename = strtitle
        End If

        ' The file date is appended only when the header holds one, formatted as a short date.
        If Trim(m_MyDatabase.FileHeader.FileDate) <> "" Then
            strtitle = strtitle & " - " & Format(m_MyDatabase.FileHeader.FileDate, "Short date")
        End If
        Me.Text = strtitle
Exit_:
        gcNomProc.Remove(gcNomProc.Count)
        Return
Err_:
        nGestError = GestError()
        Select Case nGestError
            Case enumGestError.RESUME_
                Resume
            Case enumGestError.RESUME_NEXT
                Resume Next
            Case enumGestError.EXIT_
                GoTo Exit_
        End Select
    End Sub

    ''' <summary>
    ''' Shows the panel control whose name matches CtlName, ignoring case, and hides all the others.
    ''' An empty name leaves the panel and the status text untouched.
    ''' </summary>
    Private Sub BringControlToFront(ByVal CtlName As String)
        gcNomProc.Add("FrmResult:BringControlToFront")
        On Error GoTo Err_
        If CtlName = "" Then
            GoTo Exit_
        Else
            MDGlobal.g_fMain.ToolStripStatusDevice.Text = ""

            Dim Ctl As Control
            For Each Ctl In PnlTestType.Controls
                If Ctl.Name.ToUpper = CtlName.ToUpper Then
                    Ctl.BringToFront()
                    Ctl.Visible = True
                Else
                    ' If several other controls were visible, LastCtrlVisible ends up as the last
                    ' of them in collection order.
                    If Ctl.Visible Then
                        LastCtrlVisible = Ctl
                    End If
                    Ctl.Visible = False
                End If
            Next
            ' Cleared even when no control matched, in which case every control in the panel is
            ' now hidden.
            m_IsShowingHeader = False
        End If
Exit_:
        gcNomProc.Remove(gcNomProc.Count)
        Return
Err_:
        nGestError = GestError()
        Select Case nGestError
            Case enumGestError.RESUME_
                Resume
            Case enumGestError.RESUME_NEXT
                Resume Next
            Case enumGestError.EXIT_
                GoTo Exit_
        End Select
    End Sub

    ''' <summary>
    ''' Returns the first visible control in PnlTestType.Controls order, or Nothing when none is
    ''' visible or when an exception was reported.
    ''' </summary>
    Private Function GetCurrentControl() As Control
        Try
            Dim Ctl As Control
            For Each Ctl In PnlTestType.Controls
                If Ctl.Visible Then
                    Return Ctl
                End If
            Next
            Return Nothing
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' While the header is showing, copies the header control's data into element 0 of the matching
    ''' header array in m_MyDatabase. The control is created first if missing, so an existing array
    ''' must have an element 0.
    ''' </summary>
    Private Function UpdateHeader() As Boolean
        Dim nRet = True

        If m_IsShowingHeader Then
            Select Case m_ResultType
                Case MD_STSPRO.RESULT_TYPE.CURRENT_TRANSFORMER
                    If m_MyDatabase.CT_Header Is Nothing = False Then
                        CreateUserControlIfNotExist(MD_STSPRO.GetUCPnlNameFromModuleID(MODULE_ID.CT_HEADER))
                        m_MyDatabase.CT_Header(0) = UcCTHeader.PT_CT_HEADER.Clone
                    Else
                        ' A header array that is Nothing is left alone and the result is still
                        ' True.
                        Return nRet
                    End If
                Case MD_STSPRO.RESULT_TYPE.VOLTAGE_TRANSFORMER
                    If m_MyDatabase.VT_Header Is Nothing = False Then
                        CreateUserControlIfNotExist(MD_STSPRO.GetUCPnlNameFromModuleID(MODULE_ID.VT_HEADER))
                        m_MyDatabase.VT_Header(0) = UcVTHeader.PT_VT_HEADER.Clone
                    Else
                        Return nRet
                    End If
                Case MD_STSPRO.RESULT_TYPE.POWER_TRANSFORMER
                    If m_MyDatabase.PT_Header Is Nothing = False Then
                        CreateUserControlIfNotExist(MD_STSPRO.GetUCPnlNameFromModuleID(MODULE_ID.PT_HEADER))
                        m_MyDatabase.PT_Header(0) = UcPTHeader.PT_PT_HEADER.Clone
                        ' Power transformers are the only type whose result depends on the
                        ' control's own validity check. The other types, and the case where no
                        ' header is showing, always return True.
                        nRet = UcPTHeader.IsValid
                    Else
                        Return nRet
                    End If
                Case MD_STSPRO.RESULT_TYPE.CIRCUIT_BREAKER
                    If m_MyDatabase.CB_Header Is Nothing = False Then
                        CreateUserControlIfNotExist(MD_STSPRO.GetUCPnlNameFromModuleID(MODULE_ID.CB_HEADER))
                        m_MyDatabase.CB_Header(0) = UcCBHeader.PT_CB_Header.Clone
                    Else
                        Return nRet
                    End If
                Case MD_STSPRO.RESULT_TYPE.GROUND_GRID
                    If m_MyDatabase.GG_Header Is Nothing = False Then
                        CreateUserControlIfNotExist(MD_STSPRO.GetUCPnlNameFromModuleID(MODULE_ID.GG_HEADER))
                        m_MyDatabase.GG_Header(0) = UcGGHeader.PT_GG_Header.Clone
                    Else
                        Return nRet
                    End If
            End Select
        End If

        Return nRet
    End Function


#End Region

End Class

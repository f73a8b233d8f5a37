Imports System.Reflection
Imports PELRORIX
Imports STSPrint

''' <summary>
''' The result window's jobs offline: new objects from the navigation bar, the header editors and
''' the test plan grid, run through the program's own buttons and menus after its start.
''' </summary>
<Collection("Program")>
Public Class ResultWindowTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, but Start builds and shows the program only on
    ''' its first call.
    ''' </summary>
    Public Sub New()
        ProgramStart.Start()
        ' The texts the program reads beside its exe (the test host's startup folder has none).
        g_fMain.LoadTranslations(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Resources", "en-US.resources"))
    End Sub

    ''' <summary>
    ''' Runs after each test, so the next one starts with no object windows open. The flag is set
    ''' only around these closes and then cleared.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        g_fMain.CloseMDIChildrenWithoutAsk = True
        For Each child In g_fMain.MdiChildren
            child.Close()
        Next
        g_fMain.CloseMDIChildrenWithoutAsk = False
    End Sub

    ' A click as the user makes it (Mono's PerformClick refuses buttons inside the navigation bands).
    Private Shared Sub Click(c As Control)
        ' Invokes the protected OnClick by reflection. DoEvents then lets the work posted by the
        ' click run before the test checks the result.
        GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, {EventArgs.Empty})
        Application.DoEvents()
    End Sub

    Private Shared Function AddNew(button As Button) As FrmResult
        Click(button)
        ' Relies on the newly opened object window becoming the active MDI child.
        Return CType(g_fMain.ActiveMdiChild, FrmResult)
    End Function

    Private Shared Function TestButtons(form As FrmResult) As List(Of Button)
        ' Only visible buttons count, so hidden test buttons are neither clicked nor expected.
        Return form.NaviBandTests.ClientArea.Controls.OfType(Of Button).Where(Function(b) b.Visible).ToList()
    End Function

    ' Clicks a test button, then its panel's "Add to test plan" button.
    Private Shared Sub AddPlanRow(form As FrmResult, button As Button)
        Click(button)
        ' m_LastSelectedCtlName names the panel the test button showed. Single fails if no
        ' control, or more than one, has that name.
        Dim panel = form.Controls.Find(form.m_LastSelectedCtlName, True).Single()
        Click(panel.Controls.Find("btnAddTap", True).Single())
    End Sub

    ' A click on a tap row of the CT header selects that tap.
    Private Shared Sub SelectTap(header As ucCTHeader, row As Integer)
        ' Clearing the current cell first makes the selection change even when that cell is
        ' already current.
        header.griCTTaps.CurrentCell = Nothing
        header.griCTTaps.CurrentCell = header.griCTTaps.Rows(row).Cells(1)
    End Sub

    Private Shared Function Answer(text As String) As Action(Of Form)
        ' Clicks the first button whose text matches. If none matches, First throws, which
        ' WithDialogs turns into a failed call.
        Return Sub(f) f.Controls.OfType(Of Button).First(Function(b) b.Text = text).PerformClick()
    End Function

    <Fact>
    Public Sub AddNew_OpensAnObjectOfEachTypeListedInItsBand()
        Dim buttons = {g_fMain.CTAddNew, g_fMain.VTAddNew, g_fMain.PTAddNew, g_fMain.CBAddNew, g_fMain.GGAddNew, g_fMain.MNAddNew, g_fMain.TDAddNew, g_fMain.ReactorAddNew}
        ' The types are joined in the order of the buttons, so the expected string also checks
        ' that each button opens its own type.
        Dim types = String.Join(",", buttons.Select(Function(b) AddNew(b).TestType.ToString()))
        Assert.Equal("CURRENT_TRANSFORMER,VOLTAGE_TRANSFORMER,POWER_TRANSFORMER,CIRCUIT_BREAKER,GROUND_GRID,MANUAL_MEASURES,TANDELTA,REACTOR", types)
        Assert.Equal(2, g_fMain.NavigationCT.ClientArea.Controls.OfType(Of Button).Count())
        ' The object's window and its navigation button carry its name.
        Assert.StartsWith("CT: CT_", g_fMain.NavigationCT.ClientArea.Controls.OfType(Of Button).Last().Text)
    End Sub

    <Fact>
    Public Sub DebugMode_FillsDemoData_AndTheDemoObjectKeepsItsTestButtons()
        Dim ct As FrmResult
        ' Finally turns demo mode off even if AddNew throws, so later tests sharing the program do
        ' not get demo data.
        g_EnvironmentPref.DebugMode = True
        Try
            ct = AddNew(g_fMain.CTAddNew)
        Finally
            g_EnvironmentPref.DebugMode = False
        End Try
        Assert.True(ct.griTestPlan.RowCount > 0, "demo plan rows")
        Assert.NotEmpty(TestButtons(ct))
    End Sub

    <Fact>
    Public Sub EveryTestButtonOfEveryObject_OpensItsPanelWithoutAnErrorBox()
        Dim failures As New List(Of String)
        For Each add In {g_fMain.CTAddNew, g_fMain.VTAddNew, g_fMain.PTAddNew, g_fMain.CBAddNew, g_fMain.GGAddNew}
            Dim form = AddNew(add)
            For Each button In TestButtons(form)
                ' Each window that opens is closed at once. Any window at all counts as a failure,
                ' as does a panel that is missing or hidden.
                Dim boxes = ProgramStart.WithDialogs(Sub() Click(button), Sub(f) f.Close())
                Dim panel = form.Controls.Find(form.m_LastSelectedCtlName, True)
                ' Failures are collected rather than asserted one by one, so a single run reports
                ' every failing button.
                If boxes.Count > 0 OrElse panel.Length = 0 OrElse Not panel(0).Visible Then failures.Add(form.TestType & "/" & button.Name)
            Next
        Next
        Assert.Empty(failures)
    End Sub

    <Fact>
    Public Sub TestPlan_RowPerAddedTest_SelectedStepDeletedOnYesOnly_ClearEmptiesThePlan()
        Dim ct = AddNew(g_fMain.CTAddNew)
        AddPlanRow(ct, ct.btnRatioI)
        AddPlanRow(ct, ct.btnBurden)
        AddPlanRow(ct, ct.btnWinding)
        ' Joins the plan's test types with the grid's row count, so each check compares the stored
        ' plan and the grid together.
        Dim kinds = Function() String.Join(",", ct.PT_MyDatabase.CT_TestPlan.Select(Function(p) p.testtype.ToString())) & " rows " & ct.griTestPlan.RowCount
        Const three = "CT_RATIO_POLARITY_CURRENT_MODE,CT_BURDEN_SECONDARY_SIDE,CT_WINDING_OR_BURDEN_RESISTANCE rows 3"
        Assert.Equal(three, kinds())

        ' A click on the burden row opens its panel.
        GetType(FrmResult).GetMethod("CellMouseClick_griTestPlan", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(ct, {ct.griTestPlan, New DataGridViewCellMouseEventArgs(1, 1, 0, 0, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))})
        ' Row 1 is the burden test, the second one added, so its panel becomes the last one
        ' selected.
        Assert.Equal("ucCTBurdenSS", ct.m_LastSelectedCtlName)
        ' Answering No leaves the plan and the grid unchanged. The Yes below removes only the
        ' selected burden step.
        ProgramStart.WithDialogs(Sub() ct.ToolStripMenuItemDeleteStep.PerformClick(), Answer("No"))
        Assert.Equal(three, kinds())
        ProgramStart.WithDialogs(Sub() ct.ToolStripMenuItemDeleteStep.PerformClick(), Answer("Yes"))
        Assert.Equal("CT_RATIO_POLARITY_CURRENT_MODE,CT_WINDING_OR_BURDEN_RESISTANCE rows 2", kinds())

        ProgramStart.WithDialogs(Sub() ct.ToolStripMenuItemClear.PerformClick(), Answer("Yes"))
        ' After Clear the plan is Nothing rather than an empty list, while the grid keeps no rows.
        Assert.Null(ct.PT_MyDatabase.CT_TestPlan)
        Assert.Equal(0, ct.griTestPlan.RowCount)
    End Sub

    <Fact>
    Public Sub CTHeader_TapEditDialogChangesTheDoubleClickedTap()
        Dim header = AddNew(g_fMain.CTAddNew).UcCTHeader
        SelectTap(header, 0)
        ' Calls the grid's double-click handler by reflection. The dialog it opens is filled with
        ' a new name and confirmed with OK.
        ProgramStart.WithDialogs(Sub() GetType(ucCTHeader).GetMethod("EventMouseDoubleClick_griCTTaps", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(header, {header.griCTTaps, New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0)}),
                                 Sub(f)
                                     CType(f, FrmCTTapEdit).txtName.Text = "Core 1"
                                     CType(f, FrmCTTapEdit).btnOk.PerformClick()
                                 End Sub)
        Dim tap = header.PT_CT_HEADER.Taps.Single()
        Assert.Equal("Core 1", tap.Name)
        ' Only the name was edited, so the primary current stays at 800.
        Assert.Equal(800, tap.PrimaryCurrent)
    End Sub

    <Fact>
    Public Sub CTHeader_TapsInsertAppendDelete_KeepTheNumbersInOrder_AndTheLastTapStays()
        Dim header = AddNew(g_fMain.CTAddNew).UcCTHeader
        Dim taps = Function() String.Join(",", header.PT_CT_HEADER.Taps.Select(Function(t) t.Number & ":" & t.Name & ":" & t.PrimaryCurrent))
        ' The inserted tap's expected name comes from the translations loaded in the constructor,
        ' followed by " 1".
        Dim tap1 = g_fMain.Translations.GetString("Messages(129)", "") & " 1"
        ' Append adds T2 at 400. With row 0 selected, Insert then puts the new tap second and
        ' renumbers T2 to 3.
        header.mnuTapsAppend.PerformClick()
        SelectTap(header, 0)
        header.mnuTapsInsert.PerformClick()
        Assert.Equal("1:T1:800,2:" & tap1 & ":800,3:T2:400", taps())

        SelectTap(header, 1)
        ProgramStart.WithDialogs(Sub() header.mnuTapsDelete.PerformClick(), Answer("Yes"))
        Assert.Equal("1:T1:800,2:T2:400", taps())
        ProgramStart.WithDialogs(Sub() header.mnuTapsDelete.PerformClick(), Answer("Yes"))
        ' With one tap left, Delete shows a single window, answered OK, and the tap stays.
        Dim warning = ProgramStart.WithDialogs(Sub() header.mnuTapsDelete.PerformClick(), Answer("OK"))
        Assert.Equal("1:T1:800", taps())
        Assert.Single(warning)
    End Sub

    <Fact>
    Public Sub PTHeader_TapChangerVoltageTypedIntoTheGrid_IsStoredAndTheGridStaysUsable()
        Dim header = AddNew(g_fMain.PTAddNew).UcPTHeader
        ' Checking the box makes the tap changer grid usable before a value is typed.
        header.chkOLTCPresent.Checked = True
        Dim grid = header.griOLTCTaps
        ' Column 2 of row 0 takes the voltage.
        grid.CurrentCell = grid.Rows(0).Cells(2)
        grid.BeginEdit(True)
        grid.EditingControl.Text = "120000"
        grid.EndEdit()
        ' Moving the current cell away finishes the edit. The check then wants the value stored as
        ' 120000 and no extra row added.
        grid.CurrentCell = grid.Rows(0).Cells(1)
        Assert.Equal(120000.0, header.PT_MyData.PT_Header(0).OLTCtaps(0).Voltage)
        Assert.Equal(1, grid.RowCount)
    End Sub

End Class

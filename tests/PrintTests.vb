Imports System.Drawing.Printing
Imports STSPrint
Imports STSPrint.structures

''' <summary>
''' clsPrint.PrintData as the File/Print menu runs it, with a timer in the user's place. Under Mono
''' the preview needs an installed printer (a CUPS PDF queue does).
''' </summary>
Public Class PrintTests

    ' A CT result: header with a tap name, one executed and passed ratio test in the plan, and an
    ' excitation curve for the chart.
    Private Shared Function CTResult() As MDDatabase.structDatabase
        Dim db As New MDDatabase.structDatabase
        db.FileHeader.FileName = "ct.sts"
        Dim header As New struct_CT_HEADER
        header.Substation = "North"
        header.Taps = {New struct_CTTAP With {.Number = 1, .Name = "S1-S2"}}
        db.CT_Header = {header}
        db.CT_TestPlan = {New struct_Testplan With {.testtype = MODULE_ID.CT_RATIO_POLARITY_CURRENT_MODE, .OrdinalKey = {1}}}
        Dim ratio As New struct_CT_RATIOI
        ratio.OrdinalKey = 1
        ratio.Tap = 1
        ratio.Evaluation.execution = EXECUTION_.EXECUTED_
        ratio.Evaluation.evaluated = EVALUATED_.OK_
        db.CT_RatioI = {ratio}
        Dim exc As New struct_CT_EXCITATION
        exc.Tap = 1
        exc.TestImax = 0.1
        exc.TestVmax = 100
        exc.XValues = New List(Of Double()) From {New Double() {0.01, 0.02, 0.05}}
        exc.YValues = New List(Of Double()) From {New Double() {10, 50, 80}}
        exc.ResKnee = New List(Of struct_CT_RESKNEE) From {New struct_CT_RESKNEE}
        db.CT_Excitation = {exc}
        Return db
    End Function

    ' Runs PrintData while a timer hands every window opened meanwhile to act; windows act does not expect
    ' (error boxes) are closed and their titles returned in unexpected. Mono's preview shows its
    ' own "Printing" progress window as it renders.
    Private Shared Function RunPrint(print As clsPrint, act As Func(Of Form, Boolean), unexpected As List(Of String)) As Boolean
        Dim seen As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form))
        Using timer As New Timer With {.Interval = 300}
            AddHandler timer.Tick, Sub()
                                       For Each f In Application.OpenForms.Cast(Of Form).ToList()
                                           If seen.Add(f) AndAlso f.GetType().Name <> "PrintingDialog" AndAlso Not act(f) Then
                                               unexpected.Add(f.GetType().Name & ": " & f.Text)
                                               f.Close()
                                           End If
                                       Next
                                   End Sub
            timer.Start()
            Return print.PrintData()
        End Using
    End Function

    Private Shared Function NewPrint() As clsPrint
        ' What the program's start sets up.
        Utilities.gcNomProc = New Collection
        MDMessages.InitializeLanguageResources()
        Dim print As New clsPrint
        print.InitializeResources(CommonEnums.SWINFO_PHASE_NOTATION.ABC_)
        print.ResourcesFilename = ""
        print.PT_PrintNotes = ""
        ' FrmMain hands over its own preferences: PrintData makes these the program's.
        print.PT_IniMngr = IniMngr.g_EnvironmentPref
        print.PT_ShowPrintExcitationPoints = True
        print.PT_PrintData = CTResult()
        Return print
    End Function

    <Fact>
    Public Sub PrintData_PreviewsTheResultWithTheNotesTyped()
        ' Without one, Mono's preview stops on a "no printers" box instead of drawing pages.
        Assert.True(New PrinterSettings().IsValid, "No printer installed (see README: CUPS PDF queue)")
        Dim print = NewPrint()
        Dim unexpected As New List(Of String)
        Dim pages As PreviewPageInfo() = Nothing

        Dim done = RunPrint(print, Function(f)
                                       If TypeOf f Is FrmPrintSetup Then
                                           CType(f.Controls.Find("chkNotesPage", True)(0), CheckBox).Checked = True
                                           ' Posted: Mono does not tick a timer again inside its own tick, so the
                                           ' notes dialog is left to later ticks.
                                           f.BeginInvoke(Sub()
                                                             CType(f.Controls.Find("btnModifyNotes", True)(0), Button).PerformClick()
                                                             CType(f.Controls.Find("btnPreview", True)(0), Button).PerformClick()
                                                         End Sub)
                                       ElseIf TypeOf f Is FrmNotes Then
                                           CType(f, FrmNotes).PT_Notes = "Checked by the night shift"
                                           CType(f.Controls.Find("btnOk", True)(0), Button).PerformClick()
                                       ElseIf TypeOf f Is PrintPreviewDialog Then
                                           Dim doc = CType(f, PrintPreviewDialog).Document
                                           Dim controller As New PreviewPrintController
                                           doc.PrintController = controller
                                           Try
                                               doc.Print()
                                               pages = controller.GetPreviewPageInfo()
                                           Catch ex As Exception
                                               unexpected.Add(ex.Message)
                                           End Try
                                           f.Close()
                                       Else
                                           Return False
                                       End If
                                       Return True
                                   End Function, unexpected)

        Assert.Empty(unexpected)
        Assert.True(done)
        Assert.True(print.PT_IniMngr.PrintShowNotes)
        Assert.Equal("Checked by the night shift", print.PT_PrintNotes)
        ' The report, then the notes on a page of their own.
        Assert.True(pages.Length >= 2, $"{pages.Length} page(s)")
        Dim first = CType(pages(0).Image, Bitmap)
        Dim inked = 0
        For x = 0 To first.Width - 1 Step 4
            For y = 0 To first.Height - 1 Step 4
                If first.GetPixel(x, y).R < 128 Then inked += 1
            Next
        Next
        Assert.True(inked > 100, $"{inked} dark sample(s) on page 1")
    End Sub

    <Fact>
    Public Sub PrintData_SetupClosedPrintsNothing()
        Dim unexpected As New List(Of String)

        Dim done = RunPrint(NewPrint(), Function(f)
                                            If Not TypeOf f Is FrmPrintSetup Then Return False
                                            f.Close()
                                            Return True
                                        End Function, unexpected)

        Assert.False(done)
        Assert.Empty(unexpected)
    End Sub

End Class

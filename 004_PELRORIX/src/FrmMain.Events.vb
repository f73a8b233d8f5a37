' Handles the main window's menu, toolbar, drag-and-drop, language and lifecycle events, and
' builds random tan-delta results for demonstration. The menu and toolbar handlers compare the
' sender by reference against each control and call the matching File, TC, Help or Settings
' routine, so several controls can reach the same routine. Load hides the commands that are not
' offered, then replays the stored language through the language click handler, which loads the
' matching resource file and re-translates the form. Closing asks the user first, releases remote
' control and removes the current file's folder. WndProc and the closing handler both set
' m_FormIsClosing. Procedures that use On Error push their name on gcNomProc on entry and pop it
' at cleanUp.
Option Compare Text
Option Strict Off
Option Explicit On

Imports PELRORIX.My.Resources
Imports STSPrint
Imports STSPrint.BaseUtilities

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills TD with one to five randomly built records for the given result type and returns how
    ''' many it made, or 0 when an error sends control to cleanUp before the count is stored. Each
    ''' record gets a voltage sweep, a frequency sweep and one to ten tests. Each test has one to
    ''' ten detail rows whose values are random integers scaled into fixed ranges.
    ''' </summary>
    Private Function DemoGenerateTanDeltaData(ByVal ResultType As RESULT_TYPE, ByRef TD() As structures.struct_TANDELTAAUTO) As Integer

        ' cleanUp pops the last entry, so every exit must pass through cleanUp to keep gcNomProc
        ' balanced.
        gcNomProc.Add("FrmMenu:DemoGenerateTanDeltaData")
        On Error GoTo errorHandler
        Dim I As Integer
        Dim J As Integer
        Dim K As Integer
        Dim Random As Integer
        DemoGenerateTanDeltaData = 0
        ' Seeds Rnd from the timer so each call yields different data.
        Randomize()
        ' Rnd is in [0,1), so Int(5*Rnd()+1) is 1..5, and ReDim with Random-1 gives that many
        ' records; for example, 3 gives indexes 0..2.
        Random = Int((5 * Rnd()) + 1)
        ReDim TD(Random - 1)
        For I = TD.GetLowerBound(0) To TD.GetUpperBound(0)
            Select Case ResultType
                Case RESULT_TYPE.VOLTAGE_TRANSFORMER
                    TD(I).TDTestType = structures.TDTESTTYPE.VT_
                    TD(I).TDCapacitance = structures.TDCAPACITANCE.VT_C_
                Case RESULT_TYPE.CURRENT_TRANSFORMER
                    TD(I).TDTestType = structures.TDTESTTYPE.CT_
                    ' Picks capacitance C1 or C2 with even odds, since Int(2*Rnd()+1) is 1 or 2.
                    Random = Int((2 * Rnd()) + 1)
                    If Random = 1 Then
                        TD(I).TDCapacitance = structures.TDCAPACITANCE.CT_C1_
                    Else
                        TD(I).TDCapacitance = structures.TDCAPACITANCE.CT_C2_
                    End If
                Case RESULT_TYPE.POWER_TRANSFORMER
                    ' Int(15*Rnd()) is 0..14, so the code is 4..18, which the clamps leave
                    ' unchanged; it is stored directly as the TDTestType value.
                    Random = Int(15 * Rnd()) + 4
                    If Random < 4 Then Random = 4
                    If Random > 19 Then Random = 19
                    TD(I).TDTestType = Random
                    TD(I).TDCapacitance = structures.TDCAPACITANCE.CUSTOM_
                Case RESULT_TYPE.CIRCUIT_BREAKER
                    TD(I).TDTestType = structures.TDTESTTYPE.CB_
                    Random = Int((2 * Rnd()) + 1)
                    If Random = 1 Then
                        TD(I).TDCapacitance = structures.TDCAPACITANCE.CB_A_
                    Else
                        TD(I).TDCapacitance = structures.TDCAPACITANCE.CB_B_
                    End If
                Case RESULT_TYPE.TANDELTA
                    TD(I).TDTestType = structures.TDTESTTYPE.CUSTOM_
                    TD(I).TDCapacitance = structures.TDCAPACITANCE.CUSTOM_
                Case RESULT_TYPE.REACTOR
                    TD(I).TDTestType = structures.TDTESTTYPE.CUSTOM_
                    TD(I).TDCapacitance = structures.TDCAPACITANCE.CUSTOM_
            End Select

            Random = Int((2 * Rnd()) + 1)
            ' Each boolean flag is a coin flip: 1 gives False and 2 gives True.
            TD(I).SetNominals = IIf(Random = 1, False, True)

            ' Nominal capacitance is a multiple of 1E-10 from 1E-10 to 5E-9; for example, 20 gives
            ' 2E-9.
            Random = Int((50 * Rnd()) + 1)
            TD(I).Cnominal = 1.0E-10 * Random
            Random = Int((75 * Rnd()) + 1)
            ' 1..75 times 0.0001 gives a nominal dissipation factor between 0.0001 and 0.0075.
            TD(I).DFNominal = 0.0001 * Random

            Random = Int((2 * Rnd()) + 1)
            TD(I).Compensation = IIf(Random = 1, False, True)

            ' Random is 10..209, so k is its Log10, between 1 and about 2.32.
            Random = Int((200 * Rnd()) + 10)
            TD(I).k = Math.Log10(Random)

            TD(I).SingleMode = structures.enum_TDMODES.CALIB_
            TD(I).SingleFrequency = 50.0
            TD(I).SingleVoltage = 220.0

            TD(I).VSweepMode = structures.enum_TDMODES.CALIB_
            ' The voltage sweep reuses the single-test frequency of 50 and varies only voltage.
            TD(I).VSweepFrequency = TD(I).SingleFrequency
            ' Creates five to fourteen sweep points, numbered from 1, with voltage rising by 10
            ' per step from 230; for example, point 3 is 250.
            Random = Int((10 * Rnd()) + 5)
            ReDim TD(I).VSweepVoltage(Random - 1)
            For J = TD(I).VSweepVoltage.GetLowerBound(0) To TD(I).VSweepVoltage.GetUpperBound(0)
                TD(I).VSweepVoltage(J).Number = J + 1
                TD(I).VSweepVoltage(J).Voltage = 220 + ((J + 1) * 10)
            Next

            TD(I).FSweepMode = structures.enum_TDMODES.CALIB_
            ' The frequency sweep holds voltage at the single-test 220 and steps frequency by 5
            ' from 55; for example, point 2 is 60.
            TD(I).FSweepVoltage = TD(I).SingleVoltage
            Random = Int((10 * Rnd()) + 5)
            ReDim TD(I).FSweepFrequency(Random - 1)
            For J = TD(I).FSweepFrequency.GetLowerBound(0) To TD(I).FSweepFrequency.GetUpperBound(0)
                TD(I).FSweepFrequency(J).Number = J + 1
                TD(I).FSweepFrequency(J).Frequency = 50 + ((J + 1) * 5)
            Next

            TD(I).AmbientCondition.AmbientT = 25.0
            TD(I).AmbientCondition.OilT = 115.0
            TD(I).AmbientCondition.Humidity = 88.9

            ' Adding 0 makes this 0 or 1, not 1 or 2 like the other coin flips.
            Random = Int((2 * Rnd()) + 0)
            TD(I).AmbientCondition.BushingType = Random

            TD(I).GraphMode = structures.TD_CURVE_MODE.CURVE_CHART_
            TD(I).GraphYAxis = 0

            ' Creates one to ten tests; each copies type, nominals and k from its record, so those
            ' record fields must be set before this loop.
            Random = Int((10 * Rnd()) + 1)
            ReDim TD(I).Tests(Random - 1)
            For J = TD(I).Tests.GetLowerBound(0) To TD(I).Tests.GetUpperBound(0)
                TD(I).Tests(J).Number = J + 1
                ' Execution state is 0..3, which the clamps leave unchanged.
                Random = Int((4 * Rnd()) + 0)
                If Random < 0 Then Random = 0
                If Random > 3 Then Random = 3
                TD(I).Tests(J).Evaluation.execution = Random
                TD(I).Tests(J).TDType = TD(I).TDTestType
                TD(I).Tests(J).TDCap = structures.TDCAPACITANCE.CUSTOM_
                ' Sweep selects where the test's voltage and frequency come from: 0 for single, 1
                ' for the voltage sweep, 2 for the frequency sweep.
                Random = Int((3 * Rnd()) + 0)
                If Random < 0 Then Random = 0
                If Random > 2 Then Random = 2
                TD(I).Tests(J).Sweep = Random
                Select Case Random
                    Case 0
                        TD(I).Tests(J).Mode = TD(I).SingleMode
                        TD(I).Tests(J).Voltage = TD(I).SingleVoltage
                        TD(I).Tests(J).Frequency = TD(I).SingleFrequency
                    Case 1
                        TD(I).Tests(J).Mode = TD(I).VSweepMode
                        TD(I).Tests(J).Mode = TD(I).VSweepMode
                        ' There can be up to ten tests but as few as five sweep points, so a test
                        ' index past the sweep length falls back to the single voltage; for
                        ' example, test 7 with five points uses 220.
                        If J < TD(I).VSweepVoltage.Length Then
                            TD(I).Tests(J).Voltage = TD(I).VSweepVoltage(J).Voltage
                        Else
                            TD(I).Tests(J).Voltage = TD(I).SingleVoltage
                        End If
                        TD(I).Tests(J).Frequency = TD(I).VSweepFrequency
                    Case 2
                        TD(I).Tests(J).Mode = TD(I).FSweepMode
                        TD(I).Tests(J).Mode = TD(I).FSweepMode
                        TD(I).Tests(J).Voltage = TD(I).FSweepVoltage
                        TD(I).Tests(J).Frequency = TD(I).SingleFrequency
                        ' Same guard for the frequency sweep: past its end, the test runs at the
                        ' single frequency.
                        If J < TD(I).FSweepFrequency.Length Then
                            TD(I).Tests(J).Frequency = TD(I).FSweepFrequency(J).Frequency
                        Else
                            TD(I).Tests(J).Frequency = TD(I).SingleFrequency
                        End If
                End Select
                Random = Int((2 * Rnd()) + 1)
                TD(I).Tests(J).UseNominal = IIf(Random = 1, False, True)
                TD(I).Tests(J).Cnom = TD(I).Cnominal
                TD(I).Tests(J).DFNom = TD(I).DFNominal
                TD(I).Tests(J).k = TD(I).k

                ' Int(1*Rnd()) is always 0 because Rnd is below 1, so the evaluated state set
                ' here, and for each detail row, is 0.
                Random = Int((1 * Rnd()) + 0)
                If Random < 0 Then Random = 0
                If Random > 3 Then Random = 3
                TD(I).Tests(J).Evaluation.evaluated = Random

                Random = Int((10 * Rnd()) + 1)
                ReDim TD(I).Tests(J).TestDetails(Random - 1)
                For K = TD(I).Tests(J).TestDetails.GetLowerBound(0) To TD(I).Tests(J).TestDetails.GetUpperBound(0)
                    TD(I).Tests(J).TestDetails(K).Number = K + 1
                    Random = Int((4 * Rnd()) + 0)
                    If Random < 0 Then Random = 0
                    If Random > 3 Then Random = 3
                    TD(I).Tests(J).TestDetails(K).Evaluation.execution = Random
                    ' Detail rows inherit the test's voltage and frequency, so the Select above
                    ' must run first.
                    TD(I).Tests(J).TestDetails(K).Voltage = TD(I).Tests(J).Voltage
                    TD(I).Tests(J).TestDetails(K).Frequency = TD(I).Tests(J).Frequency
                    Random = Int((100 * Rnd()) + 1)
                    ' Log10 of 0.01..1 lies between -2 and 0, so Vout sits up to 2 below the test
                    ' voltage; for example, Random 10 on a 230 test gives 229.
                    TD(I).Tests(J).TestDetails(K).Vout = TD(I).Tests(J).Voltage + Math.Log10(Random / 100)
                    ' Each value is a random integer divided by a power of ten: Iout spans 1E-5 to
                    ' 0.008, and Cp spans 1E-10 to 1E-4.
                    TD(I).Tests(J).TestDetails(K).Iout = Int((800 * Rnd()) + 1) / 100000
                    TD(I).Tests(J).TestDetails(K).Cp = Int((1000000 * Rnd()) + 1) / 10000000000.0
                    TD(I).Tests(J).TestDetails(K).Rp = Int((1000 * Rnd()) + 1) / 1000000
                    TD(I).Tests(J).TestDetails(K).Td = Int((1000000 * Rnd()) + 1) / 1000000000000.0
                    TD(I).Tests(J).TestDetails(K).Qf = Int((100000 * Rnd()) + 1) / 1000
                    TD(I).Tests(J).TestDetails(K).CosPhi = Int((100000 * Rnd()) + 1) / 100000000
                    TD(I).Tests(J).TestDetails(K).Loss = Int((100000 * Rnd()) + 1) / 1000000
                    TD(I).Tests(J).TestDetails(K).Loss10kV = Int((100000 * Rnd()) + 1) / 1000000
                    TD(I).Tests(J).TestDetails(K).Ls = Int((100000 * Rnd()) + 1) / 1000000
                    TD(I).Tests(J).TestDetails(K).Rs = Int((100000 * Rnd()) + 1) / 1000000
                    TD(I).Tests(J).TestDetails(K).Z = Int((100000 * Rnd()) + 1) / 1000000
                    ' Phase angle comes in tenths of a degree, from 0 to 359.9.
                    TD(I).Tests(J).TestDetails(K).phi = Int((3600 * Rnd()) + 0) / 10
                    TD(I).Tests(J).TestDetails(K).Qtest = Int((100000 * Rnd()) + 1) / 1000
                    TD(I).Tests(J).TestDetails(K).Stest = Int((100000 * Rnd()) + 1) / 1000

                    Random = Int((1 * Rnd()) + 0)
                    If Random < 0 Then Random = 0
                    If Random > 3 Then Random = 3
                    TD(I).Tests(J).TestDetails(K).Evaluation.evaluated = Random

                Next K
            Next J
        Next I
        ' The record count is the function result, equal to the upper bound plus one.
        DemoGenerateTanDeltaData = TD.Length
        GoTo cleanUp

' GestError decides recovery: 1 retries the failing line, 2 continues after it, and 0 falls
' through to cleanUp.
errorHandler:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
cleanUp:
        gcNomProc.Remove(gcNomProc.Count)
        Exit Function
    End Function

    ''' <summary>
    ''' One handler serves all File menu items and picks the action by comparing the sender
    ''' reference, so a new item needs both a Handles entry and a branch here.
    ''' </summary>
    Private Sub EventClick_mnuFile(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileExit.Click, mnuFileNew.Click, mnuFileOpen.Click, mnuFileSave.Click, mnuFileSaveAs.Click, mnuFilePrint.Click

        If sender Is mnuFileNew Then
            FileNew()
        ElseIf sender Is mnuFileSave Then
            FileSave()
        ElseIf sender Is mnuFileSaveAs Then
            FileSaveAs()
        ElseIf sender Is mnuFileOpen Then
            ' Nothing tells FileOpen that no file list was supplied, unlike the drag-drop path,
            ' which passes the dropped paths.
            FileOpen(Nothing)
        ElseIf sender Is mnuFilePrint Then
            FilePrint()
        ElseIf sender Is mnuFileExit Then
            ' Remote control is released in EventFormClosing_FrmMain once the user confirms.
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Dispatches the TC menu items to the matching TC routine by comparing the sender reference.
    ''' </summary>
    Private Sub EventClick_mnuTCConnect(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTCConnect.Click, mnuTCHeader_Upload.Click, _
            mnuTCResults_Delete.Click, mnuTCResults_Download.Click, mnuTCTestplans_Delete.Click, mnuTCTestplans_Download.Click, mnuTCTestplans_Upload.Click

        If sender Is mnuTCConnect Then
            TCConnect()
        ElseIf sender Is mnuTCHeader_Upload Then
            TCHeader_Upload()
        ElseIf sender Is mnuTCResults_Download Then
            TCResults_Download()
        ElseIf sender Is mnuTCResults_Delete Then
            TCResults_Delete()
        ElseIf sender Is mnuTCTestplans_Upload Then

        ElseIf sender Is mnuTCTestplans_Download Then

        ElseIf sender Is mnuTCTestplans_Delete Then

        End If

    End Sub

    Private Sub EventClick_mnuHelp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpInstrumentInfo.Click, mnuHelpOnLine.Click, mnuHelpWebsite.Click, mnuHelpAboutSTS.Click
        ' Help menu dispatch; the website item hands its string to Process.Start, which opens it
        ' with the shell's default handler.
        If sender Is mnuHelpOnLine Then
            HelpOnLine()
        ElseIf sender Is mnuHelpWebsite Then
            Dim websitePath As String = "www.instruments.example"
            Process.Start(websitePath)
        ElseIf sender Is mnuHelpInstrumentInfo Then
            HelpInstrumentInfo()
        ElseIf sender Is mnuHelpAboutSTS Then
            HelpAbout()
        End If
    End Sub

    ''' <summary>
    ''' Closes every MDI child once the user confirms, then checks only the clicked item and maps
    ''' its Tag to a numeric preference and a resource file name. It then loads that file and
    ''' re-translates this form. It is Public because the load handler calls it directly with
    ''' Nothing for e.
    ''' </summary>
    Public Sub EventClick_mnuLanguages(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLanguagesITA.Click, mnuLanguagesGER.Click, mnuLanguagesFRE.Click, mnuLanguagesSPA.Click, mnuLanguagesRUS.Click, mnuLanguagesCHI.Click, mnuLanguagesPOR.Click,
                                                                                                            mnuLanguagesPOL.Click, mnuLanguagesBRA.Click, mnuLanguagesKOR.Click, mnuLanguagesTUR.Click, mnuLanguagesCHITrad.Click, mnuLanguagesENG.Click, mnuLanguagesCroatian.Click, mnuLanguagesBUL.Click
        Try
            ' Changing language closes open child windows, so the user is asked first; answering
            ' No leaves everything unchanged.
            If MdiChildren.Length <> 0 Then
                If MessageBox.Show(Translations.GetString("messageBox(28)", ""), Translations.GetString("messageBoxWarningCaption", ""),
                    MessageBoxButtons.YesNo, MessageBoxIcon.Question) = vbNo Then Return

                ' CloseMDIChildrenWithoutAsk is True only while this loop closes the children, and
                ' is reset right after.
                CloseMDIChildrenWithoutAsk = True
                For Each childForm As Form In Me.MdiChildren
                    childForm.Close()
                Next
                CloseMDIChildrenWithoutAsk = False

            End If

            ' DirectCast throws for a sender that is not a ToolStripMenuItem, and the Catch below
            ' passes that to ManageInternalError.
            Dim item As ToolStripMenuItem = DirectCast(sender, ToolStripMenuItem)

            If IsNothing(item) Then Return

            Dim tmpMnu As ToolStripMenuItem = Nothing
            Dim selectedLanguage As CommonEnums.LANGUAGES = CommonEnums.LANGUAGES.ENGLISH

            ' Unchecks every item except the clicked one and reads the checked item's Tag as the
            ' language enum value; English stays selected if no item matches.
            For Each tmpMnu In mnuLanguages.DropDownItems
                tmpMnu.Checked = IIf(tmpMnu Is item, True, False)
                If tmpMnu.Checked Then selectedLanguage = CInt(tmpMnu.Tag)
            Next

            Dim resxFilename As String = String.Empty

            Select Case selectedLanguage
                Case CommonEnums.LANGUAGES.ENGLISH
                    ' Load maps g_EnvironmentPref.Language back through CommonEnums.LANGUAGES to
                    ' find the menu item. Each number written here must therefore equal that
                    ' language's enum value for the choice to survive a restart.
                    g_EnvironmentPref.Language = 0
                    resxFilename = "en-US.resources"

                Case CommonEnums.LANGUAGES.ITALIAN
                    g_EnvironmentPref.Language = 1
                    resxFilename = "it-IT.resources"

                Case CommonEnums.LANGUAGES.GERMAN
                    g_EnvironmentPref.Language = 2
                    resxFilename = "de-DE.resources"

                Case CommonEnums.LANGUAGES.FRENCH
                    g_EnvironmentPref.Language = 3
                    resxFilename = "fr-FR.resources"

                Case CommonEnums.LANGUAGES.SPANISH
                    g_EnvironmentPref.Language = 4
                    resxFilename = "es-ES.resources"

                Case CommonEnums.LANGUAGES.RUSSIAN
                    g_EnvironmentPref.Language = 5
                    resxFilename = "ru-RU.resources"

                Case CommonEnums.LANGUAGES.CHINESE
                    g_EnvironmentPref.Language = 6
                    resxFilename = "zh-CN.resources"

                Case CommonEnums.LANGUAGES.CHINESETRAD
                    g_EnvironmentPref.Language = 7
                    resxFilename = "zh-HK.resources"

                Case CommonEnums.LANGUAGES.PORTUGUESE
                    g_EnvironmentPref.Language = 8
                    resxFilename = "pr-PR.resources"

                Case CommonEnums.LANGUAGES.POLISH
                    g_EnvironmentPref.Language = 9
                    resxFilename = "pl-PL.resources"

                Case CommonEnums.LANGUAGES.BRAZILIAN
                    g_EnvironmentPref.Language = 10
                    resxFilename = "pt-BR.resources"

                    'tr-TR
                Case CommonEnums.LANGUAGES.TURKISH
                    g_EnvironmentPref.Language = 11
                    resxFilename = "tr-TR.resources"

                    'ko
                Case CommonEnums.LANGUAGES.KOREAN
                    g_EnvironmentPref.Language = 12
                    resxFilename = "ko-KR.resources"

                    'bg-BG
                Case CommonEnums.LANGUAGES.BULGARIAN
                    g_EnvironmentPref.Language = 13
                    resxFilename = "bg-BG.resources"

                Case CommonEnums.LANGUAGES.CROATIAN
                    g_EnvironmentPref.Language = 14
                    resxFilename = "hr-HR.resources"

                ' Any unlisted language falls back to the English settings.
                Case Else
                    g_EnvironmentPref.Language = 0
                    resxFilename = "en-US.resources"

            End Select

            ' Resource files are looked up in a Resources folder beside the executable; for
            ' example, Italian uses Resources\it-IT.resources.
            Dim resourcesFolder = System.IO.Path.Combine(Application.StartupPath, "Resources")
            resxFilename = System.IO.Path.Combine(resourcesFolder, resxFilename)

            ' Keeps the full path in _resourcesFilename, then loads the translations before
            ' re-translating this form's controls, in that order.
            _resourcesFilename = resxFilename
            LoadTranslations(resxFilename)
            Translations.TranslateControls(Me.Name, Me)

        Catch ex As Exception
            g_fMain.ManageInternalError(ex)

        End Try

    End Sub

    ''' <summary>
    ''' Toolbar counterpart of the menu handlers: both connect buttons, including the split button's
    ''' main part, go to TCConnect, and the Settings button matches the Tools menu.
    ''' </summary>
    Private Sub EventClick_btnTstrip(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTstripNew.Click, btnTstripOpen.Click, btnTstripSave.Click, btnTstripSaveAs.Click, btnTstripPrint.Click, btnTstripConnect.Click, sbBtnConnect.ButtonClick _
            , btnTstripResultsDel.Click, btnTstripResultsDwn.Click, btnTstripSettings.Click, btnTstripHeaderUpl.Click

        If sender Is btnTstripNew Then
            FileNew()
        ElseIf sender Is btnTstripOpen Then
            FileOpen(Nothing)
        ElseIf sender Is btnTstripSave Then
            FileSave()
        ElseIf sender Is btnTstripSaveAs Then
            FileSaveAs()
        ElseIf sender Is btnTstripPrint Then
            FilePrint()
        ElseIf sender Is btnTstripConnect Or sender Is sbBtnConnect Then
            TCConnect()
        ElseIf sender Is btnTstripResultsDwn Then
            TCResults_Download()
        ElseIf sender Is btnTstripResultsDel Then
            TCResults_Delete()
        ElseIf sender Is btnTstripHeaderUpl Then
            TCHeader_Upload()
        ElseIf sender Is btnTstripSettings Then
            ShowSettings()
        End If

    End Sub

    ''' <summary>
    ''' Opens the files dropped on the form; DragEnter only allows drops that carry a file list, and
    ''' On Error Resume Next skips over any errors.
    ''' </summary>
    Private Sub EventDragDrop_FrmMain(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop

        On Error Resume Next
        Dim DropLoadFiles() As String

        ' FileDrop data is an array of full paths, and the whole array goes to FileOpen.
        DropLoadFiles = e.Data.GetData(DataFormats.FileDrop, False)

        If DropLoadFiles.Length > 0 Then
            FileOpen(DropLoadFiles)  '/* Open the loaded file */
        End If

    End Sub

    ''' <summary>
    ''' Shows a drop cursor only for file drops, so other dragged data is refused before DragDrop
    ''' fires.
    ''' </summary>
    Private Sub EventDragEnter_FrmMain(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragEnter

        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.All
        Else
            e.Effect = DragDropEffects.None
        End If

    End Sub

    ''' <summary>
    ''' Marks the form as closing when window message 16 arrives, before the base class processes
    ''' it; the closing handler clears the flag again if the user cancels.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)

        If m.Msg = 16 Then
            m_FormIsClosing = True
        End If
        MyBase.WndProc(m)

    End Sub

    Private Sub EventFormClosing_FrmMain(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing

        ' Every close goes through this confirmation; No cancels the close and resets the
        ' m_FormIsClosing flag that WndProc may have set.
        If MessageBox.Show(Translations.GetString("messageBox(25)", ""), "PADS", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = vbNo Then
            m_FormIsClosing = False
            e.Cancel = True
            Exit Sub
        End If
        ' Remote control is released only once closing is confirmed.
        m_Protocol.RemoteControl(False)
        ' Deletes the folder holding the current file together with all its contents, so anything
        ' else stored there is removed on exit.
        If stbFileName IsNot "" Then
            If System.IO.Directory.Exists(IO.Path.GetDirectoryName(stbFileName)) Then
                System.IO.Directory.Delete(IO.Path.GetDirectoryName(stbFileName), True)
            End If
        End If
        m_FormIsClosing = True
    End Sub

    ''' <summary>
    ''' Drops the reference to the print object after the form has closed.
    ''' </summary>
    Private Sub EventFormClosed_FrmMain(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed

        cSTSPrint = Nothing

    End Sub

    ''' <summary>
    ''' Settings from the Tools menu opens the same routine as the toolbar Settings button.
    ''' </summary>
    Private Sub EventClick_mnuTools(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolsSettings.Click

        If sender Is mnuToolsSettings Then
            ShowSettings()
        End If

    End Sub

    ''' <summary>
    ''' Enables drag and drop, hides the commands that are not offered, lays out the form and
    ''' applies the stored language; _isLoaded stays False until all of this finishes.
    ''' </summary>
    Private Sub EventLoad_FrmMain(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        gcNomProc.Add("FrmMain:EventLoad_FrmMain")
        On Error GoTo errorHandler

        _isLoaded = False
        Dim MnuLanNm As String

        Me.AllowDrop = True

        ' Among file commands, only Open and Save As are shown. New, TDMS save, test plans,
        ' firmware update, online help and instrument info are hidden, along with the matching
        ' toolbar buttons.
        mnuFileNew.Visible = False
        mnuFileOpen.Visible = True
        mnuFileSaveAs.Visible = True
        mnuFileSaveInTDMS.Visible = False

        mnuTC.Visible = True
        mnuTCTestplans.Visible = False
        mnuTCBar0.Visible = False
        mnuTCFirmwareUpd.Visible = False

        mnuHelpOnLine.Visible = False
        mnuHelpBar0.Visible = False
        mnuHelpInstrumentInfo.Visible = False
        mnuHelpBar1.Visible = False

        btnTstripNew.Visible = False
        btnTstripOpen.Visible = True
        btnTstripSaveAs.Visible = True
        btnTstripConnect.Visible = True
        btnTstripResultsDwn.Visible = True
        btnTstripResultsDel.Visible = True

        SetFormLayout()

        ' English is the default menu name when the stored language matches no case.
        MnuLanNm = "mnuLanguagesENG"

        Select Case g_EnvironmentPref.Language
            Case CommonEnums.LANGUAGES.ENGLISH
                MnuLanNm = "mnuLanguagesENG"
            Case CommonEnums.LANGUAGES.ITALIAN
                MnuLanNm = "mnuLanguagesITA"
            Case CommonEnums.LANGUAGES.GERMAN
                MnuLanNm = "mnuLanguagesGER"
            Case CommonEnums.LANGUAGES.FRENCH
                MnuLanNm = "mnuLanguagesFRE"
            Case CommonEnums.LANGUAGES.SPANISH
                MnuLanNm = "mnuLanguagesSPA"
            Case CommonEnums.LANGUAGES.RUSSIAN
                MnuLanNm = "mnuLanguagesRUS"
            Case CommonEnums.LANGUAGES.CHINESE
                MnuLanNm = "mnuLanguagesCHI"
            Case CommonEnums.LANGUAGES.CHINESETRAD
                MnuLanNm = "mnuLanguagesCHITrad"
            Case CommonEnums.LANGUAGES.PORTUGUESE
                MnuLanNm = "mnuLanguagesPOR"
            Case CommonEnums.LANGUAGES.POLISH
                MnuLanNm = "mnuLanguagesPOL"
            Case CommonEnums.LANGUAGES.BRAZILIAN
                MnuLanNm = "mnuLanguagesBRA"
            Case CommonEnums.LANGUAGES.TURKISH
                MnuLanNm = "mnuLanguagesTUR"
            Case CommonEnums.LANGUAGES.KOREAN
                MnuLanNm = "mnuLanguagesKOR"
            Case CommonEnums.LANGUAGES.BULGARIAN
                MnuLanNm = "mnuLanguagesBUL"
            Case CommonEnums.LANGUAGES.CROATIAN
                MnuLanNm = "mnuLanguagesCroatian"
        End Select

        Dim aMnu As ToolStripMenuItem = Nothing

        ' Replays the stored language through the click handler on g_fMain's menu, which loads the
        ' resources and checks the matching item; the loop stops at the first name match.
        For Each aMnu In g_fMain.mnuLanguages.DropDownItems
            If aMnu.Name = MnuLanNm Then
                g_fMain.EventClick_mnuLanguages(aMnu, Nothing)
                Exit For
            End If
        Next

        ' Set only on the normal path: an error that GestError answers with 0 jumps to cleanUp and
        ' leaves _isLoaded False.
        _isLoaded = True
        GoTo cleanUp

errorHandler:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
cleanUp:
        gcNomProc.Remove(gcNomProc.Count)
        Exit Sub
    End Sub
End Class

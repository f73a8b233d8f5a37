Imports System.IO
Imports System.Reflection
Imports PELRORIX
Imports STSPrint
Imports ICSharpCode.SharpZipLib.Zip

''' <summary>
''' The main window's jobs, run through FrmMain's own menus, buttons and dialogs after the
''' program's start (ProgramStart), with a timer answering the dialogs as a user would.
''' </summary>
<Collection("Program")>
Public Class MainWindowTests
    Implements IDisposable

    ''' <summary>
    ''' The process id in the folder name keeps the files of concurrent test runs apart.
    ''' </summary>
    Private Shared ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "pelrorix-main-" & Process.GetCurrentProcess().Id)

    Public Sub New()
        ' xUnit builds a new instance for every test, so this start-up call and the folder
        ' creation run before each test.
        ProgramStart.Start()
        Directory.CreateDirectory(Folder)
    End Sub

    ' Each test leaves no object window open.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' With the flag set, child windows close without the save question. It is cleared
        ' afterwards so the program asks again in later tests.
        g_fMain.CloseMDIChildrenWithoutAsk = True
        ' MdiChildren returns an array, so closing windows inside the loop does not disturb the
        ' iteration.
        For Each child In g_fMain.MdiChildren
            child.Close()
        Next
        g_fMain.CloseMDIChildrenWithoutAsk = False
    End Sub

    ' A file dialog of Mono: types path into the file name box and presses Open/Save.
    Private Shared Sub Choose(dialog As Form, path As String)
        ' The file name box is taken to be the first drop-down-style combo box on the dialog; the
        ' accept button then confirms it as Open or Save would.
        dialog.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = path
        CType(dialog.AcceptButton, Button).PerformClick()
    End Sub

    Private Shared Function Results() As FrmResult()
        Return g_fMain.MdiChildren.OfType(Of FrmResult).ToArray()
    End Function

    ' A new CT object through the navigation bar's Add New button; returns its window.
    Private Shared Function AddNewCT() As FrmResult
        g_fMain.CTAddNew.PerformClick()
        Application.DoEvents()
        ' DoEvents lets the new window register as an MDI child, and the newest FrmResult is
        ' expected to be last in MdiChildren.
        Return Results().Last()
    End Function

    Private Shared Sub SaveAs(path As String)
        ' The dialog callback answers the Save As dialog with the given path.
        ProgramStart.WithDialogs(Sub() g_fMain.mnuFileSaveAs.PerformClick(), Sub(f) Choose(f, path))
    End Sub

    <Fact>
    Public Sub Start_ReadsTheSettingsAndOpensTheNavigationBarInTheSavedLanguage()
        ' These checks depend on the language and address in the settings read by
        ' ProgramStart.Start.
        Assert.True(g_fMain.Visible AndAlso g_fMain.NavigationCT.Visible)
        Assert.True(g_fMain.mnuLanguagesENG.Checked)
        Assert.EndsWith("en-US.resources", g_fMain.Translations.Filename)
        Assert.Equal("127.0.0.1", MDConnection.Instrument.ConnProperties.IPAddress)
    End Sub

    <Fact>
    Public Sub NavigationButton_BringsItsObjectToTheFront()
        Dim first = AddNewCT()
        Dim second = AddNewCT()
        ' The navigation button whose text matches the first object's window title is the one
        ' clicked.
        g_fMain.NavigationCT.ClientArea.Controls.OfType(Of Button).First(Function(b) b.Text = first.Text).PerformClick()
        Application.DoEvents()
        ' A lower child index is nearer the front of the z-order, so first must now sit ahead of
        ' second.
        Assert.True(first.Parent.Controls.GetChildIndex(first) < first.Parent.Controls.GetChildIndex(second))
    End Sub

    <Fact>
    Public Sub SaveAs_WritesTheActiveObject_AndSaveWritesItAgainToTheSamePath()
        Dim file = Path.Combine(Folder, "saved.sts")
        Dim ct = AddNewCT()
        SaveAs(file)
        Dim db As New MDDatabase.structDatabase
        ' Loading the saved file back proves it is a valid result that holds the active object's
        ' header.
        Assert.Equal(ErrorEnums.LOAD_ERRORS.NO_ERROR, MDDatabase.LoadFromXMLFile(file, db))
        Assert.Equal(ct.PT_MyDatabase.FileHeader.FileName, db.FileHeader.FileName)
        Assert.Equal(file, ct.PT_FilePath)
        Assert.False(ct.PT_UnsavedChanges)

        IO.File.Delete(file)
        ' The file is deleted first, so its reappearance proves that Save wrote again to the
        ' remembered path without a dialog.
        g_fMain.mnuFileSave.PerformClick()
        Assert.True(IO.File.Exists(file))

        ' A name typed with the extension in capitals keeps it: no second ".sts".
        Dim upper = Path.Combine(Folder, "upper.STS")
        SaveAs(upper)
        Assert.Equal(upper, ct.PT_FilePath)
    End Sub

    <Fact>
    Public Sub SaveAs_WritesTheGroundGridHeaderAsTyped()
        Dim file = Path.Combine(Folder, "grid.sts")
        ' Mono's PerformClick refuses a button in a band not shown: the click as the user makes it.
        GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(g_fMain.GGAddNew, {EventArgs.Empty})
        Application.DoEvents()
        Dim header = Results().Last().UcGGHeader
        header.txtSubstation.Text = "North yard"
        ' The values go in through the header's own boxes, so the test covers the copy from
        ' controls to data that saving does.
        header.txtResistance.PT_TxtValue = 0.5
        header.txtTolerancesRes.PT_TxtValue = 2
        SaveAs(file)
        Dim db As New MDDatabase.structDatabase
        Assert.Equal(ErrorEnums.LOAD_ERRORS.NO_ERROR, MDDatabase.LoadFromXMLFile(file, db))
        Dim saved = db.GG_Header.Single()
        Assert.Equal("North yard", saved.Substation)
        Assert.Equal(0.5, saved.NomResistance)
        Assert.Equal(2, saved.Tolerances.TolResistance)
    End Sub

    ' A VT header shown again from its data, as an opened file shows it, is saved with its
    ' stream's adapter and its own tolerance boxes.
    <Fact>
    Public Sub SaveAs_WritesTheVTHeaderAsShown()
        Dim file = Path.Combine(Folder, "vt.sts")
        GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(g_fMain.VTAddNew, {EventArgs.Empty})
        Application.DoEvents()
        Dim vt = Results().Last()
        Dim header = vt.PT_MyDatabase.VT_Header(0)
        ' The header is edited in the data and then written back, because the array holds a copy
        ' of the structure.
        header.NominalIEC61850_9.AdapterID = 2
        header.Tolerances.ChkAll = False
        header.Tolerances.ChkDF = False
        vt.PT_MyDatabase.VT_Header(0) = header
        ' ShowHeader(True) redraws the header from the edited data, as opening a file would.
        GetType(FrmResult).GetMethod("ShowHeader", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(vt, {True})
        SaveAs(file)
        Dim db As New MDDatabase.structDatabase
        Assert.Equal(ErrorEnums.LOAD_ERRORS.NO_ERROR, MDDatabase.LoadFromXMLFile(file, db))
        Dim saved = db.VT_Header.Single()
        Assert.Equal(2, saved.NominalIEC61850_9.AdapterID)
        ' The saved flags follow the individual boxes: ChkRatio stays set and ChkDF stays cleared,
        ' although ChkAll was cleared.
        Assert.True(saved.Tolerances.ChkRatio)
        Assert.False(saved.Tolerances.ChkDF)
    End Sub

    <Fact>
    Public Sub OpenAndDrop_ShowTheFileReadOnly_AndABadFileGivesTheLoadError()
        Dim file = Path.Combine(Folder, "open.sts")
        Dim bad = Path.Combine(Folder, "bad.sts")
        IO.File.WriteAllText(bad, "not a result")
        AddNewCT()
        SaveAs(file)
        ' Windows are counted from here, so only the windows opened by the menu and by the drop
        ' are checked.
        Dim before = Results().Length

        ProgramStart.WithDialogs(Sub() g_fMain.mnuFileOpen.PerformClick(),
                                 Sub(f)
                                     ' Only the file dialog is this test's; a box a previous test left to come is closed.
                                     If f.GetType().Name = "DialogForm" Then Choose(f, file) Else f.Close()
                                 End Sub)
        ' Builds a file drop of the saved file, as Explorer delivers it, and passes it to the
        ' form's drag-drop handler.
        Dim drop As New DragEventArgs(New DataObject(DataFormats.FileDrop, New String() {file}), 0, 0, 0, DragDropEffects.All, DragDropEffects.All)
        GetType(Form).GetMethod("OnDragDrop", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(g_fMain, {drop})
        Dim opened = Results().Skip(before).ToArray()
        Assert.Equal(2, opened.Length)
        ' Opening a file remembers its folder as the next starting folder for the open dialog.
        Assert.Equal(Path.GetDirectoryName(file), IniMngr.g_EnvironmentPref.FileResultOpenPath)
        Assert.All(opened, Sub(w)
                               Assert.Equal(file, w.PT_FilePath)
                               Assert.True(w.PT_ReadOnly)
                           End Sub)

        Dim boxes = ProgramStart.WithDialogs(Sub() g_fMain.mnuFileOpen.PerformClick(),
                                             Sub(f)
                                                 If f.GetType().Name = "DialogForm" Then Choose(f, bad) Else f.Close()
                                             End Sub)
        ' A file that fails to load shows a message box, and no window is added: the count stays
        ' at before + 2.
        Assert.Contains(boxes, Function(f) f.GetType().Name = "MessageBoxForm")
        Assert.Equal(before + 2, Results().Length)
    End Sub

    <Fact>
    Public Sub PlantFile_ShowsItsTree_AndDoubleClickOpensTheResultInside()
        ' A plant file is a zip holding the tree (a structDatabaseTree as XML, named *.stb) and the
        ' result files it names; the tree shows a name without its 21-character date suffix.
        Dim resultName = "CT1_2026-01-02_10h10.sts"
        ' The staging folder becomes the zip's contents: the saved result plus the tree file.
        Dim staging = Path.Combine(Folder, "plant")
        Directory.CreateDirectory(staging)
        AddNewCT()
        SaveAs(Path.Combine(staging, resultName))
        Dim tree As New MDDatabase.structDatabaseTree With {.Substations = {New MDDatabase.structSubstation With {.SubstationName = "North",
            .Lines = {New MDDatabase.structLine With {.LineName = "L1", .HeadersCT = {New MDDatabase.structHeader With {.HeaderName = "CT A",
                .Dates = {New MDDatabase.structDate With {.DateResult = "2026-01-02", .FileNames = {resultName}}}}}}}}}}
        Using writer As New StreamWriter(Path.Combine(staging, "plant.stb"))
            Call New Xml.Serialization.XmlSerializer(GetType(MDDatabase.structDatabaseTree)).Serialize(writer, tree)
        End Using
        Dim plant = Path.Combine(Folder, "plant.stb")
        ' The zip takes the staging folder's files without subfolders (recurse False) and no name
        ' filter.
        Call New FastZip().CreateZip(plant, staging, False, "")
        File.Copy(plant, Path.Combine(Folder, "second.stb"), True)
        Dim before = Results().Length

        ' Two plant files one after the other, each chosen in File/Open, then the result
        ' double-clicked in its tree.
        Dim shown As New List(Of String)
        For Each name In {"plant.stb", "second.stb"}
            ProgramStart.WithDialogs(Sub() g_fMain.mnuFileOpen.PerformClick(),
                Sub(f)
                    If TypeOf f Is FrmPlant Then
                        Dim view = CType(f, FrmPlant).TreeSTB
                        view.ExpandAll()
                        ' The leaf sits six levels below the root and is the node that stands for
                        ' the result file.
                        Dim leaf = view.Nodes(0).Nodes(0).Nodes(0).Nodes(0).Nodes(0).Nodes(0)
                        ' Only the texts of the root and the leaf are collected, for the assertion
                        ' after the loop.
                        shown.Add(view.Nodes(0).Text & "|" & leaf.Text)
                        GetType(TreeView).GetMethod("OnNodeMouseDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(view, {New TreeNodeMouseClickEventArgs(leaf, MouseButtons.Left, 2, 0, 0)})
                    Else
                        Choose(f, Path.Combine(Folder, name))
                    End If
                End Sub)
        Next
        ' "CT1_2026-01-02_10h10.sts" has 24 characters; dropping the 21-character suffix leaves
        ' the leaf text "CT1".
        Dim node = MDMessages.Messages(542) & " North|CT1"
        Assert.Equal({node, node}, shown)
        ' Each opened result sits in a folder named after its plant file without the extension, so
        ' the two plants never share one copy.
        Assert.Equal({"plant/" & resultName, "second/" & resultName},
                     Results().Skip(before).Select(Function(r) Path.GetFileName(Path.GetDirectoryName(r.PT_FilePath)) & "/" & Path.GetFileName(r.PT_FilePath)))
        Assert.True(g_fMain.btnTreeSTB.Enabled)

        ' A plant whose unpacked folder is still there (as after a restart) shows its tree too.
        Using again As New FrmPlant
            ' Loading second.stb again finds its unpacked folder already there and still builds
            ' one root node.
            again.LoadSubStation(Path.Combine(Folder, "second.stb"))
            Assert.Equal(1, again.TreeSTB.Nodes.Count)
        End Using
    End Sub

    <Fact>
    Public Sub Settings_OkSavesTheChoicesIntoTheSettingsFile()
        Try
            ProgramStart.WithDialogs(Sub() g_fMain.mnuToolsSettings.PerformClick(),
                                     Sub(f)
                                         Dim settings = CType(f, FrmSettings)
                                         ' Index 0 of the voltage list is expected to save as 110.
                                         settings.cmbDIAG_V_Voltage.SelectedIndex = 0
                                         settings.btnOk.PerformClick()
                                     End Sub)
            Assert.Contains("DIAG_V_Voltage=110", File.ReadAllLines(ProgramStart.IniPath))
            ' No logo chosen: the logo path stays empty, not the program folder.
            Assert.Contains("PrintLogoPath=", File.ReadAllLines(ProgramStart.IniPath))
        Finally
            ' Restores the default voltage and saves the settings file, so later tests read the
            ' usual value.
            g_EnvironmentPref.DIAG_V_Voltage = 230
            IniMngr.SaveIniFile()
        End Try
    End Sub

    <Fact>
    Public Sub SettingsFile_SavedValuesReadBack_AndAMissingKeyTakesItsDefault()
        Dim file = Path.Combine(Folder, "round.ini")
        Try
            g_EnvironmentPref.HeaderSubstation = "North"
            g_EnvironmentPref.SW_PhaseNotation = CommonEnums.SWINFO_PHASE_NOTATION.UVW_
            ' Saves to a separate file, so the program's own settings file is not changed.
            Assert.True(New IniInterface With {.IniPathFile = file}.SaveIni())
            ' Removes the remote-control port key, so reading the file back must fall back to that
            ' setting's default.
            IO.File.WriteAllLines(file, IO.File.ReadAllLines(file).Where(Function(l) Not l.StartsWith("ConnTCPPortRemoteControl=")))
            ' A fresh preferences object makes sure the values checked below come from the file
            ' and not from memory.
            g_EnvironmentPref = New IniMngr.EnvironmentPreferences

            Assert.True(New IniInterface With {.IniPathFile = file}.OpenIni())
            Assert.Equal("North", g_EnvironmentPref.HeaderSubstation)
            Assert.Equal(CommonEnums.SWINFO_PHASE_NOTATION.UVW_, g_EnvironmentPref.SW_PhaseNotation)
            ' 4040 is the default a missing ConnTCPPortRemoteControl key takes.
            Assert.Equal(4040, g_EnvironmentPref.ConnTCPPortRemoteControl)
        Finally
            ' Reloads the program's own settings file, undoing the values this test set.
            IniMngr.g_IniInterface.OpenIni()
        End Try
    End Sub

    <Fact>
    Public Sub Licences_AddedAndImportedAreKept_ButAWrongNumberPassesNoCheck()
        ' The licence file is looked for beside the program's assembly.
        Dim licences = Path.Combine(Path.GetDirectoryName(New Uri(GetType(FrmMain).Assembly.CodeBase).LocalPath), "Licenses.lic")
        Dim import = Path.Combine(Folder, "other.lic")
        File.WriteAllText(import, "SN9;not-a-licence" & vbCrLf)
        Try
            Dim rows As New List(Of String)
            ProgramStart.WithDialogs(Sub() g_fMain.mnuToolsSettings.PerformClick(),
                                     Sub(f)
                                         If TypeOf f Is FrmSettings Then
                                             Dim settings = CType(f, FrmSettings)
                                             settings.tbcSettings.SelectedTab = settings.tbpLicenses
                                             settings.txtSN.Text = "SN1"
                                             settings.txtLicenseNumber.Text = "not-a-licence"
                                             settings.btnAddLicense.PerformClick()
                                             ' The file's text is captured right after Add, before
                                             ' Import changes anything.
                                             rows.Add(File.ReadAllText(licences).Trim())
                                             settings.btnImportLicenses.PerformClick()
                                             For Each row As DataGridViewRow In settings.dgvLicenses.Rows
                                                 rows.Add(row.Cells(0).Value & ";" & row.Cells(1).Value)
                                             Next
                                             settings.Close()
                                         Else
                                             Choose(f, import)
                                         End If
                                     End Sub)
            ' The first entry is the saved file line. The grid then lists a single row, SN9, whose
            ' second cell reads False for the imported number.
            Assert.Equal({"SN1;not-a-licence", "SN9;False"}, rows)
            Assert.False(LicensesManager.IsBaseLicensePresent("SN9"))
        Finally
            ' Deleting the file and emptying the list leaves no licence behind for other tests.
            File.Delete(licences)
            LicensesManager.Licenses = New List(Of License)
        End Try
    End Sub

    <Fact>
    Public Sub Language_MenuLoadsThatCultureAfterClosingTheOpenObjects()
        AddNewCT()
        Try
            ' The one box that opens is answered Yes, which lets the language change close the
            ' open CT window.
            Dim boxes = ProgramStart.WithDialogs(Sub() g_fMain.mnuLanguagesITA.PerformClick(), Sub(f) f.DialogResult = DialogResult.Yes)
            Assert.Single(boxes)
            Assert.Empty(Results())
            Assert.True(g_fMain.mnuLanguagesITA.Checked And Not g_fMain.mnuLanguagesENG.Checked)
            Assert.Equal(Path.Combine(Application.StartupPath, "Resources", "it-IT.resources"), g_fMain.Translations.Filename)
            Assert.Equal(CommonEnums.LANGUAGES.ITALIAN, g_EnvironmentPref.Language)
        Finally
            ' Switching back to English restores the language the other tests expect.
            g_fMain.mnuLanguagesENG.PerformClick()
        End Try
    End Sub

    <Fact>
    Public Sub AboutAndExit_AboutShowsItsWindow_ExitAsksAndNoKeepsTheProgram()
        Dim about = ProgramStart.WithDialogs(Sub() g_fMain.mnuHelpAboutSTS.PerformClick(), Sub(f) f.Close())
        ' Answering No to the exit question must leave the main window open and not disposed.
        Dim question = ProgramStart.WithDialogs(Sub() g_fMain.mnuFileExit.PerformClick(), Sub(f) f.DialogResult = DialogResult.No)
        Assert.IsType(Of FrmAbout)(Assert.Single(about))
        Assert.Equal("MessageBoxForm", Assert.Single(question).GetType().Name)
        Assert.True(g_fMain.Visible AndAlso Not g_fMain.IsDisposed)
    End Sub

    <Fact>
    Public Sub HelpImageAndInstrumentInfo_ShowTheImageGivenAndNoInstrumentWhenUnconnected()
        Dim image = Path.Combine(Folder, "help.png")
        Using bmp As New Bitmap(4, 4)
            ' A real 4×4 PNG gives the help window an image it can load.
            bmp.Save(image)
        End Using
        Using help As New FrmHelpImage With {.Filename = image}, info As New FrmInstrumentInfo
            help.Show()
            info.Show()
            Assert.NotNull(help.pctHelpImageDefault.Image)
            Assert.False(help.lblDefaultNotFound.Visible)
            Assert.Equal(1, help.tcImages.TabPages.Count)
            ' With no instrument connected, the instrument box stays empty.
            Assert.Equal("", info.Controls.Find("txtInstrument", True)(0).Text)
        End Using
    End Sub

End Class

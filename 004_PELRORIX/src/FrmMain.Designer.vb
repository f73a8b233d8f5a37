Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMain))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileSaveAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileSaveInTDMS = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileSep0 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFilePrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTC = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTCConnect = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTCHeader = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTCHeader_Upload = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTCTestplans = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTCTestplans_Upload = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTCTestplans_Download = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTCTestplans_Delete = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTCResults = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTCResults_Download = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTCResults_Delete = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTCBar0 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuTCFirmwareUpd = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTools = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuToolsSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLanguages = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLanguagesENG = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLanguagesITA = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLanguagesGER = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLanguagesFRE = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLanguagesSPA = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLanguagesRUS = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLanguagesCHI = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLanguagesCHITrad = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLanguagesPOR = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLanguagesPOL = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLanguagesBRA = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLanguagesTUR = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLanguagesKOR = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLanguagesBUL = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLanguagesCroatian = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpOnLine = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpBar0 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuHelpInstrumentInfo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpBar1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuHelpWebsite = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpBar2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuHelpAboutSTS = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnTstripNew = New System.Windows.Forms.ToolStripButton()
        Me.btnTstripOpen = New System.Windows.Forms.ToolStripButton()
        Me.btnTstripSave = New System.Windows.Forms.ToolStripButton()
        Me.btnTstripSaveAs = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnTreeSTB = New System.Windows.Forms.ToolStripButton()
        Me.btnTstripSep0 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnTstripPrint = New System.Windows.Forms.ToolStripButton()
        Me.btnTstripSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnTstripConnect = New System.Windows.Forms.ToolStripButton()
        Me.btnTstripSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnTstripResultsDwn = New System.Windows.Forms.ToolStripButton()
        Me.btnTstripResultsDel = New System.Windows.Forms.ToolStripButton()
        Me.btnTstripHeaderUpl = New System.Windows.Forms.ToolStripButton()
        Me.btnTstripSep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnTstripSettings = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.sbPgrBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.sbLbl1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripSplitButton1 = New System.Windows.Forms.ToolStripSplitButton()
        Me.sbBtnConnect = New System.Windows.Forms.ToolStripSplitButton()
        Me.ToolStripStatusDevice = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tmrConnection = New System.Windows.Forms.Timer(Me.components)
        Me.imgConnected = New System.Windows.Forms.ImageList(Me.components)
        Me.naviGroup4 = New DPNavigationBar.NaviGroup(Me.components)
        Me.NavigationType = New DPNavigationBar.NaviBar(Me.components)
        Me.NavigationCT = New DPNavigationBar.NaviBand(Me.components)
        Me.CTAddNew = New System.Windows.Forms.Button()
        Me.pbCT = New System.Windows.Forms.PictureBox()
        Me.NavigationVT = New DPNavigationBar.NaviBand(Me.components)
        Me.VTAddNew = New System.Windows.Forms.Button()
        Me.pbVT = New System.Windows.Forms.PictureBox()
        Me.NavigationPT = New DPNavigationBar.NaviBand(Me.components)
        Me.PTAddNew = New System.Windows.Forms.Button()
        Me.pbPT = New System.Windows.Forms.PictureBox()
        Me.NavigationCB = New DPNavigationBar.NaviBand(Me.components)
        Me.CBAddNew = New System.Windows.Forms.Button()
        Me.pbCB = New System.Windows.Forms.PictureBox()
        Me.NavigationResistance = New DPNavigationBar.NaviBand(Me.components)
        Me.GGAddNew = New System.Windows.Forms.Button()
        Me.pbGG = New System.Windows.Forms.PictureBox()
        Me.NavigationManualMeasure = New DPNavigationBar.NaviBand(Me.components)
        Me.MNAddNew = New System.Windows.Forms.Button()
        Me.pbMN = New System.Windows.Forms.PictureBox()
        Me.NavigationReactor = New DPNavigationBar.NaviBand(Me.components)
        Me.ReactorAddNew = New System.Windows.Forms.Button()
        Me.pbReactor = New System.Windows.Forms.PictureBox()
        Me.NavigationTD = New DPNavigationBar.NaviBand(Me.components)
        Me.TDAddNew = New System.Windows.Forms.Button()
        Me.pbTD = New System.Windows.Forms.PictureBox()
        Me.ClientArea = New DPNavigationBar.NaviBandClientArea(Me.components)
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.naviGroup4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NavigationType, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NavigationType.SuspendLayout()
        Me.NavigationCT.ClientArea.SuspendLayout()
        Me.NavigationCT.SuspendLayout()
        CType(Me.pbCT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NavigationVT.ClientArea.SuspendLayout()
        Me.NavigationVT.SuspendLayout()
        CType(Me.pbVT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NavigationPT.ClientArea.SuspendLayout()
        Me.NavigationPT.SuspendLayout()
        CType(Me.pbPT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NavigationCB.ClientArea.SuspendLayout()
        Me.NavigationCB.SuspendLayout()
        CType(Me.pbCB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NavigationResistance.ClientArea.SuspendLayout()
        Me.NavigationResistance.SuspendLayout()
        CType(Me.pbGG, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NavigationManualMeasure.ClientArea.SuspendLayout()
        Me.NavigationManualMeasure.SuspendLayout()
        CType(Me.pbMN, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NavigationReactor.ClientArea.SuspendLayout()
        Me.NavigationReactor.SuspendLayout()
        CType(Me.pbReactor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NavigationTD.ClientArea.SuspendLayout()
        Me.NavigationTD.SuspendLayout()
        CType(Me.pbTD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.ImageScalingSize = New System.Drawing.Size(36, 36)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuTC, Me.mnuTools, Me.mnuLanguages, Me.mnuHelp})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1008, 24)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileNew, Me.mnuFileOpen, Me.mnuFileSave, Me.mnuFileSaveAs, Me.mnuFileSaveInTDMS, Me.mnuFileSep0, Me.mnuFilePrint, Me.mnuFileSep1, Me.mnuFileExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(37, 20)
        Me.mnuFile.Text = "File"
        '
        'mnuFileNew
        '
        Me.mnuFileNew.Name = "mnuFileNew"
        Me.mnuFileNew.Size = New System.Drawing.Size(146, 22)
        Me.mnuFileNew.Text = "New"
        '
        'mnuFileOpen
        '
        Me.mnuFileOpen.Name = "mnuFileOpen"
        Me.mnuFileOpen.Size = New System.Drawing.Size(146, 22)
        Me.mnuFileOpen.Text = "Open"
        '
        'mnuFileSave
        '
        Me.mnuFileSave.Name = "mnuFileSave"
        Me.mnuFileSave.Size = New System.Drawing.Size(146, 22)
        Me.mnuFileSave.Text = "Save"
        '
        'mnuFileSaveAs
        '
        Me.mnuFileSaveAs.Name = "mnuFileSaveAs"
        Me.mnuFileSaveAs.Size = New System.Drawing.Size(146, 22)
        Me.mnuFileSaveAs.Text = "Save as"
        '
        'mnuFileSaveInTDMS
        '
        Me.mnuFileSaveInTDMS.Name = "mnuFileSaveInTDMS"
        Me.mnuFileSaveInTDMS.Size = New System.Drawing.Size(146, 22)
        Me.mnuFileSaveInTDMS.Text = "Save in TDMS"
        '
        'mnuFileSep0
        '
        Me.mnuFileSep0.Name = "mnuFileSep0"
        Me.mnuFileSep0.Size = New System.Drawing.Size(143, 6)
        '
        'mnuFilePrint
        '
        Me.mnuFilePrint.Name = "mnuFilePrint"
        Me.mnuFilePrint.Size = New System.Drawing.Size(146, 22)
        Me.mnuFilePrint.Text = "Print"
        '
        'mnuFileSep1
        '
        Me.mnuFileSep1.Name = "mnuFileSep1"
        Me.mnuFileSep1.Size = New System.Drawing.Size(143, 6)
        '
        'mnuFileExit
        '
        Me.mnuFileExit.Name = "mnuFileExit"
        Me.mnuFileExit.Size = New System.Drawing.Size(146, 22)
        Me.mnuFileExit.Text = "Exit"
        '
        'mnuTC
        '
        Me.mnuTC.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTCConnect, Me.mnuTCHeader, Me.mnuTCTestplans, Me.mnuTCResults, Me.mnuTCBar0, Me.mnuTCFirmwareUpd})
        Me.mnuTC.Name = "mnuTC"
        Me.mnuTC.Size = New System.Drawing.Size(83, 20)
        Me.mnuTC.Text = "Test Control"
        '
        'mnuTCConnect
        '
        Me.mnuTCConnect.Name = "mnuTCConnect"
        Me.mnuTCConnect.Size = New System.Drawing.Size(164, 22)
        Me.mnuTCConnect.Text = "Connect"
        '
        'mnuTCHeader
        '
        Me.mnuTCHeader.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTCHeader_Upload})
        Me.mnuTCHeader.Name = "mnuTCHeader"
        Me.mnuTCHeader.Size = New System.Drawing.Size(164, 22)
        Me.mnuTCHeader.Text = "Header"
        '
        'mnuTCHeader_Upload
        '
        Me.mnuTCHeader_Upload.Name = "mnuTCHeader_Upload"
        Me.mnuTCHeader_Upload.Size = New System.Drawing.Size(112, 22)
        Me.mnuTCHeader_Upload.Text = "Upload"
        '
        'mnuTCTestplans
        '
        Me.mnuTCTestplans.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTCTestplans_Upload, Me.mnuTCTestplans_Download, Me.mnuTCTestplans_Delete})
        Me.mnuTCTestplans.Name = "mnuTCTestplans"
        Me.mnuTCTestplans.Size = New System.Drawing.Size(164, 22)
        Me.mnuTCTestplans.Text = "Test plans"
        '
        'mnuTCTestplans_Upload
        '
        Me.mnuTCTestplans_Upload.Name = "mnuTCTestplans_Upload"
        Me.mnuTCTestplans_Upload.Size = New System.Drawing.Size(128, 22)
        Me.mnuTCTestplans_Upload.Text = "Upload"
        '
        'mnuTCTestplans_Download
        '
        Me.mnuTCTestplans_Download.Name = "mnuTCTestplans_Download"
        Me.mnuTCTestplans_Download.Size = New System.Drawing.Size(128, 22)
        Me.mnuTCTestplans_Download.Text = "Download"
        '
        'mnuTCTestplans_Delete
        '
        Me.mnuTCTestplans_Delete.Name = "mnuTCTestplans_Delete"
        Me.mnuTCTestplans_Delete.Size = New System.Drawing.Size(128, 22)
        Me.mnuTCTestplans_Delete.Text = "Delete"
        '
        'mnuTCResults
        '
        Me.mnuTCResults.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTCResults_Download, Me.mnuTCResults_Delete})
        Me.mnuTCResults.Name = "mnuTCResults"
        Me.mnuTCResults.Size = New System.Drawing.Size(164, 22)
        Me.mnuTCResults.Text = "Results"
        '
        'mnuTCResults_Download
        '
        Me.mnuTCResults_Download.Name = "mnuTCResults_Download"
        Me.mnuTCResults_Download.Size = New System.Drawing.Size(128, 22)
        Me.mnuTCResults_Download.Text = "Download"
        '
        'mnuTCResults_Delete
        '
        Me.mnuTCResults_Delete.Name = "mnuTCResults_Delete"
        Me.mnuTCResults_Delete.Size = New System.Drawing.Size(128, 22)
        Me.mnuTCResults_Delete.Text = "Delete"
        '
        'mnuTCBar0
        '
        Me.mnuTCBar0.Name = "mnuTCBar0"
        Me.mnuTCBar0.Size = New System.Drawing.Size(161, 6)
        '
        'mnuTCFirmwareUpd
        '
        Me.mnuTCFirmwareUpd.Name = "mnuTCFirmwareUpd"
        Me.mnuTCFirmwareUpd.Size = New System.Drawing.Size(164, 22)
        Me.mnuTCFirmwareUpd.Text = "Firmware Update"
        '
        'mnuTools
        '
        Me.mnuTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuToolsSettings})
        Me.mnuTools.Name = "mnuTools"
        Me.mnuTools.Size = New System.Drawing.Size(47, 20)
        Me.mnuTools.Text = "Tools"
        '
        'mnuToolsSettings
        '
        Me.mnuToolsSettings.Name = "mnuToolsSettings"
        Me.mnuToolsSettings.Size = New System.Drawing.Size(116, 22)
        Me.mnuToolsSettings.Text = "Settings"
        '
        'mnuLanguages
        '
        Me.mnuLanguages.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuLanguagesENG, Me.mnuLanguagesITA, Me.mnuLanguagesGER, Me.mnuLanguagesFRE, Me.mnuLanguagesSPA, Me.mnuLanguagesRUS, Me.mnuLanguagesCHI, Me.mnuLanguagesCHITrad, Me.mnuLanguagesPOR, Me.mnuLanguagesPOL, Me.mnuLanguagesBRA, Me.mnuLanguagesTUR, Me.mnuLanguagesKOR, Me.mnuLanguagesBUL, Me.mnuLanguagesCroatian})
        Me.mnuLanguages.Name = "mnuLanguages"
        Me.mnuLanguages.Size = New System.Drawing.Size(76, 20)
        Me.mnuLanguages.Text = "Languages"
        '
        'mnuLanguagesENG
        '
        Me.mnuLanguagesENG.Checked = True
        Me.mnuLanguagesENG.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuLanguagesENG.Name = "mnuLanguagesENG"
        Me.mnuLanguagesENG.Size = New System.Drawing.Size(183, 22)
        Me.mnuLanguagesENG.Tag = "0"
        Me.mnuLanguagesENG.Text = "English"
        '
        'mnuLanguagesITA
        '
        Me.mnuLanguagesITA.Name = "mnuLanguagesITA"
        Me.mnuLanguagesITA.Size = New System.Drawing.Size(183, 22)
        Me.mnuLanguagesITA.Tag = "1"
        Me.mnuLanguagesITA.Text = "Italian"
        '
        'mnuLanguagesGER
        '
        Me.mnuLanguagesGER.Name = "mnuLanguagesGER"
        Me.mnuLanguagesGER.Size = New System.Drawing.Size(183, 22)
        Me.mnuLanguagesGER.Tag = "2"
        Me.mnuLanguagesGER.Text = "German"
        '
        'mnuLanguagesFRE
        '
        Me.mnuLanguagesFRE.Name = "mnuLanguagesFRE"
        Me.mnuLanguagesFRE.Size = New System.Drawing.Size(183, 22)
        Me.mnuLanguagesFRE.Tag = "3"
        Me.mnuLanguagesFRE.Text = "French"
        '
        'mnuLanguagesSPA
        '
        Me.mnuLanguagesSPA.Name = "mnuLanguagesSPA"
        Me.mnuLanguagesSPA.Size = New System.Drawing.Size(183, 22)
        Me.mnuLanguagesSPA.Tag = "4"
        Me.mnuLanguagesSPA.Text = "Spanish"
        '
        'mnuLanguagesRUS
        '
        Me.mnuLanguagesRUS.Name = "mnuLanguagesRUS"
        Me.mnuLanguagesRUS.Size = New System.Drawing.Size(183, 22)
        Me.mnuLanguagesRUS.Tag = "5"
        Me.mnuLanguagesRUS.Text = "Russian"
        '
        'mnuLanguagesCHI
        '
        Me.mnuLanguagesCHI.Name = "mnuLanguagesCHI"
        Me.mnuLanguagesCHI.Size = New System.Drawing.Size(183, 22)
        Me.mnuLanguagesCHI.Tag = "6"
        Me.mnuLanguagesCHI.Text = "Chinese"
        '
        'mnuLanguagesCHITrad
        '
        Me.mnuLanguagesCHITrad.Name = "mnuLanguagesCHITrad"
        Me.mnuLanguagesCHITrad.Size = New System.Drawing.Size(183, 22)
        Me.mnuLanguagesCHITrad.Tag = "7"
        Me.mnuLanguagesCHITrad.Text = "Chinese (Traditional)"
        '
        'mnuLanguagesPOR
        '
        Me.mnuLanguagesPOR.Name = "mnuLanguagesPOR"
        Me.mnuLanguagesPOR.Size = New System.Drawing.Size(183, 22)
        Me.mnuLanguagesPOR.Tag = "8"
        Me.mnuLanguagesPOR.Text = "Portuguese"
        '
        'mnuLanguagesPOL
        '
        Me.mnuLanguagesPOL.Name = "mnuLanguagesPOL"
        Me.mnuLanguagesPOL.Size = New System.Drawing.Size(183, 22)
        Me.mnuLanguagesPOL.Tag = "9"
        Me.mnuLanguagesPOL.Text = "Polish"
        '
        'mnuLanguagesBRA
        '
        Me.mnuLanguagesBRA.Name = "mnuLanguagesBRA"
        Me.mnuLanguagesBRA.Size = New System.Drawing.Size(183, 22)
        Me.mnuLanguagesBRA.Tag = "10"
        Me.mnuLanguagesBRA.Text = "Brazilian"
        '
        'mnuLanguagesTUR
        '
        Me.mnuLanguagesTUR.Name = "mnuLanguagesTUR"
        Me.mnuLanguagesTUR.Size = New System.Drawing.Size(183, 22)
        Me.mnuLanguagesTUR.Tag = "11"
        Me.mnuLanguagesTUR.Text = "Turkish"
        '
        'mnuLanguagesKOR
        '
        Me.mnuLanguagesKOR.Name = "mnuLanguagesKOR"
        Me.mnuLanguagesKOR.Size = New System.Drawing.Size(183, 22)
        Me.mnuLanguagesKOR.Tag = "12"
        Me.mnuLanguagesKOR.Text = "Korean"
        '
        'mnuLanguagesBUL
        '
        Me.mnuLanguagesBUL.Name = "mnuLanguagesBUL"
        Me.mnuLanguagesBUL.Size = New System.Drawing.Size(183, 22)
        Me.mnuLanguagesBUL.Tag = "13"
        Me.mnuLanguagesBUL.Text = "Bulgarian"
        '
        'mnuLanguagesCroatian
        '
        Me.mnuLanguagesCroatian.Name = "mnuLanguagesCroatian"
        Me.mnuLanguagesCroatian.Size = New System.Drawing.Size(183, 22)
        Me.mnuLanguagesCroatian.Tag = "14"
        Me.mnuLanguagesCroatian.Text = "Croatian"
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelpOnLine, Me.mnuHelpBar0, Me.mnuHelpInstrumentInfo, Me.mnuHelpBar1, Me.mnuHelpWebsite, Me.mnuHelpBar2, Me.mnuHelpAboutSTS})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(24, 20)
        Me.mnuHelp.Text = "?"
        '
        'mnuHelpOnLine
        '
        Me.mnuHelpOnLine.Name = "mnuHelpOnLine"
        Me.mnuHelpOnLine.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.mnuHelpOnLine.Size = New System.Drawing.Size(198, 22)
        Me.mnuHelpOnLine.Text = "Help on line"
        '
        'mnuHelpBar0
        '
        Me.mnuHelpBar0.Name = "mnuHelpBar0"
        Me.mnuHelpBar0.Size = New System.Drawing.Size(195, 6)
        '
        'mnuHelpInstrumentInfo
        '
        Me.mnuHelpInstrumentInfo.Name = "mnuHelpInstrumentInfo"
        Me.mnuHelpInstrumentInfo.Size = New System.Drawing.Size(198, 22)
        Me.mnuHelpInstrumentInfo.Text = "Instrument information"
        '
        'mnuHelpBar1
        '
        Me.mnuHelpBar1.Name = "mnuHelpBar1"
        Me.mnuHelpBar1.Size = New System.Drawing.Size(195, 6)
        '
        'mnuHelpWebsite
        '
        Me.mnuHelpWebsite.Name = "mnuHelpWebsite"
        Me.mnuHelpWebsite.Size = New System.Drawing.Size(198, 22)
        Me.mnuHelpWebsite.Text = "BELLATRO Web site"
        '
        'mnuHelpBar2
        '
        Me.mnuHelpBar2.Name = "mnuHelpBar2"
        Me.mnuHelpBar2.Size = New System.Drawing.Size(195, 6)
        '
        'mnuHelpAboutSTS
        '
        Me.mnuHelpAboutSTS.Name = "mnuHelpAboutSTS"
        Me.mnuHelpAboutSTS.Size = New System.Drawing.Size(198, 22)
        Me.mnuHelpAboutSTS.Text = "About PADS..."
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnTstripNew, Me.btnTstripOpen, Me.btnTstripSave, Me.btnTstripSaveAs, Me.ToolStripSeparator1, Me.btnTreeSTB, Me.btnTstripSep0, Me.btnTstripPrint, Me.btnTstripSep1, Me.btnTstripConnect, Me.btnTstripSep2, Me.btnTstripResultsDwn, Me.btnTstripResultsDel, Me.btnTstripHeaderUpl, Me.btnTstripSep3, Me.btnTstripSettings})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1008, 31)
        Me.ToolStrip1.TabIndex = 3
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnTstripNew
        '
        Me.btnTstripNew.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnTstripNew.Image = CType(resources.GetObject("btnTstripNew.Image"), System.Drawing.Image)
        Me.btnTstripNew.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnTstripNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnTstripNew.Name = "btnTstripNew"
        Me.btnTstripNew.Size = New System.Drawing.Size(23, 28)
        Me.btnTstripNew.Text = "New"
        '
        'btnTstripOpen
        '
        Me.btnTstripOpen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnTstripOpen.Image = CType(resources.GetObject("btnTstripOpen.Image"), System.Drawing.Image)
        Me.btnTstripOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnTstripOpen.Name = "btnTstripOpen"
        Me.btnTstripOpen.Size = New System.Drawing.Size(28, 28)
        Me.btnTstripOpen.Text = "Open"
        '
        'btnTstripSave
        '
        Me.btnTstripSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnTstripSave.Image = CType(resources.GetObject("btnTstripSave.Image"), System.Drawing.Image)
        Me.btnTstripSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnTstripSave.Name = "btnTstripSave"
        Me.btnTstripSave.Size = New System.Drawing.Size(28, 28)
        Me.btnTstripSave.Text = "Save"
        '
        'btnTstripSaveAs
        '
        Me.btnTstripSaveAs.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnTstripSaveAs.Image = CType(resources.GetObject("btnTstripSaveAs.Image"), System.Drawing.Image)
        Me.btnTstripSaveAs.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnTstripSaveAs.Name = "btnTstripSaveAs"
        Me.btnTstripSaveAs.Size = New System.Drawing.Size(28, 28)
        Me.btnTstripSaveAs.Text = "Save"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 31)
        '
        'btnTreeSTB
        '
        Me.btnTreeSTB.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnTreeSTB.Enabled = False
        Me.btnTreeSTB.Image = CType(resources.GetObject("btnTreeSTB.Image"), System.Drawing.Image)
        Me.btnTreeSTB.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnTreeSTB.Name = "btnTreeSTB"
        Me.btnTreeSTB.Size = New System.Drawing.Size(28, 28)
        Me.btnTreeSTB.Text = "Tree STB"
        Me.btnTreeSTB.ToolTipText = "Show tree STB"
        '
        'btnTstripSep0
        '
        Me.btnTstripSep0.Name = "btnTstripSep0"
        Me.btnTstripSep0.Size = New System.Drawing.Size(6, 31)
        '
        'btnTstripPrint
        '
        Me.btnTstripPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnTstripPrint.Image = CType(resources.GetObject("btnTstripPrint.Image"), System.Drawing.Image)
        Me.btnTstripPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnTstripPrint.Name = "btnTstripPrint"
        Me.btnTstripPrint.Size = New System.Drawing.Size(28, 28)
        Me.btnTstripPrint.Text = "Print"
        '
        'btnTstripSep1
        '
        Me.btnTstripSep1.Name = "btnTstripSep1"
        Me.btnTstripSep1.Size = New System.Drawing.Size(6, 31)
        '
        'btnTstripConnect
        '
        Me.btnTstripConnect.CheckOnClick = True
        Me.btnTstripConnect.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnTstripConnect.Image = CType(resources.GetObject("btnTstripConnect.Image"), System.Drawing.Image)
        Me.btnTstripConnect.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnTstripConnect.Name = "btnTstripConnect"
        Me.btnTstripConnect.Size = New System.Drawing.Size(28, 28)
        Me.btnTstripConnect.Text = "Connect"
        '
        'btnTstripSep2
        '
        Me.btnTstripSep2.Name = "btnTstripSep2"
        Me.btnTstripSep2.Size = New System.Drawing.Size(6, 31)
        '
        'btnTstripResultsDwn
        '
        Me.btnTstripResultsDwn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnTstripResultsDwn.Image = CType(resources.GetObject("btnTstripResultsDwn.Image"), System.Drawing.Image)
        Me.btnTstripResultsDwn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnTstripResultsDwn.Name = "btnTstripResultsDwn"
        Me.btnTstripResultsDwn.Size = New System.Drawing.Size(28, 28)
        Me.btnTstripResultsDwn.Text = "Download results"
        '
        'btnTstripResultsDel
        '
        Me.btnTstripResultsDel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnTstripResultsDel.Image = CType(resources.GetObject("btnTstripResultsDel.Image"), System.Drawing.Image)
        Me.btnTstripResultsDel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnTstripResultsDel.Name = "btnTstripResultsDel"
        Me.btnTstripResultsDel.Size = New System.Drawing.Size(28, 28)
        Me.btnTstripResultsDel.Text = "Delete results"
        '
        'btnTstripHeaderUpl
        '
        Me.btnTstripHeaderUpl.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnTstripHeaderUpl.Image = CType(resources.GetObject("btnTstripHeaderUpl.Image"), System.Drawing.Image)
        Me.btnTstripHeaderUpl.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnTstripHeaderUpl.Name = "btnTstripHeaderUpl"
        Me.btnTstripHeaderUpl.Size = New System.Drawing.Size(28, 28)
        Me.btnTstripHeaderUpl.Text = "Upload header"
        '
        'btnTstripSep3
        '
        Me.btnTstripSep3.Name = "btnTstripSep3"
        Me.btnTstripSep3.Size = New System.Drawing.Size(6, 31)
        '
        'btnTstripSettings
        '
        Me.btnTstripSettings.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnTstripSettings.Image = CType(resources.GetObject("btnTstripSettings.Image"), System.Drawing.Image)
        Me.btnTstripSettings.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnTstripSettings.Name = "btnTstripSettings"
        Me.btnTstripSettings.Size = New System.Drawing.Size(28, 28)
        Me.btnTstripSettings.Text = "Settings"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.AutoSize = False
        Me.StatusStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.sbPgrBar1, Me.sbLbl1, Me.ToolStripSplitButton1, Me.sbBtnConnect, Me.ToolStripStatusDevice})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 702)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1008, 27)
        Me.StatusStrip1.TabIndex = 5
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'sbPgrBar1
        '
        Me.sbPgrBar1.AutoSize = False
        Me.sbPgrBar1.Name = "sbPgrBar1"
        Me.sbPgrBar1.Size = New System.Drawing.Size(150, 21)
        Me.sbPgrBar1.Visible = False
        '
        'sbLbl1
        '
        Me.sbLbl1.AutoSize = False
        Me.sbLbl1.Name = "sbLbl1"
        Me.sbLbl1.Size = New System.Drawing.Size(150, 22)
        Me.sbLbl1.Text = "Not connected."
        Me.sbLbl1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripSplitButton1
        '
        Me.ToolStripSplitButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripSplitButton1.DropDownButtonWidth = 0
        Me.ToolStripSplitButton1.Enabled = False
        Me.ToolStripSplitButton1.Image = CType(resources.GetObject("ToolStripSplitButton1.Image"), System.Drawing.Image)
        Me.ToolStripSplitButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButton1.Name = "ToolStripSplitButton1"
        Me.ToolStripSplitButton1.Size = New System.Drawing.Size(5, 25)
        Me.ToolStripSplitButton1.Text = "ToolStripSplitButton1"
        '
        'sbBtnConnect
        '
        Me.sbBtnConnect.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.sbBtnConnect.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.sbBtnConnect.DropDownButtonWidth = 0
        Me.sbBtnConnect.Image = CType(resources.GetObject("sbBtnConnect.Image"), System.Drawing.Image)
        Me.sbBtnConnect.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.sbBtnConnect.Name = "sbBtnConnect"
        Me.sbBtnConnect.Size = New System.Drawing.Size(29, 25)
        '
        'ToolStripStatusDevice
        '
        Me.ToolStripStatusDevice.Name = "ToolStripStatusDevice"
        Me.ToolStripStatusDevice.Size = New System.Drawing.Size(0, 22)
        '
        'tmrConnection
        '
        '
        'imgConnected
        '
        Me.imgConnected.ImageStream = CType(resources.GetObject("imgConnected.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgConnected.TransparentColor = System.Drawing.Color.Transparent
        Me.imgConnected.Images.SetKeyName(0, "connect.png")
        Me.imgConnected.Images.SetKeyName(1, "disconnect.png")
        Me.imgConnected.Images.SetKeyName(2, "RemoteControl_Connect.png")
        Me.imgConnected.Images.SetKeyName(3, "RemoteControl_Disconnect.png")
        '
        'naviGroup4
        '
        Me.naviGroup4.Caption = "Todo's"
        Me.naviGroup4.Dock = System.Windows.Forms.DockStyle.Top
        Me.naviGroup4.Expanded = False
        Me.naviGroup4.HeaderContextMenuStrip = Nothing
        Me.naviGroup4.LayoutStyle = DPNavigationBar.NaviLayoutStyle.VisualStudio2012
        Me.naviGroup4.Location = New System.Drawing.Point(0, 0)
        Me.naviGroup4.Name = "naviGroup4"
        Me.naviGroup4.Padding = New System.Windows.Forms.Padding(1, 22, 1, 1)
        Me.naviGroup4.Size = New System.Drawing.Size(175, 20)
        Me.naviGroup4.TabIndex = 22
        Me.naviGroup4.Text = "naviGroup4"
        '
        'NavigationType
        '
        Me.NavigationType.ActiveBand = Me.NavigationCT
        Me.NavigationType.AutoScroll = True
        Me.NavigationType.BackColor = System.Drawing.Color.White
        Me.NavigationType.ButtonHeight = 35
        Me.NavigationType.Controls.Add(Me.NavigationCT)
        Me.NavigationType.Controls.Add(Me.NavigationVT)
        Me.NavigationType.Controls.Add(Me.NavigationPT)
        Me.NavigationType.Controls.Add(Me.NavigationCB)
        Me.NavigationType.Controls.Add(Me.NavigationResistance)
        Me.NavigationType.Controls.Add(Me.NavigationManualMeasure)
        Me.NavigationType.Controls.Add(Me.NavigationReactor)
        Me.NavigationType.Controls.Add(Me.NavigationTD)
        Me.NavigationType.Dock = System.Windows.Forms.DockStyle.Left
        Me.NavigationType.HeaderHeight = 35
        Me.NavigationType.LayoutStyle = DPNavigationBar.NaviLayoutStyle.VisualStudio2012
        Me.NavigationType.Location = New System.Drawing.Point(0, 55)
        Me.NavigationType.MinimizedButtonWidth = 30
        Me.NavigationType.Name = "NavigationType"
        Me.NavigationType.ShowMinimizeButton = False
        Me.NavigationType.ShowMoreOptionsButton = False
        Me.NavigationType.Size = New System.Drawing.Size(191, 647)
        Me.NavigationType.TabIndex = 10
        Me.NavigationType.Tag = ""
        Me.NavigationType.VisibleLargeButtons = 8
        '
        'NavigationCT
        '
        Me.NavigationCT.ClientArea.AutoScroll = True
        Me.NavigationCT.ClientArea.Controls.Add(Me.CTAddNew)
        Me.NavigationCT.ClientArea.Controls.Add(Me.pbCT)
        Me.NavigationCT.ClientArea.Location = New System.Drawing.Point(0, 0)
        Me.NavigationCT.ClientArea.Name = "ClientArea"
        Me.NavigationCT.ClientArea.Size = New System.Drawing.Size(189, 292)
        Me.NavigationCT.ClientArea.TabIndex = 0
        Me.NavigationCT.LargeImage = My.Resources.Resources.SMALL_FOTO_CT
        Me.NavigationCT.LayoutStyle = DPNavigationBar.NaviLayoutStyle.VisualStudio2012
        Me.NavigationCT.Location = New System.Drawing.Point(1, 35)
        Me.NavigationCT.Name = "NavigationCT"
        Me.NavigationCT.Size = New System.Drawing.Size(189, 292)
        Me.NavigationCT.SmallImage = My.Resources.Resources.SMALL_FOTO_CT
        Me.NavigationCT.TabIndex = 10
        Me.NavigationCT.Tag = "CURRENT_TRANSFORMER"
        Me.NavigationCT.Text = "Current Transformer"
        '
        'CTAddNew
        '
        Me.CTAddNew.BackColor = System.Drawing.Color.White
        Me.CTAddNew.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CTAddNew.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CTAddNew.ForeColor = System.Drawing.Color.Black
        Me.CTAddNew.Location = New System.Drawing.Point(19, 57)
        Me.CTAddNew.Name = "CTAddNew"
        Me.CTAddNew.Size = New System.Drawing.Size(152, 35)
        Me.CTAddNew.TabIndex = 11
        Me.CTAddNew.Tag = "ADDNEW"
        Me.CTAddNew.Text = "Add New"
        Me.CTAddNew.UseVisualStyleBackColor = False
        '
        'pbCT
        '
        Me.pbCT.AccessibleRole = System.Windows.Forms.AccessibleRole.OutlineButton
        Me.pbCT.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbCT.Image = My.Resources.Resources.FOTO_CT
        Me.pbCT.Location = New System.Drawing.Point(73, 3)
        Me.pbCT.Name = "pbCT"
        Me.pbCT.Size = New System.Drawing.Size(48, 48)
        Me.pbCT.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbCT.TabIndex = 10
        Me.pbCT.TabStop = False
        Me.pbCT.Tag = "ADDNEW"
        '
        'NavigationVT
        '
        Me.NavigationVT.ClientArea.AutoScroll = True
        Me.NavigationVT.ClientArea.Controls.Add(Me.VTAddNew)
        Me.NavigationVT.ClientArea.Controls.Add(Me.pbVT)
        Me.NavigationVT.ClientArea.Location = New System.Drawing.Point(0, 0)
        Me.NavigationVT.ClientArea.Name = "ClientArea"
        Me.NavigationVT.ClientArea.Size = New System.Drawing.Size(189, 292)
        Me.NavigationVT.ClientArea.TabIndex = 0
        Me.NavigationVT.LargeImage = My.Resources.Resources.SMALL_FOTO_VT
        Me.NavigationVT.LayoutStyle = DPNavigationBar.NaviLayoutStyle.VisualStudio2012
        Me.NavigationVT.Location = New System.Drawing.Point(1, 35)
        Me.NavigationVT.Name = "NavigationVT"
        Me.NavigationVT.Size = New System.Drawing.Size(189, 292)
        Me.NavigationVT.SmallImage = My.Resources.Resources.SMALL_FOTO_VT
        Me.NavigationVT.TabIndex = 15
        Me.NavigationVT.Tag = "VOLTAGE_TRANSFORMER"
        Me.NavigationVT.Text = "Voltage Transformer"
        '
        'VTAddNew
        '
        Me.VTAddNew.BackColor = System.Drawing.Color.White
        Me.VTAddNew.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VTAddNew.Location = New System.Drawing.Point(19, 57)
        Me.VTAddNew.Name = "VTAddNew"
        Me.VTAddNew.Size = New System.Drawing.Size(152, 35)
        Me.VTAddNew.TabIndex = 16
        Me.VTAddNew.Tag = "ADDNEW"
        Me.VTAddNew.Text = "Add New"
        Me.VTAddNew.UseVisualStyleBackColor = False
        '
        'pbVT
        '
        Me.pbVT.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbVT.Image = My.Resources.Resources.FOTO_VT
        Me.pbVT.Location = New System.Drawing.Point(73, 3)
        Me.pbVT.Name = "pbVT"
        Me.pbVT.Size = New System.Drawing.Size(48, 48)
        Me.pbVT.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbVT.TabIndex = 15
        Me.pbVT.TabStop = False
        '
        'NavigationPT
        '
        Me.NavigationPT.ClientArea.AutoScroll = True
        Me.NavigationPT.ClientArea.Controls.Add(Me.PTAddNew)
        Me.NavigationPT.ClientArea.Controls.Add(Me.pbPT)
        Me.NavigationPT.ClientArea.Location = New System.Drawing.Point(0, 0)
        Me.NavigationPT.ClientArea.Name = "ClientArea"
        Me.NavigationPT.ClientArea.Size = New System.Drawing.Size(189, 292)
        Me.NavigationPT.ClientArea.TabIndex = 0
        Me.NavigationPT.LargeImage = My.Resources.Resources.SMALL_FOTO_PT
        Me.NavigationPT.LayoutStyle = DPNavigationBar.NaviLayoutStyle.VisualStudio2012
        Me.NavigationPT.Location = New System.Drawing.Point(1, 35)
        Me.NavigationPT.Name = "NavigationPT"
        Me.NavigationPT.Size = New System.Drawing.Size(189, 292)
        Me.NavigationPT.SmallImage = My.Resources.Resources.SMALL_FOTO_PT
        Me.NavigationPT.TabIndex = 17
        Me.NavigationPT.Tag = "POWER_TRANSFORMER"
        Me.NavigationPT.Text = "Power Transformer"
        '
        'PTAddNew
        '
        Me.PTAddNew.BackColor = System.Drawing.Color.White
        Me.PTAddNew.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PTAddNew.Location = New System.Drawing.Point(19, 57)
        Me.PTAddNew.Name = "PTAddNew"
        Me.PTAddNew.Size = New System.Drawing.Size(152, 35)
        Me.PTAddNew.TabIndex = 18
        Me.PTAddNew.Tag = "ADDNEW"
        Me.PTAddNew.Text = "Add New"
        Me.PTAddNew.UseVisualStyleBackColor = False
        '
        'pbPT
        '
        Me.pbPT.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbPT.Image = My.Resources.Resources.FOTO_PT
        Me.pbPT.Location = New System.Drawing.Point(73, 3)
        Me.pbPT.Name = "pbPT"
        Me.pbPT.Size = New System.Drawing.Size(48, 48)
        Me.pbPT.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbPT.TabIndex = 17
        Me.pbPT.TabStop = False
        '
        'NavigationCB
        '
        Me.NavigationCB.ClientArea.AutoScroll = True
        Me.NavigationCB.ClientArea.Controls.Add(Me.CBAddNew)
        Me.NavigationCB.ClientArea.Controls.Add(Me.pbCB)
        Me.NavigationCB.ClientArea.Location = New System.Drawing.Point(0, 0)
        Me.NavigationCB.ClientArea.Name = "ClientArea"
        Me.NavigationCB.ClientArea.Size = New System.Drawing.Size(189, 292)
        Me.NavigationCB.ClientArea.TabIndex = 0
        Me.NavigationCB.LargeImage = My.Resources.Resources.SMALL_FOTO_CB
        Me.NavigationCB.LayoutStyle = DPNavigationBar.NaviLayoutStyle.VisualStudio2012
        Me.NavigationCB.Location = New System.Drawing.Point(1, 35)
        Me.NavigationCB.Name = "NavigationCB"
        Me.NavigationCB.Size = New System.Drawing.Size(189, 292)
        Me.NavigationCB.SmallImage = My.Resources.Resources.SMALL_FOTO_CB
        Me.NavigationCB.TabIndex = 19
        Me.NavigationCB.Tag = "CIRCUIT_BREAKER"
        Me.NavigationCB.Text = "Circuit Breaker"
        '
        'CBAddNew
        '
        Me.CBAddNew.BackColor = System.Drawing.Color.White
        Me.CBAddNew.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBAddNew.Location = New System.Drawing.Point(19, 57)
        Me.CBAddNew.Name = "CBAddNew"
        Me.CBAddNew.Size = New System.Drawing.Size(152, 35)
        Me.CBAddNew.TabIndex = 19
        Me.CBAddNew.Tag = "ADDNEW"
        Me.CBAddNew.Text = "Add New"
        Me.CBAddNew.UseVisualStyleBackColor = False
        '
        'pbCB
        '
        Me.pbCB.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbCB.Image = My.Resources.Resources.FOTO_CB
        Me.pbCB.Location = New System.Drawing.Point(73, 3)
        Me.pbCB.Name = "pbCB"
        Me.pbCB.Size = New System.Drawing.Size(48, 48)
        Me.pbCB.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbCB.TabIndex = 18
        Me.pbCB.TabStop = False
        '
        'NavigationResistance
        '
        Me.NavigationResistance.ClientArea.AutoScroll = True
        Me.NavigationResistance.ClientArea.Controls.Add(Me.GGAddNew)
        Me.NavigationResistance.ClientArea.Controls.Add(Me.pbGG)
        Me.NavigationResistance.ClientArea.Location = New System.Drawing.Point(0, 0)
        Me.NavigationResistance.ClientArea.Name = "ClientArea"
        Me.NavigationResistance.ClientArea.Size = New System.Drawing.Size(189, 292)
        Me.NavigationResistance.ClientArea.TabIndex = 0
        Me.NavigationResistance.LargeImage = My.Resources.Resources.SMALL_GroundGrid
        Me.NavigationResistance.LayoutStyle = DPNavigationBar.NaviLayoutStyle.VisualStudio2012
        Me.NavigationResistance.Location = New System.Drawing.Point(1, 35)
        Me.NavigationResistance.Name = "NavigationResistance"
        Me.NavigationResistance.Size = New System.Drawing.Size(189, 292)
        Me.NavigationResistance.SmallImage = My.Resources.Resources.SMALL_GroundGrid
        Me.NavigationResistance.TabIndex = 26
        Me.NavigationResistance.Tag = "GROUND_GRID"
        Me.NavigationResistance.Text = "Resistance"
        '
        'GGAddNew
        '
        Me.GGAddNew.BackColor = System.Drawing.Color.White
        Me.GGAddNew.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GGAddNew.Location = New System.Drawing.Point(18, 57)
        Me.GGAddNew.Name = "GGAddNew"
        Me.GGAddNew.Size = New System.Drawing.Size(152, 35)
        Me.GGAddNew.TabIndex = 20
        Me.GGAddNew.Tag = "ADDNEW"
        Me.GGAddNew.Text = "Add New"
        Me.GGAddNew.UseVisualStyleBackColor = False
        '
        'pbGG
        '
        Me.pbGG.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbGG.Image = My.Resources.Resources.GroundGrid
        Me.pbGG.Location = New System.Drawing.Point(72, 3)
        Me.pbGG.Name = "pbGG"
        Me.pbGG.Size = New System.Drawing.Size(48, 48)
        Me.pbGG.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbGG.TabIndex = 19
        Me.pbGG.TabStop = False
        '
        'NavigationManualMeasure
        '
        Me.NavigationManualMeasure.ClientArea.AutoScroll = True
        Me.NavigationManualMeasure.ClientArea.Controls.Add(Me.MNAddNew)
        Me.NavigationManualMeasure.ClientArea.Controls.Add(Me.pbMN)
        Me.NavigationManualMeasure.ClientArea.Location = New System.Drawing.Point(0, 0)
        Me.NavigationManualMeasure.ClientArea.Name = "ClientArea"
        Me.NavigationManualMeasure.ClientArea.Size = New System.Drawing.Size(189, 292)
        Me.NavigationManualMeasure.ClientArea.TabIndex = 0
        Me.NavigationManualMeasure.LargeImage = My.Resources.Resources.SMALL_CONTROL
        Me.NavigationManualMeasure.LayoutStyle = DPNavigationBar.NaviLayoutStyle.VisualStudio2012
        Me.NavigationManualMeasure.Location = New System.Drawing.Point(1, 35)
        Me.NavigationManualMeasure.Name = "NavigationManualMeasure"
        Me.NavigationManualMeasure.Size = New System.Drawing.Size(189, 292)
        Me.NavigationManualMeasure.SmallImage = My.Resources.Resources.SMALL_CONTROL
        Me.NavigationManualMeasure.TabIndex = 28
        Me.NavigationManualMeasure.Tag = "MANUAL_MEASURES"
        Me.NavigationManualMeasure.Text = "Control && Measurement"
        '
        'MNAddNew
        '
        Me.MNAddNew.BackColor = System.Drawing.Color.White
        Me.MNAddNew.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MNAddNew.Location = New System.Drawing.Point(18, 57)
        Me.MNAddNew.Name = "MNAddNew"
        Me.MNAddNew.Size = New System.Drawing.Size(152, 35)
        Me.MNAddNew.TabIndex = 20
        Me.MNAddNew.Tag = "ADDNEW"
        Me.MNAddNew.Text = "Add New"
        Me.MNAddNew.UseVisualStyleBackColor = False
        '
        'pbMN
        '
        Me.pbMN.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbMN.Image = My.Resources.Resources.FOTO_CONTROL
        Me.pbMN.Location = New System.Drawing.Point(72, 3)
        Me.pbMN.Name = "pbMN"
        Me.pbMN.Size = New System.Drawing.Size(48, 48)
        Me.pbMN.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbMN.TabIndex = 19
        Me.pbMN.TabStop = False
        '
        'NavigationReactor
        '
        Me.NavigationReactor.ClientArea.AutoScroll = True
        Me.NavigationReactor.ClientArea.Controls.Add(Me.ReactorAddNew)
        Me.NavigationReactor.ClientArea.Controls.Add(Me.pbReactor)
        Me.NavigationReactor.ClientArea.Location = New System.Drawing.Point(0, 0)
        Me.NavigationReactor.ClientArea.Name = "ClientArea"
        Me.NavigationReactor.ClientArea.Size = New System.Drawing.Size(189, 292)
        Me.NavigationReactor.ClientArea.TabIndex = 0
        Me.NavigationReactor.LargeImage = My.Resources.Resources.Reactor_Small3
        Me.NavigationReactor.LayoutStyle = DPNavigationBar.NaviLayoutStyle.VisualStudio2012
        Me.NavigationReactor.Location = New System.Drawing.Point(1, 35)
        Me.NavigationReactor.Name = "NavigationReactor"
        Me.NavigationReactor.Size = New System.Drawing.Size(189, 292)
        Me.NavigationReactor.SmallImage = My.Resources.Resources.Reactor_Small
        Me.NavigationReactor.TabIndex = 30
        Me.NavigationReactor.Tag = "REACTOR"
        Me.NavigationReactor.Text = "Reactor"
        '
        'ReactorAddNew
        '
        Me.ReactorAddNew.BackColor = System.Drawing.Color.White
        Me.ReactorAddNew.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReactorAddNew.Location = New System.Drawing.Point(18, 57)
        Me.ReactorAddNew.Name = "ReactorAddNew"
        Me.ReactorAddNew.Size = New System.Drawing.Size(152, 35)
        Me.ReactorAddNew.TabIndex = 20
        Me.ReactorAddNew.Tag = "ADDNEW"
        Me.ReactorAddNew.Text = "Add New"
        Me.ReactorAddNew.UseVisualStyleBackColor = False
        Me.ReactorAddNew.Visible = False
        '
        'pbReactor
        '
        Me.pbReactor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbReactor.Image = My.Resources.Resources.ReactorNotConnected_Big
        Me.pbReactor.Location = New System.Drawing.Point(72, 3)
        Me.pbReactor.Name = "pbReactor"
        Me.pbReactor.Size = New System.Drawing.Size(48, 48)
        Me.pbReactor.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbReactor.TabIndex = 19
        Me.pbReactor.TabStop = False
        '
        'NavigationTD
        '
        Me.NavigationTD.ClientArea.AutoScroll = True
        Me.NavigationTD.ClientArea.Controls.Add(Me.TDAddNew)
        Me.NavigationTD.ClientArea.Controls.Add(Me.pbTD)
        Me.NavigationTD.ClientArea.Location = New System.Drawing.Point(0, 0)
        Me.NavigationTD.ClientArea.Name = "ClientArea"
        Me.NavigationTD.ClientArea.Size = New System.Drawing.Size(189, 292)
        Me.NavigationTD.ClientArea.TabIndex = 0
        Me.NavigationTD.LargeImage = My.Resources.Resources.TanDelta_Small
        Me.NavigationTD.LayoutStyle = DPNavigationBar.NaviLayoutStyle.VisualStudio2012
        Me.NavigationTD.Location = New System.Drawing.Point(1, 35)
        Me.NavigationTD.Name = "NavigationTD"
        Me.NavigationTD.Size = New System.Drawing.Size(189, 292)
        Me.NavigationTD.SmallImage = My.Resources.Resources.TanDelta_Small
        Me.NavigationTD.TabIndex = 32
        Me.NavigationTD.Tag = "TANDELTA"
        Me.NavigationTD.Text = "Tangent Delta && Capacitance"
        '
        'TDAddNew
        '
        Me.TDAddNew.BackColor = System.Drawing.Color.White
        Me.TDAddNew.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TDAddNew.Location = New System.Drawing.Point(18, 57)
        Me.TDAddNew.Name = "TDAddNew"
        Me.TDAddNew.Size = New System.Drawing.Size(152, 35)
        Me.TDAddNew.TabIndex = 20
        Me.TDAddNew.Tag = "ADDNEW"
        Me.TDAddNew.Text = "Add New"
        Me.TDAddNew.UseVisualStyleBackColor = False
        '
        'pbTD
        '
        Me.pbTD.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbTD.Image = My.Resources.Resources.TanDeltaNotConnected_Big
        Me.pbTD.Location = New System.Drawing.Point(72, 3)
        Me.pbTD.Name = "pbTD"
        Me.pbTD.Size = New System.Drawing.Size(48, 48)
        Me.pbTD.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbTD.TabIndex = 19
        Me.pbTD.TabStop = False
        '
        'ClientArea
        '
        Me.ClientArea.Location = New System.Drawing.Point(0, 0)
        Me.ClientArea.Name = "ClientArea"
        Me.ClientArea.Size = New System.Drawing.Size(175, 559)
        Me.ClientArea.TabIndex = 0
        '
        'FrmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 729)
        Me.Controls.Add(Me.NavigationType)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "FrmMain"
        Me.Text = " PADS"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.naviGroup4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NavigationType, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NavigationType.ResumeLayout(False)
        Me.NavigationCT.ClientArea.ResumeLayout(False)
        Me.NavigationCT.ResumeLayout(False)
        CType(Me.pbCT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NavigationVT.ClientArea.ResumeLayout(False)
        Me.NavigationVT.ResumeLayout(False)
        CType(Me.pbVT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NavigationPT.ClientArea.ResumeLayout(False)
        Me.NavigationPT.ResumeLayout(False)
        CType(Me.pbPT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NavigationCB.ClientArea.ResumeLayout(False)
        Me.NavigationCB.ResumeLayout(False)
        CType(Me.pbCB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NavigationResistance.ClientArea.ResumeLayout(False)
        Me.NavigationResistance.ResumeLayout(False)
        CType(Me.pbGG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NavigationManualMeasure.ClientArea.ResumeLayout(False)
        Me.NavigationManualMeasure.ResumeLayout(False)
        CType(Me.pbMN, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NavigationReactor.ClientArea.ResumeLayout(False)
        Me.NavigationReactor.ResumeLayout(False)
        CType(Me.pbReactor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NavigationTD.ClientArea.ResumeLayout(False)
        Me.NavigationTD.ResumeLayout(False)
        CType(Me.pbTD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

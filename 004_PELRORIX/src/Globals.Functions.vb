' Part of the main MDI form: it keeps menus, toolbar, status bar and navigation bar in step with
' the open result windows and with the instrument link. Events from the ClientManager in
' m_Protocol and the tmrConnection poll both end in SetFormLayout, so the UI follows connection,
' remote-control and license state. The navigation bands mirror the FrmResult children:
' UpdateNavigationBarItems rebuilds their buttons, and band changes show only the matching result
' type. ActivatedResult records per-type guids that ActiveLastFormResult later uses to pick which
' form comes to the front. Option Compare Text makes every string comparison here
' case-insensitive, including the Tag and caption matches.
Option Compare Text

#Region "Imports"

Imports System.Text
Imports STSPrint
Imports OxyPlot
Imports CustomChart
Imports System.Net.NetworkInformation
Imports Ext_Controls
Imports FTPClient
Imports DPNavigationBar

#End Region

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form


    ' ----------------------------------------------------------------------
    ' Gestione Eventi MDIChildActivate: 
    ' Gestione button di FileSave e FilePrint nello STRIPbar 
    ' ----------------------------------------------------------------------
    ' 04/11/2013 - Modifiche per gestione traduzioni
    ' ----------------------------------------------------------------------
    Private Sub EventMdiChildActivate_FrmMain(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MdiChildActivate
        ' Save, print and header upload all need a result window, so they are enabled only while
        ' at least one FrmResult child is open; other child types do not count.
        Dim childForm As Windows.Forms.Form
        Dim intFoundFrmRslt As Integer = 0
        ' conta il numero di Mdi child aperti di tipo risultati
        For Each childForm In Me.MdiChildren
            If TypeOf childForm Is FrmResult Then
                intFoundFrmRslt += 1
            End If
        Next
        mnuFileSaveAs.Enabled = (intFoundFrmRslt > 0)
        mnuFilePrint.Enabled = (intFoundFrmRslt > 0)
        btnTstripSaveAs.Enabled = (intFoundFrmRslt > 0)
        btnTstripPrint.Enabled = (intFoundFrmRslt > 0)
        mnuTCHeader_Upload.Enabled = (intFoundFrmRslt > 0)
        btnTstripHeaderUpl.Enabled = (intFoundFrmRslt > 0)
    End Sub

    ''' <summary>
    ''' Runs on each tick of tmrConnection. A link found down is torn down and the layout redrawn on
    ''' every tick until it is back.
    ''' </summary>
    Private Sub EventTick_tmrConnection(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrConnection.Tick

        If MDConnection.Instrument.Connected = False Then
            MDConnection.InstrumentDisconnect()
            SetFormLayout()
        Else
            ' A busy instrument or a poll still in progress skips this tick, so polls never
            ' overlap; m_IsTicking is the guard shared between ticks.
            If MDConnection.Instrument.IsBusy = True Then Exit Sub
            If m_IsTicking = True Then Exit Sub
            Dim res As MDConnection.POLL_ANSW

            m_IsTicking = True

            res = MDConnection.Polling()
            ' Any answer other than OK is treated as a lost device, and DeviceDisconnect then
            ' offers to reconnect.
            If Not (res = MDConnection.POLL_ANSW.OK) Then
                DeviceDisconnect(True)
            End If
            m_IsTicking = False
        End If


    End Sub

    ' ----------------------------------------------------------------------
    ' Gestione delle pictureboxes delle varie nuove prove previste 
    ' -----------------------------------------------------------------------
    Private Sub EventClick_Pbs(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        pbCT.Click, _
        pbVT.Click, _
        pbPT.Click, _
        pbCB.Click, _
        pbMN.Click, _
        pbTD.Click, _
        CTAddNew.Click, _
        VTAddNew.Click, _
        PTAddNew.Click, _
        CBAddNew.Click, _
        MNAddNew.Click, _
        TDAddNew.Click, _
        GGAddNew.Click, _
        pbGG.Click, _
        pbReactor.Click, _
        ReactorAddNew.Click

        ' Each picture box and its AddNew control open the same result type, for example pbCT or
        ' CTAddNew both load CURRENT_TRANSFORMER; a sender matching neither does nothing.
        If sender Is pbCT Or sender Is CTAddNew Then
            LoadForm(RESULT_TYPE.CURRENT_TRANSFORMER)
        ElseIf sender Is pbVT Or sender Is VTAddNew Then
            LoadForm(RESULT_TYPE.VOLTAGE_TRANSFORMER)
        ElseIf sender Is pbPT Or sender Is PTAddNew Then
            LoadForm(RESULT_TYPE.POWER_TRANSFORMER)
        ElseIf sender Is pbCB Or sender Is CBAddNew Then
            LoadForm(RESULT_TYPE.CIRCUIT_BREAKER)
        ElseIf sender Is pbMN Or sender Is MNAddNew Then
            LoadForm(RESULT_TYPE.MANUAL_MEASURES)
        ElseIf sender Is pbTD Or sender Is TDAddNew Then
            LoadForm(RESULT_TYPE.TANDELTA)
        ElseIf sender Is pbReactor Or sender Is ReactorAddNew Then
            LoadForm(RESULT_TYPE.REACTOR)
        ElseIf sender Is pbGG Or sender Is GGAddNew Then
            LoadForm(RESULT_TYPE.GROUND_GRID)
        End If


    End Sub

    ''' <summary>
    ''' Passes the refresh on to every open FrmResult child; other MDI children are skipped.
    ''' </summary>
    Public Sub RefreshResultsState()
        Dim childForm As Windows.Forms.Form
        ' Aggiorna lo stato delle maschere di tipo risultati
        For Each childForm In Me.MdiChildren
            If TypeOf childForm Is FrmResult Then
                Dim frmRslt As FrmResult
                frmRslt = childForm
                frmRslt.RefreshResultsState()
            End If
        Next
    End Sub

    Public Sub New()
        ' Connection, license and tandelta state start cleared, and the model starts from the
        ' configured preference until an instrument reports its own.
        RemoteControl = False
        CloseMDIChildrenWithoutAsk = False
        m_FormIsClosing = False
        isBaseLicenseValid = False
        isPTTanDeltaLicenseValid = False
        instrumentModel = IniMngr.g_EnvironmentPref.HW_STSModel
        isTDConnected = 0
        tdDiagnosticError = 0
        _isLoaded = False
        m_Protocol = New ClientManager()
        _cbGuid = ""
        _ctGuid = ""
        _ptGuid = ""
        _vtGuid = ""
        _translations = New LanguagesManager()
        cSTSPrint = New STSPrint.clsPrint()
        plantSTB = New FrmPlant()
        _resourcesFilename = String.Empty
        InitializeComponent()
        defaults.InitializeDefaultStructures()
        InitializeNavigatorBar()
    End Sub

#Region "Events from ClientManager"

    Private Sub m_Protocol_OnConnected(connected As Boolean) Handles m_Protocol.EventConnected
        ' The layout is redrawn whether the link came up or went down; the connected flag itself
        ' is not read.
        SetFormLayout()
    End Sub

    Private Sub m_Protocol_EventDeviceAlert(button As MessageBoxButtons, msg As String, icon As MessageBoxIcon) Handles m_Protocol.EventDeviceAlert
        Try
            ' The device chooses the buttons and icon, and the user's choice is sent back through
            ' SetAlert. If showing the box throws, the empty Catch means no reply is sent.
            Dim res As DialogResult = MessageBox.Show(msg, String.Empty, button, icon)
            TCPProtocol.SetAlert(res)
        Catch ex As Exception

        End Try

    End Sub

    Private Sub m_Protocol_OnDeviceStatus(status As ProtocolEnums.DeviceState, level As ProtocolEnums.DeviceLevel) Handles m_Protocol.EventDeviceStatus
        SetFormLayout()
        RefreshProgressStatus()
    End Sub

    Private Sub m_Protocol_OnError(code As ProtocolEnums.ErrorProtocol, errorCommand As Byte) Handles m_Protocol.EventError
        Dim res As DialogResult
        Try
            ' Message 27 is the fallback text for any error code not listed below.
            Dim strMsg As String = Translations.GetString("ProtocolMessages(27)", "")
            Select Case code
                Case ProtocolEnums.ErrorProtocol.ERROR_COMMAND_NOT_ACCEPT
                    strMsg = Translations.GetString("ProtocolMessages(28)", "")
                    ' Only a rejected command adds the command byte, as decimal text, so byte 5
                    ' gives the message followed by " - 5".
                    strMsg = strMsg & " - " & errorCommand
                Case ProtocolEnums.ErrorProtocol.ERROR_COMUNICATION_NOT_STABLE
                    strMsg = Translations.GetString("ProtocolMessages(29)", "")
                Case ProtocolEnums.ErrorProtocol.ERROR_DESERIALIZE_DATABASE
                    strMsg = Translations.GetString("ProtocolMessages(30)", "")
                Case ProtocolEnums.ErrorProtocol.ERROR_DEVICE_IS_RUNNING
                    strMsg = Translations.GetString("ProtocolMessages(31)", "")
                Case ProtocolEnums.ErrorProtocol.ERROR_DEVICE_NOTRESPONCE
                    strMsg = Translations.GetString("ProtocolMessages(33)", "")
            End Select
            res = MessageBox.Show(strMsg, "PADS", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        Catch ex As Exception

        End Try

    End Sub


    Private Sub m_Protocol_OnInternalError(message As String) Handles m_Protocol.EventInternalError
        Dim res As DialogResult
        ' The message from the protocol layer is shown as it is, with no translation.
        res = MessageBox.Show(message, "PADS", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub

    'Emitted when the instrument is connected to the software and it's ready to run tests or when it's lost!
    Private Sub m_Protocol_OnRemoteControl(enable As Boolean) Handles m_Protocol.EventRemoteControl
        Dim strInstrument As String
        RemoteControl = enable

        ' The connect button is re-enabled on every remote-control change, and the model goes back
        ' to the configured preference before it is compared below.
        btnTstripConnect.Enabled = True
        instrumentModel = IniMngr.g_EnvironmentPref.HW_STSModel
        'process the license
        If RemoteControl = False Then
            'If you lose remote control disable the licenses and UI related
            isBaseLicenseValid = False
            ' Losing remote control clears both license flags and the tandelta connection and
            ' diagnostic state, so nothing stays enabled for a device that is gone.
            isPTTanDeltaLicenseValid = False
            instrumentModel = IniMngr.g_EnvironmentPref.HW_STSModel
            g_fMain.isTDConnected = 0
            g_fMain.tdDiagnosticError = 0
        End If

        If enable Then
            ' Both licenses are checked against the board number of the first XWB115xx board the
            ' device reports.
            isBaseLicenseValid = LicensesManager.IsBaseLicensePresent(TCPProtocol.Device.HWInfo.HW_XWB115xx(0).BoardNum)

            isPTTanDeltaLicenseValid = LicensesManager.IsPTTanDeltaLicensePresent(TCPProtocol.Device.HWInfo.HW_XWB115xx(0).BoardNum)

            ' When the configured model differs from the one the device reports, message 453 names
            ' both models, and TCConnect is then called again.
            If Not g_fMain.instrumentModel = TCPProtocol.Device.HWInfo.HW_Model Then
                strInstrument = String.Format(CStr(Messages(453)), Environment.NewLine, GetToolsetDesc(g_fMain.instrumentModel), GetToolsetDesc(TCPProtocol.Device.HWInfo.HW_Model))

                MessageBox.Show(strInstrument, "PADS", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                TCConnect()
            End If

        End If

        ' The layout is redrawn last, so it reflects the license flags just set.
        SetFormLayout()

    End Sub

    Private Function DecodeDeviceStatus() As String
        Try
            ' Message 34 is the fallback for any state not listed. "Status Not decoded" is
            ' returned only when a translation lookup throws.
            Dim strRslt As String = Translations.GetString("ProtocolMessages(34)", "")
            Select Case TCPProtocol.Device.State
                Case ProtocolEnums.DeviceState.IDLE
                    strRslt = Translations.GetString("ProtocolMessages(35)", "")
                Case ProtocolEnums.DeviceState.RUNTEST
                    strRslt = Translations.GetString("ProtocolMessages(36)", "")
                Case ProtocolEnums.DeviceState.STOPTEST
                    strRslt = Translations.GetString("ProtocolMessages(37)", "")
                Case ProtocolEnums.DeviceState.NOT_CONNECTED
                    strRslt = Translations.GetString("ProtocolMessages(38)", "")
            End Select
            Return strRslt
        Catch ex As Exception

        End Try
        Return "Status Not decoded"
    End Function

    Private Function GetTestTypeFromDB(ByVal db As MDDatabase.structDatabase) As RESULT_TYPE
        ' Uses the gcNomProc procedure-name stack: the name is pushed here and popped at ExitLine
        ' on every path that reaches it.
        gcNomProc.Add("FrmMain:GetTestTypeFromDB")
        On Error GoTo ErrorHandler
        ' Headers are tested in a fixed order and the first non-null one wins, so a database
        ' holding both a CT and a VT header is read as CURRENT_TRANSFORMER. With no header at all
        ' it stays NOT_VALID.
        GetTestTypeFromDB = RESULT_TYPE.NOT_VALID
        If db.CT_Header IsNot Nothing Then
            GetTestTypeFromDB = RESULT_TYPE.CURRENT_TRANSFORMER
        ElseIf db.VT_Header IsNot Nothing Then
            GetTestTypeFromDB = RESULT_TYPE.VOLTAGE_TRANSFORMER
        ElseIf db.PT_Header IsNot Nothing Then
            GetTestTypeFromDB = RESULT_TYPE.POWER_TRANSFORMER
        ElseIf db.CB_Header IsNot Nothing Then
            GetTestTypeFromDB = RESULT_TYPE.CIRCUIT_BREAKER
        ElseIf db.GG_Header IsNot Nothing Then
            GetTestTypeFromDB = RESULT_TYPE.GROUND_GRID
        ElseIf db.Man_Measure IsNot Nothing Then
            GetTestTypeFromDB = RESULT_TYPE.MANUAL_MEASURES
        ElseIf db.TAN_DELTAAUTO IsNot Nothing Then
            GetTestTypeFromDB = RESULT_TYPE.TANDELTA
        ElseIf db.REACTOR_TAN_DELTAAUTO IsNot Nothing Then
            GetTestTypeFromDB = RESULT_TYPE.REACTOR
        End If
        GoTo ExitLine
    ErrorHandler:
        nGestError = GestError(False)
        ' GestError decides recovery: 1 retries the failing statement, 2 resumes after it, and 0
        ' falls through to ExitLine with the value set so far.
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
    ExitLine:
        ' Removes the entry at position Count, the name pushed at entry.
        gcNomProc.Remove(gcNomProc.Count)
    End Function

    ''' <summary>
    ''' Has no body, so the exceptions that the handlers in this class pass here have no further
    ''' effect.
    ''' </summary>
    Public Sub ManageInternalError(ByVal ex As Exception)
    End Sub

    'Show intermediate progress from the instrument!!!
    Private Sub RefreshProgressStatus()
        Try
            ' While not connected or idle, the menu, toolbar and connect button are usable and the
            ' progress bar is hidden.
            Select Case g_fMain.TCPProtocol.Device.State
                Case ProtocolEnums.DeviceState.NOT_CONNECTED
                    sbPgrBar1.Visible = False
                    MenuStrip1.Enabled = True
                    ToolStrip1.Enabled = True
                    sbBtnConnect.Enabled = True
                Case ProtocolEnums.DeviceState.IDLE
                    sbPgrBar1.Visible = False
                    MenuStrip1.Enabled = True
                    ToolStrip1.Enabled = True
                    sbBtnConnect.Enabled = True
                Case ProtocolEnums.DeviceState.RUNTEST
                    ' During a test the menu, toolbar and connect button are locked so no new
                    ' command can start.
                    MenuStrip1.Enabled = False
                    ToolStrip1.Enabled = False
                    sbBtnConnect.Enabled = False
                    sbPgrBar1.Visible = True
                    sbPgrBar1.Minimum = 0
                    sbPgrBar1.Maximum = 4
                    ' Each device level maps to one step of a 0 to 4 bar: TEST, for example, shows
                    ' 2 of 4, and RUNNING shows the full bar.
                    Select Case g_fMain.TCPProtocol.Device.Level
                        Case ProtocolEnums.DeviceLevel.START
                            sbPgrBar1.Value = 0
                        Case ProtocolEnums.DeviceLevel.TYPE
                            sbPgrBar1.Value = 1
                        Case ProtocolEnums.DeviceLevel.TEST
                            sbPgrBar1.Value = 2
                        Case ProtocolEnums.DeviceLevel.RUNTEST
                            sbPgrBar1.Value = 3
                        Case ProtocolEnums.DeviceLevel.RUNNING
                            sbPgrBar1.Value = 4
                    End Select
                ' STOPTEST leaves the controls and progress bar as they were.
                Case ProtocolEnums.DeviceState.STOPTEST


            End Select
        Catch ex As Exception
            ManageInternalError(ex)
        End Try

    End Sub

    'Sometimes there are problems in using an instrument ...
    'C'è una sola funzione Device_Disconnect, parametrica
    Private Sub DeviceDisconnect(Optional ByVal retry As Boolean = True)
        Try
            ' Runs when either the socket is up or remote control is held, so a device that is
            ' still connected but no longer under remote control is also torn down.
            If MDConnection.Instrument.Connected Or RemoteControl Then   ' o RemoteControl va con DeviceBusy 
                ' Only the flag is cleared here; the next timer tick sees Connected False and
                ' calls InstrumentDisconnect.
                MDConnection.Instrument.Connected = False       ' non resetta più la connessione grafica
                RemoteControl = False
                SetFormLayout()
                ' The timer passes retry True, so the user is asked whether to reconnect; Yes
                ' calls TCConnect.
                If retry Then
                    Dim strMsg As String = String.Format("{0}{1}{2}", Translations.GetString("ProtocolMessages(39)", ""), Environment.NewLine, Translations.GetString("ProtocolMessages(40)", ""))
                    Dim res As DialogResult
                    res = MessageBox.Show(strMsg, "PADS", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)

                    If res = DialogResult.Yes Then
                        TCConnect()
                    End If
                End If
            Else
                ' With nothing to disconnect, only the license flags and the model are reset.
                isBaseLicenseValid = False
                isPTTanDeltaLicenseValid = False
                instrumentModel = IniMngr.g_EnvironmentPref.HW_STSModel
            End If

        Catch ex As Exception
            Me.ManageInternalError(ex)
        End Try
    End Sub

    'Show error connection!
    Private Sub m_Protocol_EventStatusBar(message As String) Handles m_Protocol.EventStatusBar
        ' Puts the protocol's status or connection-error text straight into the status strip.
        ToolStripStatusDevice.Text = message
    End Sub

    Private Sub NavigationType_ActiveBandChanged(sender As Object, e As EventArgs) Handles NavigationType.ActiveBandChanged

        Try
            ' Band changes are ignored until _isLoaded is set; the constructor starts it False, so
            ' changes during startup do nothing.
            If Not _isLoaded Then Exit Sub
            Dim activeNaviBar As NaviBar = DirectCast(sender, NaviBar)

            ' The active band's Tag must be a RESULT_TYPE name. A missing type gets a new result
            ' window first, then only forms of that type are shown and the remembered one is
            ' brought forward.
            If NotExistTestsType(NavigationType.ActiveBand.Tag) Then
                CreateNewResult(NavigationType.ActiveBand.Tag)
            End If
            HideAndShowResultNotCurrentType(NavigationType.ActiveBand.Tag)
            ActiveLastFormResult(NavigationType.ActiveBand.Tag)

        Catch ex As Exception
            ManageInternalError(ex)
        End Try

    End Sub
    ''' <summary>
    ''' Returns False on the first open FrmResult whose TestType name equals the tag. It returns
    ''' True when none match, and also when the loop throws.
    ''' </summary>
    Private Function NotExistTestsType(ByVal testTag As String) As Boolean
        Try
            Dim childForm As Windows.Forms.Form
            Dim intFoundFrmRslt As Integer = 0
            'conta il numero di Mdi child aperti di tipo risultati
            For Each childForm In Me.MdiChildren
                If TypeOf childForm Is FrmResult Then
                    Dim frmRslt As FrmResult = childForm
                    If frmRslt.TestType.ToString = testTag Then
                        Return False
                    End If
                End If
            Next

        Catch ex As Exception
            ManageInternalError(ex)
        End Try
        Return True

    End Function
    Private Sub CreateNewResult(ByVal testTag As String)
        Try
            ' Enum.Parse throws on a tag that is not a RESULT_TYPE name, and the Catch then
            ' handles it. REACTOR is never created automatically.
            Dim test As Object = DirectCast([Enum].Parse(GetType(RESULT_TYPE), testTag), RESULT_TYPE)
            If test <> RESULT_TYPE.REACTOR Then
                LoadForm(test)
            End If
        Catch ex As Exception
            ManageInternalError(ex)
        End Try
    End Sub

    Public Sub UpdateNavigationBarItems()
        Try
            ' All eight bands are emptied of result buttons, then one button per open result form
            ' is added back, so the bar always matches the current MDI children.
            ClearNavigationBarItems(Me.NavigationCB)
            ClearNavigationBarItems(Me.NavigationCT)
            ClearNavigationBarItems(Me.NavigationPT)
            ClearNavigationBarItems(Me.NavigationVT)
            ClearNavigationBarItems(Me.NavigationTD)
            ClearNavigationBarItems(Me.NavigationResistance)
            ClearNavigationBarItems(Me.NavigationReactor)
            ClearNavigationBarItems(Me.NavigationManualMeasure)

            Dim FrmRslt As FrmResult
            Dim childForm As Windows.Forms.Form
            Dim intFoundFrmRslt As Integer = 0
            ' conta il numero di Mdi child aperti di tipo risultati
            For Each childForm In Me.MdiChildren
                If TypeOf childForm Is FrmResult Then
                    FrmRslt = childForm

                    ' A form that is closing is left out, so its button disappears in the same
                    ' rebuild that runs while it closes.
                    If Not FrmRslt.m_FormIsClosing Then
                        Select Case FrmRslt.TestType
                            Case RESULT_TYPE.CIRCUIT_BREAKER
                                CreateAndAddNewItem(Me.NavigationCB, FrmRslt.Text, RESULT_TYPE.CIRCUIT_BREAKER.ToString)
                            Case RESULT_TYPE.CURRENT_TRANSFORMER
                                CreateAndAddNewItem(Me.NavigationCT, FrmRslt.Text, RESULT_TYPE.CURRENT_TRANSFORMER.ToString)
                            Case RESULT_TYPE.POWER_TRANSFORMER
                                CreateAndAddNewItem(Me.NavigationPT, FrmRslt.Text, RESULT_TYPE.POWER_TRANSFORMER.ToString)
                            Case RESULT_TYPE.VOLTAGE_TRANSFORMER
                                CreateAndAddNewItem(Me.NavigationVT, FrmRslt.Text, RESULT_TYPE.VOLTAGE_TRANSFORMER.ToString)
                            Case RESULT_TYPE.REACTOR
                                CreateAndAddNewItem(Me.NavigationReactor, FrmRslt.Text, RESULT_TYPE.REACTOR.ToString)
                            Case RESULT_TYPE.TANDELTA
                                CreateAndAddNewItem(Me.NavigationTD, FrmRslt.Text, RESULT_TYPE.TANDELTA.ToString)
                            Case RESULT_TYPE.GROUND_GRID
                                CreateAndAddNewItem(Me.NavigationResistance, FrmRslt.Text, RESULT_TYPE.GROUND_GRID.ToString)
                            Case RESULT_TYPE.MANUAL_MEASURES
                                CreateAndAddNewItem(Me.NavigationManualMeasure, FrmRslt.Text, RESULT_TYPE.MANUAL_MEASURES.ToString)
                        End Select
                    End If
                End If
            Next
        Catch ex As Exception
        End Try

    End Sub


    Private Sub ClearNavigationBarItems(ByVal naviBand As NaviBand)
        Try
            Dim i As Integer = 0
            i = naviBand.ClientArea.Controls.Count
            Dim item As Button
            i = naviBand.ClientArea.Controls.Count
            ' Walks from the last control to the first so that RemoveAt does not shift controls
            ' not yet visited.
            While i >= 1
                ' Buttons tagged ADDNEW, in any letter case, and controls that are not buttons are
                ' kept; only result buttons are removed.
                If TypeOf naviBand.ClientArea.Controls(i - 1) Is Button AndAlso naviBand.ClientArea.Controls(i - 1).Tag <> "ADDNEW" Then

                    item = DirectCast(naviBand.ClientArea.Controls(i - 1), Button)
                    naviBand.ClientArea.Controls.RemoveAt(i - 1)
                    ' Disposing the button also disposes its tooltip through the Disposed handler
                    ' added in CreateAndAddNewItem.
                    item.Dispose()
                End If
                i = i - 1
            End While
        Catch ex As Exception
            ManageInternalError(ex)
        End Try

    End Sub

    Private Sub CreateAndAddNewItem(ByVal naviBand As NaviBand, ByVal itemText As String, ByVal testTag As String)
        Try
            Dim item As Button = New Button()

            ' The name and position both use the control count taken before this button is added.
            item.Name = "BTNADD" + naviBand.Tag + naviBand.ClientArea.Controls.Count.ToString
            item.Text = itemText
            Const gap As Integer = 35

            Dim posizioneY As Integer
            Dim posizioneX As Integer = 7
            ' The offset is 42 times (count − 2): the 35-pixel button height plus a 7-pixel gap. A
            ' band holding 2 controls puts the button at y 99, and one holding 3 puts it at y 141.
            posizioneY = gap * (naviBand.ClientArea.Controls.Count - 2)
            posizioneY += posizioneX * (naviBand.ClientArea.Controls.Count - 2)

            item.Location = New System.Drawing.Point(19, 99 + posizioneY)
            item.Size = New System.Drawing.Size(152, 35)
            naviBand.ClientArea.Controls.Add(item)

            Dim tip As New ToolTip
            tip.SetToolTip(item, itemText)
            ' Each tooltip is owned by its button and disposed with it, so rebuilding the bar does
            ' not leave tooltips behind.
            AddHandler item.Disposed, Sub(s As Object, ev As EventArgs) tip.Dispose()
            ' The tag is the RESULT_TYPE name, never ADDNEW, so ClearNavigationBarItems removes
            ' this button on the next rebuild.
            item.Tag = testTag

            item.BackColor = Color.White
            item.Cursor = Cursors.Hand

            AddHandler item.Click, AddressOf HandleDynamicButtonClick

        Catch ex As Exception
            ManageInternalError(ex)
        End Try

    End Sub


    Private Sub HandleDynamicButtonClick(ByVal sender As Object, ByVal e As EventArgs)
        ' The button is matched to its form by caption only, so every result form whose title
        ' equals the button text, ignoring case, is shown.
        Dim clickedButton As Button = sender
        Dim childForm As Windows.Forms.Form
        Dim intFoundFrmRslt As Integer = 0
        ' conta il numero di Mdi child aperti di tipo risultati
        For Each childForm In Me.MdiChildren
            If TypeOf childForm Is FrmResult Then
                Dim frmRslt As FrmResult = childForm
                If (frmRslt.Text = clickedButton.Text) Then
                    frmRslt.Visible = True
                    ' A minimized form is restored as maximized before it is brought to the front.
                    If frmRslt.WindowState = FormWindowState.Minimized Then
                        frmRslt.WindowState = FormWindowState.Maximized
                    End If
                    frmRslt.BringToFront()
                End If
            End If
        Next
    End Sub

    Private Sub HideAndShowResultNotCurrentType(ByVal Tag)
        Try
            Dim childForm As Windows.Forms.Form
            Dim intFoundFrmRslt As Integer = 0
            ' conta il numero di Mdi child aperti di tipo risultati
            For Each childForm In Me.MdiChildren
                If TypeOf childForm Is FrmResult Then
                    Dim frmRslt As FrmResult
                    frmRslt = childForm
                    ' Forms of the selected type are shown and all other result forms are hidden;
                    ' non-result MDI children are not touched.
                    If (frmRslt.TestType.ToString = Tag) Then
                        frmRslt.Visible = True
                    Else
                        frmRslt.Visible = False
                    End If
                End If
            Next
        Catch ex As Exception
            ManageInternalError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' il guid serve sempre avr un link tra la tipologia
    ''' e il navigator bar che ha lo stesso link 
    ''' in questo modo posso attivare il navigator bar 
    ''' evitando doppioni in caso di click del naviagtion bar 
    ''' </summary>
    ''' <param name="TestType"></param>
    ''' <param name="Guid"></param>
    ''' <remarks></remarks>
    Public Sub ActivatedResult(ByVal TestType As RESULT_TYPE, ByVal Guid As String)
        Try
            ' Only circuit breaker, current, power and voltage transformer results remember a
            ' guid. The other types are accepted but not recorded, so ActiveLastFormResult cannot
            ' pick one of them by guid.
            Select Case TestType

                Case RESULT_TYPE.CIRCUIT_BREAKER
                    _cbGuid = Guid
                Case RESULT_TYPE.CURRENT_TRANSFORMER
                    _ctGuid = Guid
                Case RESULT_TYPE.POWER_TRANSFORMER
                    _ptGuid = Guid
                Case RESULT_TYPE.VOLTAGE_TRANSFORMER
                    _vtGuid = Guid
                Case RESULT_TYPE.REACTOR

                Case RESULT_TYPE.TANDELTA

                Case RESULT_TYPE.GROUND_GRID

                Case RESULT_TYPE.MANUAL_MEASURES

                Case RESULT_TYPE.MICRO_OHMMETER

            End Select
        Catch ex As Exception
            ManageInternalError(ex)
        End Try
    End Sub


    Private Sub ActiveLastFormResult(ByVal Type As String)
        Try

            ' Enum.Parse throws for a name that is not a RESULT_TYPE member, and the empty Catch
            ' then leaves the window order unchanged.
            Dim objResultType As Object = DirectCast([Enum].Parse(GetType(RESULT_TYPE), Type), RESULT_TYPE)

            Dim frmRslt As FrmResult
            Dim childForm As Windows.Forms.Form
            Dim intFoundFrmRslt As Integer = 0
            ' conta il numero di Mdi child aperti di tipo risultati
            For Each childForm In Me.MdiChildren
                If TypeOf childForm Is FrmResult Then
                    frmRslt = childForm
                    If frmRslt.TestType.ToString = Type Then

                        ' A form of the requested type comes forward when its Tag equals any of
                        ' the four stored guids, not only the guid for its own type.
                        If frmRslt.Tag = _cbGuid Then
                            frmRslt.BringToFront()
                        ElseIf frmRslt.Tag = _ctGuid Then
                            frmRslt.BringToFront()
                        ElseIf frmRslt.Tag = _ptGuid Then
                            frmRslt.BringToFront()
                        ElseIf frmRslt.Tag = _vtGuid Then
                            frmRslt.BringToFront()
                        End If

                    End If
                End If
            Next

        Catch ex As Exception

        End Try

    End Sub


#End Region

End Class

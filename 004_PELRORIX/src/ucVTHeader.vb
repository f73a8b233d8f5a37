' Edits one voltage transformer header record: descriptive fields, nominal ratings, test
' tolerances and, for IEC 61850-9 devices, the sampled-value stream to use. The owner sets
' PT_MyData first and PT_VT_HEADER second, because filling the controls reads the PF display mode
' and read-only flag from the database holder. Reading PT_VT_HEADER copies the controls back into
' the private record before returning it. Tolerance check boxes keep the record and the All box in
' step through handlers that detach each other while they set boxes. A stream search on a scanned
' adapter is polled by a timer until its result file is loaded into the record and a grid, and a
' grid row fills the stream fields.
Option Compare Text
Imports System.IO
Imports STSPrint

Public Class ucVTHeader
    ''' <summary>
    ''' Creates the shared procedure-name collection if no earlier code did, because every procedure
    ''' in this control adds its name to it and removes it on exit; without it the first Add would
    ''' fail.
    ''' </summary>
    Public Sub New()
        ' Chiamata richiesta dalla finestra di progettazione.
        InitializeComponent()
        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        If gcNomProc Is Nothing Then gcNomProc = New Collection
    End Sub

#Region "Power System variables"
    ''' <summary>
    ''' False while the Load handler runs; the check box handlers return at once until it becomes
    ''' True, so box changes made while the control is built do not reach the record.
    ''' </summary>
    Private m_IsLoaded As Boolean
    ''' <summary>
    ''' Holder of software settings and the file header; FillControlValues and SaveControlValues
    ''' read the PF display mode, and SetUserControlLayout reads the read-only flag, from it.
    ''' </summary>
    Private m_MyData As MDDatabase.structDatabase
    ''' <summary>
    ''' Working copy of the record on screen; tolerance handlers and the stream search write into it
    ''' directly, and SaveControlValues refreshes the rest on each read of PT_VT_HEADER.
    ''' </summary>
    Private m_VT_Header As structures.struct_VT_HEADER
    ''' <summary>
    ''' Handle returned by eth_scan; nonzero means a search is in progress and blocks a new one, and
    ''' the timer sets it back to 0 when the search ends or fails.
    ''' </summary>
    Private dllIdOperation As Integer = 0
    ' 1-based adapter number passed to the last scan started.
    Private m_ScanAdapterID As Integer
#End Region

#Region "Class Properties"
    ''' <summary>
    ''' Plain get and set with no side effect; setting it does not refresh the controls, which only
    ''' happens when PT_VT_HEADER is set.
    ''' </summary>
    Friend Property PT_MyData() As MDDatabase.structDatabase
        Get
            Return m_MyData
        End Get
        Set(ByVal value As MDDatabase.structDatabase)
            m_MyData = value
        End Set
    End Property
    ''' <summary>
    ''' Each read first pulls the control values into the record, so callers get what is on screen;
    ''' each write stores the record and redraws every control from it.
    ''' </summary>
    Friend Property PT_VT_HEADER() As structures.struct_VT_HEADER
        Get
            Call SaveControlValues()
            Return m_VT_Header
        End Get
        Set(ByVal value As structures.struct_VT_HEADER)
            m_VT_Header = value
            Call FillControlValues()
        End Set
    End Property
#End Region

#Region "Class Events"
    ''' <summary>
    ''' Raised from the control's own Validated event, passing its sender and arguments through.
    ''' </summary>
    Event EventUserControlValidated(ByVal sender As Object, ByVal e As EventArgs)
    ''' <summary>
    ''' Raised by whichever option button becomes checked, once per switch between conventional and
    ''' IEC 61850-9 types.
    ''' </summary>
    Event EventUserChangedTransformType(ByVal sender As Object, ByVal e As EventArgs)
#End Region

#Region "Class Methods"
    ''' <summary>
    ''' Sets the captions that name the dissipation factor quantity from the naming chosen in the
    ''' software settings; the group box adds a translated suffix and lblTd1 appends the letter n.
    ''' </summary>
    Private Sub ChangeUserControlMessages()
        gcNomProc.Add("ucVTHeader:ChangeUserControlMessages")
        ' On error GestError decides: 1 retries the failing line with Resume, 2 continues at the
        ' next line, and any other value falls through to EndProc, which pops this procedure's
        ' name. Every procedure here uses the same pattern.
        On Error GoTo Err_Renamed
        gboTanDelta.Text = " " & GetTDDesc(m_MyData.SwInfo.SW_PFNaming) & " " _
            & g_fMain.Translations.GetString("ucVTHeader.gboTanDelta.Text", "")
        lblTd1.Text = GetTDDesc(m_MyData.SwInfo.SW_PFNaming) & "n"
        chkDF.Text = GetTDDesc(m_MyData.SwInfo.SW_PFNaming)
        GoTo EndProc
Err_Renamed:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1 : Resume
            Case 2 : Resume Next
        End Select
EndProc:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub
    ''' <summary>
    ''' Enables each tolerance text box only when its flag in the record is set, then locks the
    ''' three tab pages when the file header is read-only. It runs again after every tolerance
    ''' change so the boxes follow the flags.
    ''' </summary>
    Private Sub SetUserControlLayout()
        gcNomProc.Add("ucVTHeader:SetUserControlLayout")
        On Error GoTo Err_Renamed
        txtTolRatio.Enabled = m_VT_Header.Tolerances.ChkRatio
        txtTolPolarity.Enabled = m_VT_Header.Tolerances.ChkPolarity
        txtTolBurdenCosFi.Enabled = m_VT_Header.Tolerances.ChkBurdenCosFi
        txtTolClamp.Enabled = m_VT_Header.Tolerances.ChkClamp
        txtTolCapacitance.Enabled = m_VT_Header.Tolerances.ChkCapacitance
        txtTolDF.Enabled = m_VT_Header.Tolerances.ChkDF

        Call EnableControls(tbpDescription, Not m_MyData.FileHeader.ReadOnly_)
        Call EnableControls(tbpNominals, Not m_MyData.FileHeader.ReadOnly_)
        Call EnableControls(tbpTolerances, Not m_MyData.FileHeader.ReadOnly_)
        GoTo EndProc
Err_Renamed:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1 : Resume
            Case 2 : Resume Next
        End Select
EndProc:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub
    ''' <summary>
    ''' Redraws every control from m_VT_Header; layout and captions come first so enabling and
    ''' labels match the record before values are written.
    ''' </summary>
    Private Sub FillControlValues()
        gcNomProc.Add("ucVTHeader:FillControlValues")
        On Error GoTo Err_Renamed
        Dim dblUIScaleFactor As Double
        Call SetUserControlLayout()
        Call ChangeUserControlMessages()
        ' Td1 is kept as a fraction; in percentage mode it is shown times 100, e.g. 0.005 stored
        ' shows as 0.5, and SaveControlValues divides by the same factor.
        If m_MyData.SwInfo.SW_PFValue = CommonEnums.SWINFO_PF_VALUE.PERCENTAGE Then
            dblUIScaleFactor = 100
        Else
            dblUIScaleFactor = 1
        End If
        txtSubstation.Text = m_VT_Header.Substation
        txtFeeder.Text = m_VT_Header.Feeder
        ' Each combo is reloaded before its value is selected, so the stored value is among the
        ' items.
        Call LoadComboPhases(cmbPhase)
        Call SetComboPhases(cmbPhase, m_VT_Header.Phase)
        txtLocation.Text = m_VT_Header.Location
        txtManufacturer.Text = m_VT_Header.Manufacturer
        txtModel.Text = m_VT_Header.Model
        txtSerialNumber.Text = m_VT_Header.SerialNumber
        txtOperator.Text = m_VT_Header.Operator_

        Call SetTextBoxValue(txtPrimaryVoltage, m_VT_Header.PrimaryVoltage, "V", True)
        ' The same primary voltage goes into both the conventional and IEC 61850-9 boxes, so
        ' either type shows it if the user switches later.
        Call SetTextBoxValue(txtIEC9PrimaryVoltage, m_VT_Header.PrimaryVoltage, "V", True)
        Call SetTextBoxValue(txtSecondaryVoltage, m_VT_Header.SecondaryVoltage, "V", True)
        Call LoadComboVPrimType(cmbVPrimType)
        Call SetComboVPrimType(cmbVPrimType, m_VT_Header.VPrimType)
        Call LoadComboVPrimType(cmbVPrimTypeIEC9)
        Call SetComboVPrimType(cmbVPrimTypeIEC9, m_VT_Header.VPrimType)
        Call LoadComboVSecType(cmbVSecType)
        Call SetComboVSecType(cmbVSecType, m_VT_Header.VSecType)

        Call SetTextBoxValue(txtVARating, m_VT_Header.VARating, "VA", True)
        Call SetTextBoxValue(txtPowerFactor, m_VT_Header.PowerFactor, "", True)

        Call SetTextBoxValue(txtCn1, m_VT_Header.Cn1, "F", True) 'IEEE/IEC : Transformer nominal Capacitance 1U-1
        Call SetTextBoxValue(txtTd1, m_VT_Header.Td1 * dblUIScaleFactor, GetTDUOM(m_MyData.SwInfo.SW_PFValue), True)

        ' The All handler is detached while All is set from the record, so its cascade does not
        ' overwrite the stored per-test flags; each child box is then set from its own flag.
        RemoveHandler chkTolAllTolerances.CheckedChanged, AddressOf chkTolAllTolerances_CheckedChanged
        chkTolAllTolerances.Checked = m_VT_Header.Tolerances.ChkAll
        AddHandler chkTolAllTolerances.CheckedChanged, AddressOf chkTolAllTolerances_CheckedChanged
        chkTolRatio.Checked = m_VT_Header.Tolerances.ChkRatio
        Call SetTextBoxValue(txtTolRatio, m_VT_Header.Tolerances.TolRatio, "%", False)
        chkTolBurdenVA.Checked = m_VT_Header.Tolerances.ChkBurdenVA
        chkTolBurdenCosFi.Checked = m_VT_Header.Tolerances.ChkBurdenCosFi
        Call SetTextBoxValue(txtTolBurdenCosFi, m_VT_Header.Tolerances.TolBurdenCosFi, "", True)
        chkCurrentClamp.Checked = m_VT_Header.Tolerances.ChkClamp
        Call SetTextBoxValue(txtTolClamp, m_VT_Header.Tolerances.TolClamp, "%", False)
        chkTolPolarity.Checked = m_VT_Header.Tolerances.ChkPolarity
        Call SetTextBoxValue(txtTolPolarity, m_VT_Header.Tolerances.TolPolarity, "", True)
        chkCapacitance.Checked = m_VT_Header.Tolerances.ChkCapacitance
        Call SetTextBoxValue(txtTolCapacitance, m_VT_Header.Tolerances.TolCapacitance, "%", True)
        chkDF.Checked = m_VT_Header.Tolerances.ChkDF
        Call SetTextBoxValue(txtTolDF, m_VT_Header.Tolerances.TolDF, GetTDToleranceUOM(m_MyData.SwInfo.SW_PFValue), True)

        ' Checking one option button fires its CheckedChanged handler, which shows the matching
        ' nominal group and raises EventUserChangedTransformType.
        If m_VT_Header.TrasfoType = structures.enum_TRASFOTYPE.IEC61850_9_ Then
            optNotConventional.Checked = True
        Else
            optConventional.Checked = True
        End If

        Call SetTextBoxValue(txtIEC9PrimaryVoltage, m_VT_Header.PrimaryVoltage, "V", True)
        txtMACSender.Text = m_VT_Header.NominalIEC61850_9.MACAddressSender
        txtMACDestination.Text = m_VT_Header.NominalIEC61850_9.MACAddressDestination
        txtsvID.Text = m_VT_Header.NominalIEC61850_9.svID
        ' Stream 0 is shown as an empty box; SaveControlValues turns empty text back into 0
        ' through Val.
        txtStreamNumber.Text = IIf(m_VT_Header.NominalIEC61850_9.Stream = 0, String.Empty, m_VT_Header.NominalIEC61850_9.Stream)
        txtAppId.Text = m_VT_Header.NominalIEC61850_9.AppID
        txtAdapterId.Text = m_VT_Header.NominalIEC61850_9.AdapterID
        ' Fills the captured stream grid; the grid is left as it is when the array is empty or
        ' holds only the placeholder with Number 0.
        Call LoadStreams(m_VT_Header.CapturedIEC61850_9)

        GoTo EndProc
Err_Renamed:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1 : Resume
            Case 2 : Resume Next
        End Select
EndProc:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub
    ''' <summary>
    ''' Copies every control back into m_VT_Header, the reverse of FillControlValues. Numeric boxes
    ''' are read through PT_TxtValue and IEC identifiers through Val, so text that is not a number
    ''' gives 0.
    ''' </summary>
    Private Sub SaveControlValues()
        gcNomProc.Add("ucVTHeader:SaveControlValues")
        On Error GoTo Err_Renamed
        Dim dblUIScaleFactor As Double
        If m_MyData.SwInfo.SW_PFValue = CommonEnums.SWINFO_PF_VALUE.PERCENTAGE Then
            dblUIScaleFactor = 100
        Else
            dblUIScaleFactor = 1
        End If
        m_VT_Header.Substation = txtSubstation.Text
        m_VT_Header.Feeder = txtFeeder.Text
        m_VT_Header.Phase = GetOutputComboPhases(cmbPhase)
        m_VT_Header.Location = txtLocation.Text
        m_VT_Header.Manufacturer = txtManufacturer.Text
        m_VT_Header.Model = txtModel.Text
        m_VT_Header.SerialNumber = txtSerialNumber.Text
        m_VT_Header.Operator_ = txtOperator.Text
        ' Only the primary voltage and type boxes of the visible nominal group are read, so edits
        ' in the hidden group are not stored.
        If optConventional.Checked Then
            m_VT_Header.PrimaryVoltage = txtPrimaryVoltage.PT_TxtValue
            m_VT_Header.VPrimType = GetOutputVPrimType(cmbVPrimType)
        Else
            m_VT_Header.PrimaryVoltage = txtIEC9PrimaryVoltage.PT_TxtValue
            m_VT_Header.VPrimType = GetOutputVPrimType(cmbVPrimTypeIEC9)
        End If
        m_VT_Header.SecondaryVoltage = txtSecondaryVoltage.PT_TxtValue
        m_VT_Header.VSecType = GetOutputVSecType(cmbVSecType)
        m_VT_Header.VARating = txtVARating.PT_TxtValue
        m_VT_Header.PowerFactor = txtPowerFactor.PT_TxtValue
        m_VT_Header.Cn1 = txtCn1.PT_TxtValue
        ' Example: percentage mode with 0.5 in the box gives 0.5 / 100 = 0.005 stored.
        m_VT_Header.Td1 = txtTd1.PT_TxtValue / dblUIScaleFactor
        m_VT_Header.Tolerances.ChkAll = chkTolAllTolerances.Checked
        m_VT_Header.Tolerances.ChkRatio = chkTolRatio.Checked
        m_VT_Header.Tolerances.TolRatio = txtTolRatio.PT_TxtValue
        m_VT_Header.Tolerances.ChkBurdenVA = chkTolBurdenVA.Checked
        m_VT_Header.Tolerances.ChkBurdenCosFi = chkTolBurdenCosFi.Checked
        m_VT_Header.Tolerances.TolBurdenCosFi = txtTolBurdenCosFi.PT_TxtValue
        m_VT_Header.Tolerances.ChkClamp = chkCurrentClamp.Checked
        m_VT_Header.Tolerances.TolClamp = txtTolClamp.PT_TxtValue
        m_VT_Header.Tolerances.ChkPolarity = chkTolPolarity.Checked
        m_VT_Header.Tolerances.TolPolarity = txtTolPolarity.PT_TxtValue
        m_VT_Header.Tolerances.ChkCapacitance = chkCapacitance.Checked
        m_VT_Header.Tolerances.TolCapacitance = txtTolCapacitance.PT_TxtValue
        m_VT_Header.Tolerances.ChkDF = chkDF.Checked
        m_VT_Header.Tolerances.TolDF = txtTolDF.PT_TxtValue
        ' The option buttons decide the type; anything but conventional is stored as IEC 61850-9.
        m_VT_Header.TrasfoType = IIf(optConventional.Checked, structures.enum_TRASFOTYPE.TRADITIONAL_, structures.enum_TRASFOTYPE.IEC61850_9_)
        m_VT_Header.NominalIEC61850_9.MACAddressSender = txtMACSender.Text
        m_VT_Header.NominalIEC61850_9.MACAddressDestination = txtMACDestination.Text
        ' Number and Stream are both taken from the stream number box, so an empty box gives 0 for
        ' both.
        m_VT_Header.NominalIEC61850_9.Number = CInt(Val(txtStreamNumber.Text))
        m_VT_Header.NominalIEC61850_9.AppID = CInt(Val(txtAppId.Text))
        m_VT_Header.NominalIEC61850_9.Stream = CInt(Val(txtStreamNumber.Text))
        m_VT_Header.NominalIEC61850_9.svID = txtsvID.Text
        m_VT_Header.NominalIEC61850_9.AdapterID = CInt(Val(txtAdapterId.Text))
        GoTo EndProc
Err_Renamed:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1 : Resume
            Case 2 : Resume Next
        End Select
EndProc:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub
#End Region

#Region "User Interface Events"
    ''' <summary>
    ''' Runs layout, translation and captions in this order with m_IsLoaded False throughout, so
    ''' check box events raised meanwhile do nothing. ChangeUserControlMessages runs after
    ''' translation, so its names replace the translated text on those three controls.
    ''' </summary>
    Private Sub EventLoad_ucVTHeader(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        gcNomProc.Add("ucVTHeader:EventLoad_ucVTHeader")
        On Error GoTo Err_Renamed
        m_IsLoaded = False
        Call SetUserControlLayout()
        g_fMain.Translations.TranslateControls(Me.Name, Me)
        Call ChangeUserControlMessages()
        m_IsLoaded = True
        GoTo EndProc
Err_Renamed:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1 : Resume
            Case 2 : Resume Next
        End Select
EndProc:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    Private Sub EventValidated_UserControl(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Validated
        RaiseEvent EventUserControlValidated(sender, e)
    End Sub
    ''' <summary>
    ''' Applies the All box to all seven tolerance flags, their check boxes and their text boxes in
    ''' one pass.
    ''' </summary>
    Private Sub chkTolAllTolerances_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTolAllTolerances.CheckedChanged
        gcNomProc.Add("ucVTHeader:chkTolAllTolerances_CheckedChanged")
        On Error GoTo Err_Renamed
        Dim oChk As CheckBox
        If Not m_IsLoaded Then GoTo EndProc
        oChk = sender
        ' The child handlers are detached so that setting each child box does not recompute the
        ' All box halfway through.
        RemoveHandler chkTolRatio.CheckedChanged, AddressOf EventCheckedChanged_Tolerances
        RemoveHandler chkTolPolarity.CheckedChanged, AddressOf EventCheckedChanged_Tolerances
        RemoveHandler chkTolBurdenVA.CheckedChanged, AddressOf EventCheckedChanged_Tolerances
        RemoveHandler chkTolBurdenCosFi.CheckedChanged, AddressOf EventCheckedChanged_Tolerances
        RemoveHandler chkCurrentClamp.CheckedChanged, AddressOf EventCheckedChanged_Tolerances
        RemoveHandler chkCapacitance.CheckedChanged, AddressOf EventCheckedChanged_Tolerances
        RemoveHandler chkDF.CheckedChanged, AddressOf EventCheckedChanged_Tolerances

        m_VT_Header.Tolerances.ChkAll = oChk.Checked
        m_VT_Header.Tolerances.ChkRatio = oChk.Checked
        chkTolRatio.Checked = oChk.Checked
        txtTolRatio.Enabled = oChk.Checked
        m_VT_Header.Tolerances.ChkPolarity = oChk.Checked
        chkTolPolarity.Checked = oChk.Checked
        txtTolPolarity.Enabled = oChk.Checked
        ' Burden VA has a flag and a box but no text box to enable.
        m_VT_Header.Tolerances.ChkBurdenVA = oChk.Checked
        chkTolBurdenVA.Checked = oChk.Checked
        m_VT_Header.Tolerances.ChkBurdenCosFi = oChk.Checked
        chkTolBurdenCosFi.Checked = oChk.Checked
        txtTolBurdenCosFi.Enabled = oChk.Checked
        m_VT_Header.Tolerances.ChkClamp = oChk.Checked
        chkCurrentClamp.Checked = oChk.Checked
        txtTolClamp.Enabled = oChk.Checked
        m_VT_Header.Tolerances.ChkCapacitance = oChk.Checked
        chkCapacitance.Checked = oChk.Checked
        txtTolCapacitance.Enabled = oChk.Checked
        m_VT_Header.Tolerances.ChkDF = oChk.Checked
        chkDF.Checked = oChk.Checked
        txtTolDF.Enabled = oChk.Checked

        AddHandler chkTolRatio.CheckedChanged, AddressOf EventCheckedChanged_Tolerances
        AddHandler chkTolPolarity.CheckedChanged, AddressOf EventCheckedChanged_Tolerances
        AddHandler chkTolBurdenVA.CheckedChanged, AddressOf EventCheckedChanged_Tolerances
        AddHandler chkTolBurdenCosFi.CheckedChanged, AddressOf EventCheckedChanged_Tolerances
        AddHandler chkCurrentClamp.CheckedChanged, AddressOf EventCheckedChanged_Tolerances
        AddHandler chkCapacitance.CheckedChanged, AddressOf EventCheckedChanged_Tolerances
        AddHandler chkDF.CheckedChanged, AddressOf EventCheckedChanged_Tolerances

        ' Re-derives text box enabling from the flags and reapplies the read-only state of the
        ' tabs.
        Call SetUserControlLayout()
        GoTo EndProc
Err_Renamed:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1 : Resume
            Case 2 : Resume Next
        End Select
EndProc:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub
    ''' <summary>
    ''' Handles any single tolerance box: stores its flag, enables its text box if it has one, then
    ''' recomputes All.
    ''' </summary>
    Private Sub EventCheckedChanged_Tolerances(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles chkTolRatio.CheckedChanged, chkTolPolarity.CheckedChanged _
        , chkTolBurdenVA.CheckedChanged, chkTolBurdenCosFi.CheckedChanged, chkCurrentClamp.CheckedChanged, chkCapacitance.CheckedChanged, chkDF.CheckedChanged
        gcNomProc.Add("ucVTHeader:EventCheckedChanged_Tolerances")
        On Error GoTo Err_Renamed
        ' The result is True only when all seven tolerance boxes are checked.
        Dim bolEqualTolerances As Boolean
        Dim oChk As CheckBox
        If Not m_IsLoaded Then GoTo EndProc
        oChk = sender
        If oChk Is chkTolRatio Then
            m_VT_Header.Tolerances.ChkRatio = oChk.Checked
            txtTolRatio.Enabled = oChk.Checked
        ElseIf oChk Is chkTolPolarity Then
            m_VT_Header.Tolerances.ChkPolarity = oChk.Checked
            txtTolPolarity.Enabled = oChk.Checked
        ElseIf oChk Is chkTolBurdenVA Then
            m_VT_Header.Tolerances.ChkBurdenVA = oChk.Checked
        ElseIf oChk Is chkTolBurdenCosFi Then
            m_VT_Header.Tolerances.ChkBurdenCosFi = oChk.Checked
            txtTolBurdenCosFi.Enabled = oChk.Checked
        ElseIf oChk Is chkCurrentClamp Then
            m_VT_Header.Tolerances.ChkClamp = oChk.Checked
            txtTolClamp.Enabled = oChk.Checked
        ElseIf oChk Is chkCapacitance Then
            m_VT_Header.Tolerances.ChkCapacitance = oChk.Checked
            txtTolCapacitance.Enabled = oChk.Checked
        ElseIf oChk Is chkDF Then
            m_VT_Header.Tolerances.ChkDF = oChk.Checked
            txtTolDF.Enabled = oChk.Checked
        End If
        ' Example: every box is checked and DF is unchecked. DF is False,
        ' so All becomes unchecked.
        bolEqualTolerances = chkTolRatio.Checked And chkTolPolarity.Checked And chkTolBurdenVA.Checked _
            And chkTolBurdenCosFi.Checked And chkCurrentClamp.Checked _
            And chkCapacitance.Checked And chkDF.Checked
        ' All is changed only when it disagrees, and with its handler detached so the change is
        ' not pushed back to the seven boxes; e.g. unchecking one box unchecks All but leaves the
        ' other six checked.
        If bolEqualTolerances <> chkTolAllTolerances.Checked Then
            RemoveHandler chkTolAllTolerances.CheckedChanged, AddressOf chkTolAllTolerances_CheckedChanged
            chkTolAllTolerances.Checked = bolEqualTolerances
            m_VT_Header.Tolerances.ChkAll = chkTolAllTolerances.Checked
            AddHandler chkTolAllTolerances.CheckedChanged, AddressOf chkTolAllTolerances_CheckedChanged
        End If
        Call SetUserControlLayout()
        GoTo EndProc
Err_Renamed:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1 : Resume
            Case 2 : Resume Next
        End Select
EndProc:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub
    ''' <summary>
    ''' Shows the conventional nominal group and hides the IEC 61850-9 nominals and device search.
    ''' </summary>
    Private Sub optConventional_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optConventional.CheckedChanged
        gcNomProc.Add("ucVTHeader:optConventional_CheckedChanged")
        On Error GoTo Err_Renamed
        ' Switching type changes both buttons; only the handler of the checked one acts, so the
        ' event is raised once.
        If Not optConventional.Checked Then GoTo EndProc
        gboNominals.Visible = True
        grpIECNominals.Visible = False
        grpAvailableDevices.Visible = False
        RaiseEvent EventUserChangedTransformType(Me, Nothing)
        GoTo EndProc
Err_Renamed:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1 : Resume
            Case 2 : Resume Next
        End Select
EndProc:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub
    ''' <summary>
    ''' Mirror of the conventional handler: shows the IEC 61850-9 nominals and device search and
    ''' hides the conventional nominals.
    ''' </summary>
    Private Sub optNotConventional_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optNotConventional.CheckedChanged
        gcNomProc.Add("ucVTHeader:optNotConventional_CheckedChanged")
        On Error GoTo Err_Renamed
        If Not optNotConventional.Checked Then GoTo EndProc
        gboNominals.Visible = False
        grpIECNominals.Visible = True
        grpAvailableDevices.Visible = True
        RaiseEvent EventUserChangedTransformType(Me, Nothing)
        GoTo EndProc
Err_Renamed:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1 : Resume
            Case 2 : Resume Next
        End Select
EndProc:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub
    ''' <summary>
    ''' Asks eth_get_adapt to write the adapter list to a file in the IEC9 folder, then lists the
    ''' adapter names in cmbNetworks. The list position later becomes the adapter number passed to
    ''' eth_scan, so the file order matters.
    ''' </summary>
    Private Sub btnScanNetworks_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnScanNetworks.Click
        gcNomProc.Add("ucVTHeader:btnScanNetworks_Click")
        On Error GoTo Err_Renamed
        If Not Directory.Exists(Constants.IEC9_FOLDER) Then
            Directory.CreateDirectory(Constants.IEC9_FOLDER)
        End If
        Dim networkscsv As String = Path.Combine(Constants.IEC9_FOLDER, "NetworkAdapters.csv")
        ' The previous file is removed first so only a file written by this run is read;
        ' File.Delete does nothing when the file is absent.
        File.Delete(networkscsv)
        Me.Cursor = Cursors.WaitCursor
        Dim nRes As Integer = FrmMain.eth_get_adapt(networkscsv)
        Me.Cursor = Cursors.Arrow
        ' A negative result or 4 counts as failure; any other value is taken as success.
        If nRes < 0 Or nRes = 4 Then
            MessageBox.Show("Error adapters search", "PADS", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            GoTo EndProc
        End If
        cmbNetworks.Items.Clear()
        Using sr As New StreamReader(networkscsv)
            Dim line As String = sr.ReadLine
            Do Until line = Nothing
                'number1,adapter_1,11:22:33:44:55:0A
                Dim sData() As String = line.Split(New [Char]() {";"c})
                cmbNetworks.Items.Add(sData(1))
                line = sr.ReadLine
            Loop
        End Using
        ' Selecting the first adapter lets a stream search start at once.
        If cmbNetworks.Items.Count > 0 Then
            cmbNetworks.SelectedIndex = 0
        End If
        GoTo EndProc
Err_Renamed:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1 : Resume
            Case 2 : Resume Next
        End Select
EndProc:
        ' The cursor is reset here as well, so an error path also leaves the arrow cursor.
        Me.Cursor = Cursors.Arrow
        gcNomProc.Remove(gcNomProc.Count)
    End Sub
    ''' <summary>
    ''' Starts a stream search on the selected adapter and hands polling to the timer; the button
    ''' stays disabled until the timer sees the search end.
    ''' </summary>
    Private Sub btnStreamSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStreamSearch.Click
        gcNomProc.Add("ucVTHeader:btnStreamSearch_Click")
        On Error GoTo Err_Renamed
        If cmbNetworks.SelectedIndex = -1 Then
            MessageBox.Show("Select the network adapter before run the stream search", "PADS", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            GoTo EndProc
        End If
        If dllIdOperation <> 0 Then
            MessageBox.Show("Another scan is already running. Wait the end in order to start a new scan", "PADS", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            GoTo EndProc
        End If

        tmrStreamSearch.Stop()
        ' Captured streams are reset to one empty element with Number 0, which LoadStreams treats
        ' as no streams, and the grid is unbound.
        ReDim m_VT_Header.CapturedIEC61850_9(0)
        dgvAvailableStreams.DataSource = Nothing

        Dim streamscsv As String = System.IO.Path.Combine(Constants.IEC9_FOLDER, "Streams.csv")
        File.Delete(streamscsv)
        ' The adapter number is the 1-based list position, e.g. the third entry in cmbNetworks is
        ' number 3; it is kept for the rows the timer reads back.
        m_ScanAdapterID = cmbNetworks.SelectedIndex + 1
        dllIdOperation = FrmMain.eth_scan(cmbNetworks.SelectedIndex + 1, streamscsv, 3000)
        prgStreamSearch.Value = 0
        prgStreamSearch.Visible = True
        btnStreamSearch.Enabled = False
        ' Polls once a second.
        tmrStreamSearch.Interval = 1000
        tmrStreamSearch.Start()
        GoTo EndProc
Err_Renamed:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1 : Resume
            Case 2 : Resume Next
        End Select
EndProc:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub
    ''' <summary>
    ''' Polls the search started by btnStreamSearch_Click. Result 1 or 2 keeps polling, 4 reports
    ''' failure, and 3 or any other value goes on to read the result file.
    ''' </summary>
    Private Sub tmrStreamSearch_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrStreamSearch.Tick
        gcNomProc.Add("ucVTHeader:tmrStreamSearch_Tick")
        On Error GoTo Err_Renamed
        Dim lRes As Integer
        Dim iCnt As Integer 'Loop Stream File
        Dim streamscsv As String
        Dim sData() As String

        ' Stopped first so no tick overlaps the polling call; it is restarted only while the
        ' search is ongoing.
        tmrStreamSearch.Stop()
        lRes = FrmMain.eth_operation_completion(dllIdOperation)
        Select Case lRes
            Case 1, 2 'Ongoing
                ' The bar counts 1 to 10 and wraps, so it shows activity rather than progress.
                If prgStreamSearch.Value = 10 Then prgStreamSearch.Value = 0

                prgStreamSearch.Value += 1
                tmrStreamSearch.Start()
                GoTo EndProc
            Case 3 'Ok
            Case 4 'Error 
                MessageBox.Show("Error during stream search", "PADS", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                btnStreamSearch.Enabled = True
                prgStreamSearch.Visible = False
                dllIdOperation = 0
                GoTo EndProc
        End Select

        ' Clearing the handle allows the next search.
        dllIdOperation = 0
        prgStreamSearch.Visible = False

        iCnt = 0
        streamscsv = Path.Combine(Constants.IEC9_FOLDER, "Streams.csv")
        Using sr As New StreamReader(streamscsv)
            Dim line As String = sr.ReadLine
            Do Until line = Nothing
                'number1,MAC Sender,MAC Destination,1,TR_1,4003
                sData = line.Split(New [Char]() {";"c})
                ' Element 0 from the reset is reused for the first line, and each later line grows
                ' the array by one; e.g. three lines end with length 3 and Number 1 to 3.
                If iCnt >= m_VT_Header.CapturedIEC61850_9.Length Then
                    ReDim Preserve m_VT_Header.CapturedIEC61850_9(iCnt)
                End If
                With m_VT_Header.CapturedIEC61850_9(iCnt)
                    .Number = iCnt + 1
                    .MACAddressSender = sData(1)
                    .MACAddressDestination = sData(2)
                    ' CInt raises an error on a field that is not numeric, which sends control to
                    ' the error handler.
                    .AppID = CInt(sData(3))
                    .svID = sData(4)
                    .Stream = CInt(sData(5))
                    ' The adapter index is the same 1-based one that was passed to eth_scan.
                    .AdapterID = m_ScanAdapterID
                End With
                line = sr.ReadLine
                iCnt += 1
            Loop
        End Using
        ' The grid is bound before the first stream is copied to the boxes, so its initial
        ' selection looks for the stream chosen before the scan.
        LoadStreams(m_VT_Header.CapturedIEC61850_9)
        ' The first stream found is copied into the selection boxes; the empty placeholder
        ' (Number 0) left by a scan that found none is not.
        If m_VT_Header.CapturedIEC61850_9.Length > 0 AndAlso m_VT_Header.CapturedIEC61850_9(0).Number <> 0 Then
            txtMACDestination.Text = m_VT_Header.CapturedIEC61850_9(0).MACAddressDestination
            txtMACSender.Text = m_VT_Header.CapturedIEC61850_9(0).MACAddressSender
            txtStreamNumber.Text = m_VT_Header.CapturedIEC61850_9(0).Stream
            txtsvID.Text = m_VT_Header.CapturedIEC61850_9(0).svID
            txtAppId.Text = m_VT_Header.CapturedIEC61850_9(0).AppID
            txtAdapterId.Text = m_VT_Header.CapturedIEC61850_9(0).AdapterID
        End If
        ' A new search can start now that the handle is 0.
        btnStreamSearch.Enabled = True

        GoTo EndProc
Err_Renamed:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1 : Resume
            Case 2 : Resume Next
        End Select
EndProc:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub
    ''' <summary>
    ''' Builds a table with one row per stream, binds it to dgvAvailableStreams, then selects the
    ''' row whose stream number and svID match the current boxes.
    ''' </summary>
    Private Sub LoadStreams(ByVal Streams() As structures.struct_IEC61850_9)
        gcNomProc.Add("ucVTHeader:LoadStreams")
        On Error GoTo Err_Renamed
        Dim i As Integer
        Dim oDataTable As New DataTable("CT_TAPs")
        Dim oDataRow As DataRow
        If Streams Is Nothing OrElse Streams.Length = 0 OrElse Streams(0).Number = 0 Then
            GoTo EndProc
        End If
        With oDataTable.Columns
            .Clear()
            .Add("colNumber", Type.GetType("System.Int32"))
            .Add("colMACAddressSender", Type.GetType("System.String"))
            .Add("colMACAddressDestination", Type.GetType("System.String"))
            .Add("colsvID", Type.GetType("System.String"))
            .Add("colStream", Type.GetType("System.Int32"))
            .Add("colAppID", Type.GetType("System.Int32"))
        End With
        i = 0
        With Streams
            For i = .GetLowerBound(0) To .GetUpperBound(0)
                oDataRow = oDataTable.NewRow
                oDataRow("colNumber") = Streams(i).Number
                oDataRow("colMACAddressSender") = Streams(i).MACAddressSender
                oDataRow("colMACAddressDestination") = Streams(i).MACAddressDestination
                oDataRow("colsvID") = Streams(i).svID
                oDataRow("colStream") = Streams(i).Stream
                oDataRow("colAppID") = Streams(i).AppID
                oDataTable.Rows.Add(oDataRow)
            Next i
        End With
        ' The selection handler is detached during binding so selection changes raised while
        ' binding do not overwrite the stream boxes.
        RemoveHandler dgvAvailableStreams.SelectionChanged, AddressOf dgvAvailableStreams_SelectionChanged
        Me.dgvAvailableStreams.DataSource = oDataTable
        AddHandler dgvAvailableStreams.SelectionChanged, AddressOf dgvAvailableStreams_SelectionChanged
        ' Grid rows are matched to array elements by index, which holds right after binding since
        ' rows are added in array order; only the first match is selected.
        For i = 0 To Me.dgvAvailableStreams.Rows.Count - 1
            ' With Option Compare Text the svID match ignores case; an empty stream number box
            ' selects nothing.
            If txtStreamNumber.Text <> Nothing AndAlso Streams(i).Stream = txtStreamNumber.Text And Streams(i).svID = txtsvID.Text Then
                Me.dgvAvailableStreams.Rows(i).Selected = True
                Exit For
            End If
        Next
        GoTo EndProc
Err_Renamed:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1 : Resume
            Case 2 : Resume Next
        End Select
EndProc:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub
    ''' <summary>
    ''' Copies the selected stream's fields into the IEC 61850-9 boxes; attached only by
    ''' LoadStreams, not by a Handles clause.
    ''' </summary>
    Private Sub dgvAvailableStreams_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        gcNomProc.Add("ucVTHeader:dgvAvailableStreams_SelectionChanged")
        On Error GoTo Err_Renamed

        If dgvAvailableStreams.SelectedRows.Count = 0 Then GoTo EndProc
        ' The array index is taken from the row's stream number (array index plus 1), which
        ' stays valid after the grid is sorted.
        Dim iCenterIndex As Integer = CInt(CType(dgvAvailableStreams.SelectedRows(0).DataBoundItem, DataRowView)("colNumber")) - 1
        ' Example: a selected row with colNumber 3 reads element 2 of CapturedIEC61850_9.
        txtMACDestination.Text = m_VT_Header.CapturedIEC61850_9(iCenterIndex).MACAddressDestination
        txtMACSender.Text = m_VT_Header.CapturedIEC61850_9(iCenterIndex).MACAddressSender
        txtStreamNumber.Text = m_VT_Header.CapturedIEC61850_9(iCenterIndex).Stream
        txtsvID.Text = m_VT_Header.CapturedIEC61850_9(iCenterIndex).svID
        txtAppId.Text = m_VT_Header.CapturedIEC61850_9(iCenterIndex).AppID
        txtAdapterId.Text = m_VT_Header.CapturedIEC61850_9(iCenterIndex).AdapterID
        GoTo EndProc
Err_Renamed:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1 : Resume
            Case 2 : Resume Next
        End Select
EndProc:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub
#End Region


End Class

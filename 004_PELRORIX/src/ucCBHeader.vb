''' <summary>
''' Edits one struct_CB_HEADER record: descriptive text fields, a phase choice, nominal CnA/TdnA and
''' CnB/TdnB values, and tolerance flags with their limits. Assigning PT_CB_Header stores
''' value.Clone in m_CB_Header and copies it into the controls. Reading PT_CB_Header first copies
''' the controls back, so callers get what is on screen. The tolerance checkbox handlers also write
''' flags into m_CB_Header as boxes are clicked, and each detaches the other's handler so the All
''' box and the three individual boxes stay consistent. PT_MyData supplies the read-only flag,
''' caption naming and percent scaling, so it should be set before the record is assigned.
''' </summary>
Public Class ucCBHeader

    ''' <summary>
    ''' False until EventLoad_UserControl finishes; both checkbox handlers return at once while it
    ''' is False, so checkbox changes made before then do not reach m_CB_Header through them.
    ''' </summary>
    Private m_IsLoaded As Boolean
    Private m_MyData As STSPrint.MDDatabase.structDatabase
    ''' <summary>
    ''' Working record that the controls are filled from and saved into.
    ''' </summary>
    Private m_CB_Header As STSPrint.structures.struct_CB_HEADER

    ''' <summary>
    ''' My database 
    ''' </summary>
    Friend Property PT_MyData() As STSPrint.MDDatabase.structDatabase
        Get
            Return m_MyData
        End Get
        Set(ByVal value As STSPrint.MDDatabase.structDatabase)
            m_MyData = value
        End Set
    End Property
    ''' <summary>
    ''' Get runs SaveControlValues every time, so it returns the current control contents rather
    ''' than the record last assigned; Set refills every control from the new record.
    ''' </summary>
    Friend Property PT_CB_Header() As STSPrint.structures.struct_CB_HEADER
        Get
            SaveControlValues()
            Return m_CB_Header
        End Get
        Set(ByVal value As STSPrint.structures.struct_CB_HEADER)
            m_CB_Header = value.Clone
            FillControlValues()
        End Set
    End Property
    ''' <summary>
    ''' Raised from this control's own Validated event with the same sender and arguments.
    ''' </summary>
    Public Event EventUserControlValidated(ByVal sender As Object, ByVal e As System.EventArgs)

#Region "User Control AXIS"
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        If gcNomProc Is Nothing Then
            gcNomProc = New Collection
        End If
    End Sub
    ''' <summary>
    ''' Change UControl Captions
    ''' </summary>
    Private Sub ChangeUserControlMessages()
        gcNomProc.Add("ucCBHeader:ChangeUserControlMessages")
        On Error GoTo Errore
        ' Every caption is built from GetTDDesc for the current SW_PFNaming, so calling this again
        ' after the naming changes relabels the tab, both value labels and the DF tolerance box.
        tbpgTdNominalValues.Text = " " & MD_STSPRO.GetTDDesc(m_MyData.SwInfo.SW_PFNaming) & " " & g_fMain.Translations.GetString("ucCBHeader.tbpgTdNominalValues.Text", "")
        lblTdnA.Text = MD_STSPRO.GetTDDesc(m_MyData.SwInfo.SW_PFNaming) & " An"
        lblTdnB.Text = MD_STSPRO.GetTDDesc(m_MyData.SwInfo.SW_PFNaming) & " Bn"
        chkTolerancesDF.Text = MD_STSPRO.GetTDDesc(m_MyData.SwInfo.SW_PFNaming)
        GoTo Uscita
Errore:
        ' GestError picks the recovery: 1 retries the failing line, 2 continues after it, and 0
        ' falls through to Uscita so the routine name is still popped.
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
Uscita:
        ' Collection indexes from 1, so Remove(Count) drops the name pushed on entry.
        gcNomProc.Remove(gcNomProc.Count)
    End Sub
    ''' <summary>
    ''' Set layout options contrls 
    ''' </summary>
    Private Sub SetUserControlLayout()
        gcNomProc.Add("ucCBHeader:SetUserControlLayout")
        On Error GoTo Errore
        ' The flag is applied in both directions, so repeated calls just reapply the current
        ' read-only state to all three tab pages.
        EnableControls(Me.tbpgDescription, Not m_MyData.FileHeader.ReadOnly_)
        EnableControls(Me.tbpgTdNominalValues, Not m_MyData.FileHeader.ReadOnly_)
        EnableControls(Me.tbpgTolerances, Not m_MyData.FileHeader.ReadOnly_)
        GoTo Uscita
Errore:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
Uscita:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub
    Private Sub SaveControlValues()
        gcNomProc.Add("ucCBHeader:SaveControlValues")
        On Error GoTo Errore
        Dim Factor As Double

        ' Only PERCENTAGE scales the Td values; any other mode stores and shows them unchanged.
        If m_MyData.SwInfo.SW_PFValue = STSPrint.CommonEnums.SWINFO_PF_VALUE.PERCENTAGE Then
            Factor = 100  ' From pu To %
        Else
            Factor = 1
        End If

        With m_CB_Header
            .Substation = txtSubstation.Text
            .Feeder = txtFeeder.Text
            ' GetOutputComboPhases turns the combo selection into the stored Phase value, and
            ' FillControlValues restores it through SelectedIndex.
            .Phase = GetOutputComboPhases(cmbPhase)
            .Location = txtLocation.Text
            .Operator_ = txtOperator.Text
            .Manufacturer = txtManufacturer.Text
            .Model = txtModel.Text
            .SerialNumber = txtSerialNumber.Text
            .Operator_ = txtOperator.Text
            .CnA = txtCnA.PT_TxtValue
            ' With PERCENTAGE the box shows percent and the record holds per-unit. For example, 0.5 on
            ' screen is stored as 0.005. This must stay the inverse of the multiply in
            ' FillControlValues.
            .TdnA = txtTdnA.PT_TxtValue / Factor
            .CnB = txtCnB.PT_TxtValue
            .TdnB = txtTdnB.PT_TxtValue / Factor

            ' The tolerance flags are taken from the checkboxes here, overwriting whatever the
            ' click handlers stored earlier.
            .Tolerances.ChkAll = Me.chkTolerancesAll.Checked
            .Tolerances.ChkResistance = Me.chkTolerancesRes.Checked
            .Tolerances.TolResistance = Me.txtTolerancesRes.PT_TxtValue
            .Tolerances.ChkCapacitance = Me.chkTolerancesCap.Checked
            .Tolerances.TolCapacitance = Me.txtTolerancesCap.PT_TxtValue
            .Tolerances.ChkDF = Me.chkTolerancesDF.Checked
            .Tolerances.TolDF = Me.txtTolerancesDF.PT_TxtValue
        End With
        GoTo Uscita
Errore:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
Uscita:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub
    ''' <summary>
    ''' Reload Controls values
    ''' </summary>
    Private Sub FillControlValues()
        gcNomProc.Add("ucCBHeader:FillControlValues")
        On Error GoTo Errore
        Dim Factor As Double
        ' Layout and captions are refreshed first, because a record may be assigned after
        ' PT_MyData has changed.
        SetUserControlLayout()
        ChangeUserControlMessages()

        If m_MyData.SwInfo.SW_PFValue = STSPrint.CommonEnums.SWINFO_PF_VALUE.PERCENTAGE Then
            Factor = 100  ' From pu To %
        Else
            Factor = 1
        End If

        With m_CB_Header
            Me.txtSubstation.Text = .Substation
            Me.txtFeeder.Text = .Feeder
            ' The list is reloaded before SelectedIndex is set, so .Phase must be a valid index
            ' into the list LoadComboPhases builds.
            LoadComboPhases(cmbPhase)
            Me.cmbPhase.SelectedIndex = .Phase
            Me.txtLocation.Text = .Location
            Me.txtOperator.Text = .Operator_
            Me.txtManufacturer.Text = .Manufacturer
            Me.txtModel.Text = .Model
            Me.txtSerialNumber.Text = .SerialNumber
            Me.txtOperator.Text = .Operator_
            Utilities.SetTextBoxValue(Me.txtCnA, .CnA, "F", True)
            ' With PERCENTAGE a stored 0.005 is shown as 0.5 in the unit GetTDUOM returns.
            Utilities.SetTextBoxValue(Me.txtTdnA, .TdnA * Factor, GetTDUOM(m_MyData.SwInfo.SW_PFValue), True)
            Utilities.SetTextBoxValue(Me.txtCnB, .CnB, "F", True)
            Utilities.SetTextBoxValue(Me.txtTdnB, .TdnB * Factor, GetTDUOM(m_MyData.SwInfo.SW_PFValue), True)

            ' chkTolerancesAll_CheckedChanged is detached here so it does not overwrite the
            ' three individual flags in m_CB_Header before they are read below.
            RemoveHandler Me.chkTolerancesAll.CheckedChanged, AddressOf chkTolerancesAll_CheckedChanged
            Me.chkTolerancesAll.Checked = .Tolerances.ChkAll
            AddHandler Me.chkTolerancesAll.CheckedChanged, AddressOf chkTolerancesAll_CheckedChanged
            ' The three individual boxes keep their handlers. Once loaded, each change also
            ' enables or disables its tolerance box and can reset the All box and ChkAll.
            Me.chkTolerancesRes.Checked = .Tolerances.ChkResistance
            Utilities.SetTextBoxValue(Me.txtTolerancesRes, .Tolerances.TolResistance, "%", True)
            Me.chkTolerancesCap.Checked = .Tolerances.ChkCapacitance
            Utilities.SetTextBoxValue(Me.txtTolerancesCap, .Tolerances.TolCapacitance, "%", True)
            Me.chkTolerancesDF.Checked = .Tolerances.ChkDF
            ' The DF tolerance unit follows the PF value mode, as the Td values do, while the
            ' resistance and capacitance tolerances are always shown with "%".
            Utilities.SetTextBoxValue(Me.txtTolerancesDF, .Tolerances.TolDF, GetTDToleranceUOM(m_MyData.SwInfo.SW_PFValue), True)

        End With
        GoTo Uscita
Errore:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
Uscita:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub
    Private Sub EventLoad_UserControl(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        gcNomProc.Add("ucCBHeader:EventLoad_UserControl")
        On Error GoTo Errore

        ' Held False while translation and layout run, so checkbox events raised meanwhile are
        ' ignored.
        m_IsLoaded = False

        ' Translation runs before the captions are built, so the text set by
        ' ChangeUserControlMessages is what remains on screen.
        g_fMain.Translations.TranslateControls(Me.Name, Me)

        SetUserControlLayout()
        ChangeUserControlMessages()

        m_IsLoaded = True

        GoTo Uscita
Errore:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
Uscita:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub
    Private Sub EventValidated_UserControl(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Validated
        RaiseEvent EventUserControlValidated(sender, e)
    End Sub
#End Region

#Region "User Control Tolerances"
    Private Sub chkTolerancesAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTolerancesAll.CheckedChanged
        gcNomProc.Add("ucCBHeader:chkTolerancesAll_CheckedChanged")
        On Error GoTo Errore

        If Not m_IsLoaded Then GoTo Uscita
        Dim myBox As CheckBox = CType(sender, CheckBox)
        ' Without this detach, each assignment below would run EventCheckedChanged_Tolerances,
        ' which recomputes ChkAll from a half-updated set of boxes and could uncheck the All box
        ' again.
        RemoveHandler Me.chkTolerancesRes.CheckedChanged, AddressOf EventCheckedChanged_Tolerances
        RemoveHandler Me.chkTolerancesCap.CheckedChanged, AddressOf EventCheckedChanged_Tolerances
        RemoveHandler Me.chkTolerancesDF.CheckedChanged, AddressOf EventCheckedChanged_Tolerances
        ' All three flags and their text boxes follow the All box: checking it checks and enables
        ' every tolerance, and unchecking it clears and disables them.
        m_CB_Header.Tolerances.ChkAll = myBox.Checked
        m_CB_Header.Tolerances.ChkResistance = myBox.Checked
        Me.chkTolerancesRes.Checked = myBox.Checked
        Me.txtTolerancesRes.Enabled = myBox.Checked

        m_CB_Header.Tolerances.ChkCapacitance = myBox.Checked
        Me.chkTolerancesCap.Checked = myBox.Checked
        Me.txtTolerancesCap.Enabled = myBox.Checked

        m_CB_Header.Tolerances.ChkDF = myBox.Checked
        Me.chkTolerancesDF.Checked = myBox.Checked
        Me.txtTolerancesDF.Enabled = myBox.Checked

        AddHandler Me.chkTolerancesRes.CheckedChanged, AddressOf EventCheckedChanged_Tolerances
        AddHandler Me.chkTolerancesCap.CheckedChanged, AddressOf EventCheckedChanged_Tolerances
        AddHandler Me.chkTolerancesDF.CheckedChanged, AddressOf EventCheckedChanged_Tolerances
        SetUserControlLayout()
        GoTo Uscita
Errore:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
Uscita:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub
    Private Sub EventCheckedChanged_Tolerances(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTolerancesDF.CheckedChanged, chkTolerancesCap.CheckedChanged, chkTolerancesRes.CheckedChanged
        gcNomProc.Add("ucCBHeader:EventCheckedChanged_Tolerances")
        On Error GoTo Errore

        If Not m_IsLoaded Then GoTo Uscita
        Dim IsChecked As Boolean
        Dim myBox As CheckBox = CType(sender, CheckBox)
        ' Only the clicked box's flag and text box are updated; the other two are left as they
        ' are.
        If myBox Is Me.chkTolerancesRes Then
            m_CB_Header.Tolerances.ChkResistance = myBox.Checked
            Me.txtTolerancesRes.Enabled = myBox.Checked
        ElseIf myBox Is Me.chkTolerancesCap Then
            m_CB_Header.Tolerances.ChkCapacitance = myBox.Checked
            Me.txtTolerancesCap.Enabled = myBox.Checked
        ElseIf myBox Is Me.chkTolerancesDF Then
            m_CB_Header.Tolerances.ChkDF = myBox.Checked
            Me.txtTolerancesDF.Enabled = myBox.Checked
        End If

        ' All is true only when every individual box is checked. For example, Res and Cap checked
        ' with DF unchecked gives False, so a checked All box is cleared.
        IsChecked = Me.chkTolerancesRes.Checked And Me.chkTolerancesCap.Checked And Me.chkTolerancesDF.Checked
        If IsChecked <> chkTolerancesAll.Checked Then
            ' The All handler is detached so that clearing the All box here does not go on to
            ' uncheck the other two boxes as well.
            RemoveHandler Me.chkTolerancesAll.CheckedChanged, AddressOf chkTolerancesAll_CheckedChanged
            Me.chkTolerancesAll.Checked = IsChecked
            m_CB_Header.Tolerances.ChkAll = Me.chkTolerancesAll.Checked
            AddHandler Me.chkTolerancesAll.CheckedChanged, AddressOf chkTolerancesAll_CheckedChanged
        End If
        ' Layout is reapplied last, after the text boxes have been enabled or disabled above.
        SetUserControlLayout()
        GoTo Uscita
Errore:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
Uscita:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub
#End Region

End Class

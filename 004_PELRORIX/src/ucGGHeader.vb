''' <summary>
''' Binds a ground-grid header record to a header form with description, nominal-value and tolerance
''' tabs. A caller sets PT_MyData first, since it supplies the read-only flag that
''' SetUserControlLayout uses to enable the tabs. Setting PT_GG_Header stores the clone of the
''' record and fills the controls through FillControlValues. Reading PT_GG_Header copies the
''' controls back through SaveControlValues before returning. The two tolerance check boxes keep
''' each other and the record in step, and each detaches the other's handler while it changes it so
''' the pair cannot call each other endlessly. Every procedure pushes its name onto gcNomProc and
''' pops it on exit.
''' </summary>
Public Class ucGGHeader

#Region "User control attributes"

    '-------------------------------------------------------------------------------------------------------
    '-- User control attributes
    '-------------------------------------------------------------------------------------------------------

#End Region 'User control attributes

#Region "User control events/delegates"

    '-------------------------------------------------------------------------------------------------------
    '-- User control events/delegates
    '-------------------------------------------------------------------------------------------------------
    Public Event EventUserControlValidated(sender As Object, e As System.EventArgs)

#End Region 'User control events/delegates

#Region "User control methods"

    '-------------------------------------------------------------------------------------------------------
    '-- User control methods
    '-------------------------------------------------------------------------------------------------------
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        If gcNomProc Is Nothing Then gcNomProc = New Collection

    End Sub

    ''' <summary>
    ''' Sets the nominal-values tab caption from the translation table. Load and FillControlValues
    ''' both call it, so the caption is reapplied each time a new header is shown.
    ''' </summary>
    Private Sub ChangeUserControlMessages()

        ' This push is paired with the Remove at ExitSub, so every path, including the error path,
        ' must end at ExitSub or the name stack grows.
        gcNomProc.Add("ucGGHeader:ChangeUserControlMessages")

        On Error GoTo ErrorManager

        tbpgTdNominalValues.Text = g_fMain.Translations.GetString("ucGGHeader.tbpgTdNominalValues.Text")

        GoTo ExitSub

        ' Errors treatment
ErrorManager:

        ' GestError(False) picks the recovery: 1 retries the failing line, 2 skips to the line
        ' after it, and 0 jumps to ExitSub. Any other value falls out of the Select and also
        ' reaches ExitSub, so the name is always popped.
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                GoTo ExitSub
        End Select

ExitSub:

        ' Collection is 1-based, so Count is the index of the most recent name, the one this
        ' procedure pushed.
        gcNomProc.Remove(gcNomProc.Count)

    End Sub

    ''' <summary>
    ''' Enables or disables the controls on all three tabs from the file header's ReadOnly_ flag.
    ''' m_MyData must already be set, or the error handler is reached.
    ''' </summary>
    Private Sub SetUserControlLayout()

        gcNomProc.Add("ucGGHeader:SetUserControlLayout")

        On Error GoTo ErrorManager

        'Common
        Utilities.EnableControls(tbpgDescription, Not m_MyData.FileHeader.ReadOnly_)

        Utilities.EnableControls(tbpgTdNominalValues, Not m_MyData.FileHeader.ReadOnly_)

        Utilities.EnableControls(tbpgTolerances, Not m_MyData.FileHeader.ReadOnly_)

        GoTo ExitSub

        ' Errors treatment
ErrorManager:

        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                GoTo ExitSub
        End Select

ExitSub:

        gcNomProc.Remove(gcNomProc.Count)

    End Sub

    ''' <summary>
    ''' Copies the text boxes and check boxes into m_GG_Header. The PT_GG_Header getter calls it, so
    ''' a caller always reads what is currently on screen.
    ''' </summary>
    Private Sub SaveControlValues()

        gcNomProc.Add("ucGGHeader:SaveControlValues")

        On Error GoTo ErrorManager

        Dim SingleFactor As Double

        If m_MyData.SwInfo.SW_PFValue = STSPrint.CommonEnums.SWINFO_PF_VALUE.PERCENTAGE Then
            SingleFactor = 100
        Else
            SingleFactor = 1
        End If
        ' Substation
        m_GG_Header.Substation = txtSubstation.Text
        ' Location
        m_GG_Header.Location = txtLocation.Text
        ' Operator
        m_GG_Header.Operator_ = txtOperator.Text

        m_GG_Header.Operator_ = txtOperator.Text
        'Nominal Values
        m_GG_Header.NomResistance = txtResistance.PT_TxtValue
        ' tolerances
        m_GG_Header.Tolerances.ChkAll = chkTolerancesAll.Checked
        m_GG_Header.Tolerances.ChkResistance = chkTolerancesRes.Checked
        ' PT_TxtValue is read rather than Text, so the stored tolerance comes from the box's own
        ' value property, not its raw text.
        m_GG_Header.Tolerances.TolResistance = txtTolerancesRes.PT_TxtValue
        GoTo ExitSub

        ' Errors treatment
ErrorManager:

        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                GoTo ExitSub
        End Select

ExitSub:

        gcNomProc.Remove(gcNomProc.Count)

    End Sub

    ''' <summary>
    ''' Refreshes the layout and captions first, then copies m_GG_Header into the controls,
    ''' mirroring SaveControlValues field by field.
    ''' </summary>
    Private Sub FillControlValues()

        gcNomProc.Add("ucGGHeader:FillControlValues")

        On Error GoTo ErrorManager

        Dim SingleFactor As Double

        SetUserControlLayout()
        ChangeUserControlMessages()

        If m_MyData.SwInfo.SW_PFValue = STSPrint.CommonEnums.SWINFO_PF_VALUE.PERCENTAGE Then
            SingleFactor = 100
        Else
            SingleFactor = 1
        End If
        ' Substation
        txtSubstation.Text = m_GG_Header.Substation
        ' Location
        txtLocation.Text = m_GG_Header.Location
        ' Operator
        txtOperator.Text = m_GG_Header.Operator_
        ' The unit symbol is passed with the value. The tolerance field below uses "%" in the same
        ' way.
        SetTextBoxValue(txtResistance, m_GG_Header.NomResistance, "Ω", True)
        ' tolerances
        chkTolerancesAll.Checked = m_GG_Header.Tolerances.ChkAll
        chkTolerancesRes.Checked = m_GG_Header.Tolerances.ChkResistance
        SetTextBoxValue(txtTolerancesRes, m_GG_Header.Tolerances.TolResistance, "%", True)

        GoTo ExitSub

        ' Errors treatment
ErrorManager:

        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                GoTo ExitSub
        End Select

ExitSub:

        gcNomProc.Remove(gcNomProc.Count)

    End Sub

#End Region 'User control methods

#Region "User control properties"

    '-------------------------------------------------------------------------------------------------------
    '-- User control properties 
    '-------------------------------------------------------------------------------------------------------
    Private m_IsLoaded As Boolean   ' Flag to control the controls events when the user control is loading
    ''' <summary>
    ''' Supplies the read-only flag and software settings. It must be assigned before PT_GG_Header,
    ''' whose setter reads it.
    ''' </summary>
    Private m_MyData As STSPrint.MDDatabase.structDatabase
    Friend Property PT_MyData() As STSPrint.MDDatabase.structDatabase
        Get
            Return m_MyData
        End Get
        Set(value As STSPrint.MDDatabase.structDatabase)
            m_MyData = value
        End Set
    End Property
    Private m_GG_Header As STSPrint.structures.struct_GG_HEADER
    Friend Property PT_GG_Header() As STSPrint.structures.struct_GG_HEADER
        Get
            ' Saving happens on every read, so two reads in a row return the same values unless
            ' the user edited in between.
            Call SaveControlValues()
            Return m_GG_Header
        End Get
        Set(value As STSPrint.structures.struct_GG_HEADER)
            ' The setter stores value.Clone rather than value itself, then refills the controls
            ' from it.
            m_GG_Header = value.Clone
            Call FillControlValues()
        End Set
    End Property

#End Region 'User control properties

#Region "User control events"

    '-------------------------------------------------------------------------------------------------------
    '-- User control events
    '-------------------------------------------------------------------------------------------------------
    Private Sub EventLoad_UserControl(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        gcNomProc.Add("ucGGHeader:EventLoad_UserControl")

        On Error GoTo ErrorManager

        ' While this flag is False, both check-box handlers return at once. Setting Checked during
        ' loading or filling therefore does not write back into m_GG_Header.
        m_IsLoaded = False

        ' Translation runs before layout and messages, so ChangeUserControlMessages can override
        ' the generic caption for the nominal-values tab.
        g_fMain.Translations.TranslateControls(Me.Name, Me)
        Call SetUserControlLayout()
        Call ChangeUserControlMessages()
        m_IsLoaded = True

        GoTo ExitSub

        ' Errors treatment
ErrorManager:

        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                GoTo ExitSub
        End Select

ExitSub:

        gcNomProc.Remove(gcNomProc.Count)

    End Sub 'EventLoad_UserControl
    ''' <summary>
    ''' Re-raises the control's Validated event as EventUserControlValidated with the same sender
    ''' and arguments.
    ''' </summary>
    Private Sub EventValidated_UserControl(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Validated

        ' Trigger the event if there is any handler associated
        RaiseEvent EventUserControlValidated(sender, e)

    End Sub 'EventValidated_UserControl
    ''' <summary>
    ''' Applies the "all tolerances" box to the single resistance tolerance. For example, checking
    ''' it sets ChkAll and ChkResistance to True, ticks chkTolerancesRes and enables
    ''' txtTolerancesRes.
    ''' </summary>
    Private Sub chkTolerancesAll_CheckedChanged(sender As Object, e As EventArgs) Handles chkTolerancesAll.CheckedChanged
        gcNomProc.Add("ucGGHeader:chkTolerancesAll_CheckedChanged")

        On Error GoTo ErrorManager

        Dim oChkAll As CheckBox

        ' Do no treat the event if first time loading
        If Not m_IsLoaded Then GoTo ExitSub

        ' The cast assumes only a CheckBox raises this handler.
        oChkAll = CType(sender, CheckBox)
        ' Remove the checkedChanged tolerance events so the change of the checked properties will not trigger the events and will not produce an stack overflow
        RemoveHandler chkTolerancesRes.CheckedChanged, AddressOf EventCheckedChanged_Tolerances
        ' Change the values of the underlaying structure variables
        m_GG_Header.Tolerances.ChkAll = oChkAll.Checked
        m_GG_Header.Tolerances.ChkResistance = oChkAll.Checked
        ' Because the resistance handler is detached at this point, this assignment does not call
        ' back into EventCheckedChanged_Tolerances.
        chkTolerancesRes.Checked = oChkAll.Checked
        txtTolerancesRes.Enabled = oChkAll.Checked
        ' Add the checkedChanged tolerance events so the change of the checked properties will trigger the events
        AddHandler chkTolerancesRes.CheckedChanged, AddressOf EventCheckedChanged_Tolerances
        ' Reapplies the read-only state after the enable change above.
        SetUserControlLayout()

        GoTo ExitSub

        ' Errors treatment
ErrorManager:

        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                GoTo ExitSub
        End Select

ExitSub:

        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    ''' <summary>
    ''' Keeps chkTolerancesAll equal to chkTolerancesRes, the only individual tolerance box. For
    ''' example, unchecking chkTolerancesRes while "all" is ticked sets ChkResistance to False,
    ''' disables txtTolerancesRes, and then clears chkTolerancesAll and ChkAll.
    ''' </summary>
    Private Sub EventCheckedChanged_Tolerances(sender As Object, e As EventArgs) Handles chkTolerancesRes.CheckedChanged
        gcNomProc.Add("ucGGHeader:EventCheckedChanged_Tolerances")

        On Error GoTo ErrorManager

        Dim oChk As CheckBox
        Dim bAux As Boolean

        ' Do no treat the event if first time loading
        If Not m_IsLoaded Then GoTo ExitSub

        oChk = CType(sender, CheckBox)
        ' The structure and field update only when the sender is the resistance box itself.
        If oChk Is chkTolerancesRes Then
            ' Update the tolerance field and the underlaying structure
            m_GG_Header.Tolerances.ChkResistance = oChk.Checked
            txtTolerancesRes.Enabled = oChk.Checked
        End If

        ' Update the all tolerance checkbox if it is needed
        bAux = chkTolerancesRes.Checked
        ' The "all" box is touched only when it differs. Its handler is detached so this change
        ' does not cascade back into the resistance box.
        If bAux <> chkTolerancesAll.Checked Then
            ' Remove the Handler and the event so the update will not trigger the chk events
            RemoveHandler chkTolerancesAll.CheckedChanged, AddressOf chkTolerancesAll_CheckedChanged
            chkTolerancesAll.Checked = bAux
            m_GG_Header.Tolerances.ChkAll = chkTolerancesAll.Checked
            AddHandler chkTolerancesAll.CheckedChanged, AddressOf chkTolerancesAll_CheckedChanged
        End If
        ' Reapplies the read-only state after the check-box changes, as the "all" handler also
        ' does.
        SetUserControlLayout()

        GoTo ExitSub

        ' Errors treatment
ErrorManager:

        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                GoTo ExitSub
        End Select

ExitSub:

        gcNomProc.Remove(gcNomProc.Count)
    End Sub

#End Region 'User control events

End Class

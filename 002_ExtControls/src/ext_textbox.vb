' Wraps an inner text box, txtMain, in a user control that holds a Double value, clamps it to a
' range, shows it with a precision and unit, and blinks its border while it holds the logical
' focus. Values arrive through MT_ModifyTxtValue, which clamps, pushes range, precision and unit
' to txtMain and then writes the number. They also arrive through SaveValue on Enter, which parses
' the typed text back, strips the unit, applies a K scale and limits it. Arrow, page and wheel
' input never changes the value here; it only computes a signed increment and raises it to
' subscribers. Blinking shares three pieces of state, m_CtrlEnableBlink, m_CtrlHasFocus and
' tmrBlink: ChangeOfCtrlFocus sets the textbox colors and each timer tick toggles the border
' color.
Imports System.Windows.Forms
Imports System.ComponentModel

Public Class Ext_Textbox
#Region "TYPE DECLARATION"

#End Region

#Region "Property"
    ''' <summary>
    ''' Scale factor used by the PT_TxtValue getter when rounding. SaveValue can overwrite it with
    ''' the multiplier that txtMain reports after a write.
    ''' </summary>
    Private m_Multiplier As Double = 1
    Public Property PT_Multiplier As Double
        Get
            Return m_Multiplier
        End Get
        Set(value As Double)
            ' The multiplier is kept here and in txtMain, so every change is pushed to the inner
            ' box at once.
            m_Multiplier = value
            txtMain.Multiplier = m_Multiplier
        End Set
    End Property

    ''' <summary>
    ''' False from the first key press in the textbox until SaveValue finishes. SaveValue exits at
    ''' once while this is True, so a value is parsed only after a key has been pressed.
    ''' </summary>
    Private _DataSaved As Boolean
    Private Property DataSaved As Boolean
        Get
            Return _DataSaved
        End Get
        Set(value As Boolean)
            _DataSaved = value
        End Set
    End Property

#End Region

#Region "Types"
    ''' <summary>
    ''' The control type decides two things. V_PHASE and I_PHASE values pass through CastTo360 in
    ''' MT_ModifyTxtValue and SaveValue, and on Enter the type is compared with PT_CtrlFocusType to
    ''' decide whether the control takes the highlighted state.
    ''' </summary>
    Enum CTRL_TYPE As Integer
        GENERIC
        V_AMPLITUDE
        V_PHASE
        V_FREQUENCY
        V_DELTA_AMP
        V_DELTA_PH
        V_DELTA_FREQ
        V_MAX
        I_AMPLITUDE
        I_PHASE
        I_FREQUENCY
        I_DELTA_AMP
        I_DELTA_PH
        I_DELTA_FREQ
        I_MAX
    End Enum
#End Region

#Region "Custom Properties"

    Private m_CtrlType As CTRL_TYPE = CTRL_TYPE.GENERIC
    <System.ComponentModel.Category("Custom Property"), _
     Description("Definition of the type of control. This value must be setted in order to copy values between the same type of controls, i.e. currents, voltages or phases.")> _
    Public Property PT_CtrlType As CTRL_TYPE
        Get
            Return m_CtrlType
        End Get
        Set(value As CTRL_TYPE)
            m_CtrlType = value
        End Set
    End Property

    Private m_CtrlEnableBlink As Boolean
    <System.ComponentModel.Category("Custom Property"), _
  Description("If setted to true the control blinks when it has the main focus.")> _
    Public Property PT_CtrlEnableBlink() As Boolean
        Get
            Return m_CtrlEnableBlink
        End Get
        Set(ByVal value As Boolean)
            ' The timer runs only while blinking is enabled. If the control already holds the
            ' logical focus, the new setting takes effect at once: enabling applies the blink text
            ' colors, and disabling restores all three normal colors because the timer no longer
            ' will.
            m_CtrlEnableBlink = value
            tmrBlink.Enabled = value
            If m_CtrlHasFocus Then
                If value Then
                    ChangeOfCtrlFocus()
                Else
                    Me.BackColor = m_CtrlBackColor
                    txtMain.BackColor = m_TxtBackColor
                    txtMain.ForeColor = m_TxtForeColor
                End If
            End If
        End Set
    End Property

    Private m_CtrlBackColor As Color = SystemColors.Control
    <System.ComponentModel.Category("Custom Property"), _
 Description("The back color of the control (the edge around the textbox space).")> _
    Public Property PT_CtrlBackColor() As Color
        Get
            Return m_CtrlBackColor
        End Get
        Set(ByVal value As Color)
            ' The border color is applied at once and is also the color the timer falls back to on
            ' every off tick.
            m_CtrlBackColor = value
            Me.BackColor = value
        End Set
    End Property

    Private m_CtrlBlinkColor As Color = SystemColors.Control
    <System.ComponentModel.Category("Custom Property"), _
 Description("The back color of the control when it is blinking.")> _
    Public Property PT_CtrlBlinkColor() As Color
        Get
            Return m_CtrlBlinkColor
        End Get
        Set(ByVal value As Color)
            m_CtrlBlinkColor = value
        End Set
    End Property

    Private m_CtrlHasFocus As Boolean
    <System.ComponentModel.Category("Custom Property"), _
  Description("Set this property to true, only at run-time, if you want that the control start to blink (only if the property PT_CtrlEnableBlink is also setted to true) even when the controls hasn't the main focus.")> _
    Public Property PT_CtrlHasFocus() As Boolean
        Get
            Return m_CtrlHasFocus
        End Get
        Set(ByVal value As Boolean)
            ' Setting this from code forces the focused or unfocused look without a real Enter or
            ' Leave. Blink colors still appear only when PT_CtrlEnableBlink is True.
            m_CtrlHasFocus = value
            ChangeOfCtrlFocus()
        End Set
    End Property

    Private m_CtrlFocusType As CTRL_TYPE
    <System.ComponentModel.Category("Custom Property"), _
  Description("This property must be setted at run-time in order to give instruction to the control if it must blink or not.")> _
    Public Property PT_CtrlFocusType() As CTRL_TYPE
        Get
            Return m_CtrlFocusType
        End Get
        Set(ByVal value As CTRL_TYPE)
            ' Compared with PT_CtrlType when the textbox is entered; only a match switches the
            ' control into the focused, blinking state.
            m_CtrlFocusType = value
        End Set
    End Property

    Private m_CtrlBlinkTime As Integer = 300
    <System.ComponentModel.Category("Custom Property"), _
 Description("The interval in milliseconds in wich the control change color during the blinking event.")> _
    Public Property PT_CtrlBlinkTime() As Integer
        Get
            ' The getter reads the timer's interval directly, so the value set is the one
            ' reported, and m_CtrlBlinkTime does not take part.
            Return tmrBlink.Interval
        End Get
        Set(ByVal value As Integer)
            ' Only intervals from 1 to 9999 ms are accepted. Any other value is dropped silently
            ' and the previous interval stays in force.
            If value > 0 And value < 10000 Then tmrBlink.Interval = value
        End Set
    End Property

    Private m_SourceValue As Double = 0
    <System.ComponentModel.Category("Custom Property"), _
   Description("The actual value stored in the control's textbox.")> _
    Public Property PT_SourceValue() As Double
        Get
            Return m_SourceValue
        End Get
        Set(ByVal value As Double)
            ' Setting this only stores the number; the text shown is not changed.
            ' MT_ModifyTxtValue and SaveValue also update it when they clamp or save a value.
            m_SourceValue = value
        End Set
    End Property

    Private m_TxtValue As Double = 0
    <System.ComponentModel.Category("Custom Property"), _
   Description("The actual value stored in the control's textbox.")> _
    Public Property PT_TxtValue() As Double
        Get
            ' The stored value is divided by the multiplier, rounded to PT_TxtPrecision decimals,
            ' and scaled back. For example, a stored 12345.6 with multiplier 1000 and precision 2
            ' gives 12.3456, rounded to 12.35, returned as 12350.
            Return Math.Round(m_TxtValue / m_Multiplier, m_TxtPrecision) * m_Multiplier
        End Get
        Set(ByVal value As Double)
            ' Setting goes through MT_ModifyTxtValue, so the value is clamped, phase-wrapped and
            ' redrawn, unlike PT_SourceValue.
            MT_ModifyTxtValue(value)
        End Set
    End Property


    Private m_TxtIncStepsLittle As Double = 0
    <System.ComponentModel.Category("Custom Property"), _
 Description("If different from zero the user can automatically increase or decrease the value stored in the control's textbox using up or down arrows or the mouse wheel.")> _
    Public Property PT_TxtIncStepsLittle() As Double
        Get
            Return m_TxtIncStepsLittle
        End Get
        Set(ByVal value As Double)
            ' Used as the step for the Up/Down keys and for the wheel when the left button is not
            ' held. When both this and the big step are zero, the wheel handler does nothing.
            m_TxtIncStepsLittle = value
        End Set
    End Property

    Private m_TxtIncStepsBig As Double = 0
    <System.ComponentModel.Category("Custom Property"), _
 Description("If different from zero the user can automatically increase or decrease the value stored in the control's textbox using up or down page key or the mouse wheel while pressing left button.")> _
    Public Property PT_TxtIncStepsBig() As Double
        Get
            Return m_TxtIncStepsBig
        End Get
        Set(ByVal value As Double)
            m_TxtIncStepsBig = value
        End Set
    End Property

    ''' <summary>
    ''' Defaults to the full Double range, so nothing is clamped until a limit is set.
    ''' </summary>
    Private m_TxtMinValue As Double = Double.MinValue
    <System.ComponentModel.Category("Custom Property"), _
 Description("The minimum value that can be inserted by the user.")> _
    Public Property PT_TxtMinValue() As Double
        Get
            Return m_TxtMinValue
        End Get
        Set(ByVal value As Double)
            m_TxtMinValue = value
            ' Re-running MT_ModifyTxtValue with the current value clamps it to the new limit and
            ' refreshes txtMain's own limits. For example, raising the minimum to 10 while the
            ' value is 4 moves both the value and PT_SourceValue to 10.
            MT_ModifyTxtValue(m_TxtValue)
        End Set
    End Property

    Private m_TxtMaxValue As Double = Double.MaxValue
    <System.ComponentModel.Category("Custom Property"), _
 Description("The maximum value that can be inserted by the user.")> _
    Public Property PT_TxtMaxValue() As Double
        Get
            Return m_TxtMaxValue
        End Get
        Set(ByVal value As Double)
            m_TxtMaxValue = value
            MT_ModifyTxtValue(m_TxtValue)
        End Set
    End Property

    Private m_TxtFormatPrecision As Integer = 2
    <System.ComponentModel.Category("Custom Property"), _
 Description("The number of digits shown in the decimal part. If -1 the control show as many digits has setted by using PT_Precision property [Default: 2]")> _
    Public Property PT_TxtFormatPrecision As Integer
        Get
            Return m_TxtFormatPrecision
        End Get
        Set(value As Integer)
            m_TxtFormatPrecision = value
            ' Each formatting setter rewrites the current value, so the text updates at once. The
            ' value goes through MT_ModifyTxtValue again, which also reapplies clamping and phase
            ' wrapping.
            MT_ModifyTxtValue(m_TxtValue)
        End Set
    End Property

    Private m_TxtPrecision As Integer = 2
    <System.ComponentModel.Category("Custom Property"), _
 Description("The number of digits accepted in the decimal part [Default: 2]")> _
    Public Property PT_TxtPrecision As Integer
        Get
            Return m_TxtPrecision
        End Get
        Set(value As Integer)
            m_TxtPrecision = value
            MT_ModifyTxtValue(m_TxtValue)
        End Set
    End Property

    Private m_TxtUnitsText As String
    <System.ComponentModel.Category("Custom Property"), _
 Description("If indicated this unit is always written after the value stored by the control.")> _
    Public Property PT_TxtUnitsText() As String
        Get
            Return m_TxtUnitsText
        End Get
        Set(ByVal value As String)
            m_TxtUnitsText = value
            MT_ModifyTxtValue(m_TxtValue)
        End Set
    End Property

    Private m_TxtBackColor As Color
    <System.ComponentModel.Category("Custom Property"), _
 Description("The default back color of the textbox when it is not blinking.")> _
    Public Property PT_TxtBackColor() As Color
        Get
            ' The getter reads txtMain.BackColor, which can be the blink color while blinking, not
            ' the stored default.
            Return txtMain.BackColor
        End Get
        Set(ByVal value As Color)
            ' The stored default is what ChangeOfCtrlFocus and the blink-disable path restore.
            m_TxtBackColor = value
            txtMain.BackColor = m_TxtBackColor
        End Set
    End Property

    Private m_TxtBlinkBackColor As Color
    <System.ComponentModel.Category("Custom Property"), _
     Description("The back color of the textbox when it is blinking.")> _
    Public Property PT_TxtBlinkBackColor() As Color
        Get
            Return m_TxtBlinkBackColor
        End Get
        Set(ByVal value As Color)
            m_TxtBlinkBackColor = value
        End Set
    End Property

    Private m_TxtForeColor As Color
    <System.ComponentModel.Category("Custom Property"), _
Description("The default fore color of the textbox when it is not blinking.")> _
    Public Property PT_TxtForeColor() As Color
        Get
            Return txtMain.ForeColor
        End Get
        Set(ByVal value As Color)
            m_TxtForeColor = value
            txtMain.ForeColor = m_TxtForeColor
        End Set
    End Property

    Private m_TxtBlinkForeColor As Color
    <System.ComponentModel.Category("Custom Property"), _
Description("The fore color of the textbox when it is blinking.")> _
    Public Property PT_TxtBlinkForeColor() As Color
        Get
            Return m_TxtBlinkForeColor
        End Get
        Set(ByVal value As Color)
            m_TxtBlinkForeColor = value
        End Set
    End Property

    <System.ComponentModel.Category("Custom Property"), _
Description("The font of the textbox inside the control.")> _
    Public Property PT_TxtFont() As Drawing.Font
        Get
            Return txtMain.Font
        End Get
        Set(ByVal value As Drawing.Font)
            txtMain.Font = value
        End Set
    End Property

    Private m_TxtAlignment As HorizontalAlignment = HorizontalAlignment.Right
    <System.ComponentModel.Category("Custom Property"), _
 Description("The alignment of the text written in the textbox inside the control.")> _
    Public Property PT_TxtAlignment() As HorizontalAlignment
        Get
            Return m_TxtAlignment
        End Get
        Set(ByVal value As HorizontalAlignment)
            m_TxtAlignment = value
            txtMain.TextAlign = value
        End Set
    End Property

    Private m_ShowBtnCopy As Boolean = False
    <System.ComponentModel.Category("Custom Property"), _
   Description("Change the visibility of CopyButton.")> _
    Public Property PT_ShowBtnCopy() As Boolean
        Get
            Return m_ShowBtnCopy
        End Get
        Set(ByVal value As Boolean)
            m_ShowBtnCopy = value
        End Set
    End Property

    Private m_ShowBackground As Boolean = False
    <System.ComponentModel.Category("Custom Property"), _
 Description("If True show the background rectangle, if false the textbox fills the control.")> _
    Public Property PT_ShowBackground() As Boolean
        Get
            ' The answer comes from the docking state of txtMain, not from m_ShowBackground:
            ' filling the control means no visible background frame.
            If txtMain.Dock = DockStyle.Fill Then
                Return False
            Else
                Return True
            End If
        End Get
        Set(ByVal value As Boolean)
            If value = True Then
                ' With DockStyle.None the resize handler sizes the textbox, leaving a border of
                ' the control's back color around it.
                txtMain.Dock = DockStyle.None
            Else
                txtMain.Dock = DockStyle.Fill
            End If
        End Set
    End Property

    <System.ComponentModel.Category("Custom Property"), _
     Description("If setted to True, any key press event is discharged.")> _
    Public Property PT_TxtReadOnly() As Boolean
        Get
            Return txtMain.PT_ReadOnly
        End Get
        Set(ByVal value As Boolean)
            ' Passed straight to the inner box, which holds the setting itself.
            txtMain.PT_ReadOnly = value
        End Set
    End Property

#End Region

#Region "MultiLanguage"
    Private m_Msg_NotANumber As String = "Please insert a valid numeric number."
    Public WriteOnly Property PT_Msg_NotANumber() As String
        Set(ByVal value As String)
            m_Msg_NotANumber = value
        End Set
    End Property

    Private m_Msg_MinValue As String = "Value out of range. Please insert a value greater than:"
    Public WriteOnly Property PT_Msg_MinValue() As String
        Set(ByVal value As String)
            m_Msg_MinValue = value
        End Set
    End Property

    Private m_Msg_MaxValue As String = "Value out of range. Please insert a value less than:"
    Public WriteOnly Property PT_Msg_MaxValue() As String
        Set(ByVal value As String)
            m_Msg_MaxValue = value
        End Set
    End Property
#End Region

#Region "EVENT"
    ''' <summary>
    ''' Raised when the textbox loses focus without Ctrl held.
    ''' </summary>
    Public Event EventMainControlLeave(ByVal sender As Object)
    ''' <summary>
    ''' Increment is the signed step for the pressed key, and zero for other keys. Subscribers apply
    ''' it themselves; this control does not change its value from it.
    ''' </summary>
    Public Event EventKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs, ByVal Increment As Double)
    ''' <summary>
    ''' Raised by the wheel handler with e set to Nothing; Increment is the wheel ticks times the
    ''' chosen step.
    ''' </summary>
    Public Event EventMouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs, ByVal Increment As Double)
    Public Event EventValidated(ByVal sender As Object, ByVal e As System.EventArgs)
#End Region

#Region "DECLARATION"

#End Region

#Region "New"
    Public Sub New()
        InitializeComponent()
        ' Starting as saved means an Enter before any edit does not trigger a parse, but every key
        ' press, Enter included, clears this first.
        DataSaved = True

    End Sub
#End Region

#Region "METHODS"

    ''' <summary>
    ''' Value replaces the stored value, or is added to it when Delta is True. The result is
    ''' clamped, txtMain is configured, phase types are wrapped, and the number is written. For
    ''' example, with the value 98, max 100 and a call with (5, True): 103 is clamped to 100, and
    ''' PT_SourceValue also becomes 100.
    ''' </summary>
    Public Sub MT_ModifyTxtValue(ByVal Value As Double, Optional ByVal Delta As Boolean = False)
        If Not Delta Then
            m_TxtValue = Value
        Else
            m_TxtValue += Value
        End If

        ' PT_SourceValue changes here only when a limit actually clips the value; an in-range
        ' value leaves it untouched.
        If m_TxtValue > m_TxtMaxValue Then
            m_TxtValue = m_TxtMaxValue
            m_SourceValue = m_TxtMaxValue
        End If

        If m_TxtValue < m_TxtMinValue Then
            m_TxtValue = m_TxtMinValue
            m_SourceValue = m_TxtMinValue
        End If

        ' Limits, precisions and unit are pushed before the write, so txtMain formats the number
        ' with the current settings.
        With txtMain
            .PT_MinValue = m_TxtMinValue
            .PT_MaxValue = m_TxtMaxValue
            .PT_FormatPrecision = m_TxtFormatPrecision
            .PT_Precision = m_TxtPrecision
            .PT_UOM = m_TxtUnitsText

            ' The phase wrap runs after clamping, so the wrapped result is not checked against the
            ' limits again.
            If m_CtrlType = CTRL_TYPE.V_PHASE Or m_CtrlType = CTRL_TYPE.I_PHASE Then
                ' CHECK IF IT IS NEEDED TO CAST VALUE TO 360 (PHASE)
                m_TxtValue = CastTo360(m_TxtValue)
            End If

            .MT_WriteTextValue(m_TxtValue)
        End With

        ' Forces an immediate repaint so the new text and border show without waiting for the
        ' message loop.
        Me.Refresh()

    End Sub

    Public Sub MT_SelectTxtValue()
        ' Any error from SelectAll is ignored and the method simply returns.
        On Error Resume Next
        txtMain.SelectAll()
    End Sub

#End Region

#Region "CONTROL"

    ''' <summary>
    ''' Sets only the textbox colors; the control's own back color is driven by the blink timer.
    ''' When focused without blinking enabled, the colors are left as they are.
    ''' </summary>
    Private Sub ChangeOfCtrlFocus()
        If m_CtrlHasFocus = False Then
            Me.BackColor = m_CtrlBackColor
            txtMain.BackColor = m_TxtBackColor
            txtMain.ForeColor = m_TxtForeColor
        Else 'm_CtrlHasFocus=TRUE
            If m_CtrlEnableBlink Then
                txtMain.BackColor = m_TxtBlinkBackColor
                txtMain.ForeColor = m_TxtBlinkForeColor
            End If
        End If
    End Sub

    Private Sub EventLoad_MyBase(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = m_CtrlBackColor
        ' The control always starts unfocused, whatever PT_CtrlHasFocus was set to at design time,
        ' so it shows its normal colors on load.
        m_CtrlHasFocus = False
        ChangeOfCtrlFocus()
        tmrBlink.Enabled = m_CtrlEnableBlink
    End Sub

    Private Sub EventResize_MyBase(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize

        ' When txtMain fills the control, docking handles its size and the manual layout below is
        ' skipped.
        If txtMain.Dock = DockStyle.Fill Then Exit Sub

        With txtMain
            ' Leaves a 4-pixel margin for the visible frame. Above 25 pixels of control height the
            ' textbox turns multiline so it can grow taller; for example, height 30 gives a
            ' multiline box 26 pixels high.
            .Width = Me.Width - 4
            .Multiline = Me.Height > 25
            .Height = Me.Height - 4
        End With

    End Sub

#End Region

#Region "TIMER"
    Private m_BlinkStatus As Boolean
    Private Sub EventTick_TmrBlink(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrBlink.Tick
        ' With blinking off, the tick keeps resetting the border to its normal color, and the
        ' timer is normally stopped by the property setter.
        If m_CtrlEnableBlink = False Then 'l'utente non vuole il controllo lampeggiante
            Me.BackColor = m_CtrlBackColor
            Exit Sub
        End If

        ' When unfocused, the tick restores the normal textbox colors and leaves the border on its
        ' last color.
        If m_CtrlHasFocus = False Then    'il controllo non è attivo
            ChangeOfCtrlFocus()
            Exit Sub
        End If

        ' Alternates on each tick, so one full on-off cycle takes two timer intervals.
        m_BlinkStatus = Not m_BlinkStatus   'lampeggio effettivo
        If m_BlinkStatus = True Then
            Me.BackColor = m_CtrlBlinkColor
        Else
            Me.BackColor = m_CtrlBackColor
        End If
    End Sub

#End Region

#Region "TEXTBOX"

    Private Sub EventEnter_TxtMain(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMain.Enter
        ' Focus from the keyboard or mouse counts only when the externally set focus type matches
        ' this control's type.
        If m_CtrlFocusType = m_CtrlType Then
            m_CtrlHasFocus = True
            ChangeOfCtrlFocus()
        End If
    End Sub

    Private Sub EventLeave_TxtMain(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMain.Leave

        ' Leaving while Ctrl is held keeps the focused look and skips EventMainControlLeave, so
        ' the control stays highlighted after focus moves elsewhere.
        If (ModifierKeys And Keys.Control) <> 0 Then
            m_CtrlHasFocus = True
            ChangeOfCtrlFocus()
            Exit Sub
        End If

        m_CtrlHasFocus = False
        ChangeOfCtrlFocus()
        RaiseEvent EventMainControlLeave(Me)

    End Sub

    Private Sub EventKeyDown_TxtMain(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMain.EventKeyDown

        Dim Increment As Double

        ' Cleared before the key is examined, so pressing Enter always reaches SaveValue with
        ' unsaved data and the typed text is parsed.
        DataSaved = False
        Select Case e.KeyCode
            Case Keys.PageUp
                ' The steps are turned into text and parsed back through ourVal, not used
                ' directly. Page keys use the big step and arrow keys the little one, negated for
                ' PageDown and Down.
                Increment = ourVal(CStr(m_TxtIncStepsBig))    'increment with step stored in property part 
            Case Keys.PageDown
                Increment = -ourVal(CStr(m_TxtIncStepsBig))    'decrement with step stored in property part
            Case Keys.Up
                Increment = ourVal(CStr(m_TxtIncStepsLittle))    'increment with step stored in property part 
            Case Keys.Down
                Increment = -ourVal(CStr(m_TxtIncStepsLittle))    'decrement with step stored in property part
            Case Keys.Enter
                SaveValue()
        End Select

        ' Raised for every key, including Enter after the save, with Increment left at zero for
        ' keys that are not stepping keys.
        RaiseEvent EventKeyDown(Me, e, Increment)

    End Sub

    Private Sub EventMouseWheel_TxtMain(ByVal sender As Object, ByVal e As MouseEventArgs) Handles txtMain.MouseWheel
        If m_TxtIncStepsLittle = 0 And m_TxtIncStepsBig = 0 Then Exit Sub

        Dim scrollLines As Integer = SystemInformation.MouseWheelScrollLines

        If scrollLines = 0 Then scrollLines = 1

        ' Each standard wheel notch is 120 units. For example, a delta of 240 gives 2 ticks and,
        ' with a little step of 0.5, an increment of 1.0; a delta of 60 gives 0.5, which the
        ' conversion rounds to 0.
        Dim wheelTicks As Integer = CType(e.Delta / 120, Integer)

        Dim Increment As Double

        Increment = wheelTicks
        ' Holding the left mouse button while scrolling selects the big step instead of the little
        ' one.
        If MouseButtons = Windows.Forms.MouseButtons.Left Then
            Increment = Increment * ourVal(CStr(m_TxtIncStepsBig))    'increment with step stored in property part 
        Else
            Increment = Increment * ourVal(CStr(m_TxtIncStepsLittle))    'increment with step stored in property part 
        End If

        RaiseEvent EventMouseWheel(Me, Nothing, Increment)

    End Sub

    Private Sub EventGotFocus_TxtMain(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus

    End Sub

    ''' <summary>
    ''' Parses the text the user typed back into the stored value. If any step throws, the empty
    ''' catch ends the method with DataSaved still False, so the next Enter tries again.
    ''' </summary>
    Private Sub SaveValue()

        Try

            If DataSaved = True Then
                Exit Sub
            End If


            Dim txt As String
            Dim k As Double, Num As Double

            ' For phase types the text is wrapped and rewritten first, so the parse below reads
            ' the wrapped text.
            If m_CtrlType = CTRL_TYPE.I_PHASE Or m_CtrlType = CTRL_TYPE.V_PHASE Then
                ' CHECK IF IT IS NEEDED TO CAST VALUE TO 360 (PHASE)
                Dim myval As Double = ourVal(txtMain.Text)
                myval = CastTo360(myval)
                txtMain.MT_WriteTextValue(myval)
            End If
            txt = txtMain.Text
            k = 1


            ' VERIFY IF THE UNIT OF MEASUREMENT HAS BEEN SETTED
            If Trim(m_TxtUnitsText) <> "" Then
                ' The unit is removed before the K test and the parse, so the parser sees only the
                ' number and an optional K.
                txt = txt.Replace(m_TxtUnitsText, "")
            End If

            ' A K anywhere in the text scales the parsed number by 1000. For example, a text
            ' parsed as 1.5 gives 1500. This test runs after the unit is removed, so a unit
            ' containing K does not scale the value.
            If txt.ToUpper.Contains("K") Then
                k = 1000
            End If

            Num = ourVal(txt)
            Num = (Num) * k

            ' CheckLimit is used here, not the clamping in MT_ModifyTxtValue, so its rule about
            ' zero limits applies to typed values.
            m_TxtValue = CheckLimit(Num)
            m_SourceValue = m_TxtValue
            txtMain.MT_WriteTextValue(m_TxtValue)
            ' Copies back whatever multiplier txtMain holds after writing, which also pushes it
            ' back into txtMain through the property setter.
            Me.PT_Multiplier = txtMain.Multiplier

            DataSaved = True

        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' A limit that is exactly zero is treated as not set. For example, with max 0, an input of 5
    ''' comes back as 5, while min 0 leaves -3 as -3. A nonzero limit clips as usual.
    ''' </summary>
    Private Function CheckLimit(ByVal val As Double) As Double
        Try

            If Me.PT_TxtMaxValue <> 0 Then
                If val > Me.PT_TxtMaxValue Then Return Me.PT_TxtMaxValue
            End If

            If Me.PT_TxtMinValue <> 0 Then
                If val < Me.PT_TxtMinValue Then Return Me.PT_TxtMinValue
            End If

            Return val

        Catch ex As Exception
        End Try
    End Function

    Private Sub txtMain_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMain.TextChanged
    End Sub

    Private Sub txtMain_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMain.Validated
    End Sub

#End Region

End Class

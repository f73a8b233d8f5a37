' Numeric text box that shows a value scaled by an SI prefix and followed by a unit of measure. A
' value enters through MT_WriteTextValue, which picks Multiplier from the value's size. It then
' goes to RefreshValue, which writes value / Multiplier with GetMultiplier's prefix letter and the
' unit. Each formatting property setter re-reads the shown text through WriteTextValue and writes
' it back the same way. OnKeyDown leaves copy/paste flags that OnKeyPress uses while filtering
' typed characters. The overrides raise the custom Event* events without calling the base methods.
Imports System.ComponentModel

Public Class MyTextbox
    Inherits TextBox

    ''' <summary>
    ''' Re-reads the shown text, keeping only digits, '-', ',' and '.'. The unit is dropped and the
    ''' prefix of the current multiplier is applied, so "1.50 kV" is read back as 1500.
    ''' </summary>
    Private Sub WriteTextValue()
        Dim NewValue As Double

        ' An empty box is read as 0 and then shown formatted, for example "0.00".
        If Text.Length = 0 Then
            NewValue = 0
        Else
            Dim _str As String
            Dim _substr As String = ""
            ' Keeping both ',' and '.' lets text formatted in a comma culture, such as "1,50 kV",
            ' be read back, because ourVal turns the first comma into '.'.
            For i As Integer = 0 To Text.Length - 1
                _str = Text.Substring(i, 1)
                If _str = "-" Or _str = "," Or _str = "." Or IsNumeric(_str) Then
                    _substr = _substr & _str
                End If
            Next
            NewValue = ourVal(_substr)
            ' Multiplier here is the one left by the previous write. When it is 1, GetMultiplier
            ' gives an empty prefix, the test only looks for a space, and the product leaves the
            ' value unchanged.
            If Text.Contains(" " & GetMultiplier(Multiplier)) Then NewValue = NewValue * Multiplier
        End If
        MT_WriteTextValue(NewValue)
    End Sub

    Public Sub MT_WriteTextValue(ByVal NewValue As Double)
        Dim isValidValue As Boolean
        Dim _MulAbs As Double
        ' The value is rejected only for NaN or an infinity; finite values of any size pass.
        isValidValue = Not Double.IsInfinity(NewValue) And
                          Not Double.IsNaN(NewValue) And
                          Not Double.IsNegativeInfinity(NewValue) And
                          Not Double.IsPositiveInfinity(NewValue)

        If isValidValue = True Then
            ' The prefix is chosen only when a unit is set. Without one, Multiplier keeps its old
            ' value, and RefreshValue ignores it.
            If m_UOM <> "" Then
                _MulAbs = Math.Abs(NewValue)
                ' The upper steps switch at 10^4, 10^7 and 10^10, so the scaled number is at least
                ' 10: 12000 becomes 12.00 with "k", and 10000 becomes 10.00 with "k". On the small
                ' side, 0.00005 falls in the 1e-7 step and is shown as 50.00 with "µ". Zero and
                ' values below 1e-16 use 1.
                If _MulAbs >= 10000000000.0 Then
                    Multiplier = 1000000000
                ElseIf _MulAbs >= 10000000 Then
                    Multiplier = 1000000
                ElseIf _MulAbs >= 10000 Then
                    Multiplier = 1000
                ElseIf _MulAbs >= 0.1 Then
                    Multiplier = 1
                ElseIf _MulAbs >= 0.0001 Then
                    Multiplier = 0.001
                ElseIf _MulAbs >= 0.0000001 Then
                    Multiplier = 0.000001
                ElseIf _MulAbs >= 0.0000000001 Then
                    Multiplier = 0.000000001
                ElseIf _MulAbs >= 0.0000000000001 Then
                    Multiplier = 0.000000000001
                ElseIf _MulAbs >= 0.0000000000000001 Then
                    Multiplier = 0.000000000000001
                Else
                    Multiplier = 1
                End If
            End If
            Me.RefreshValue(NewValue)
        Else
            ' A non-finite value is shown as a lone "-" instead of a number.
            Text = "-"
        End If

        ' EventValidated is raised on every call with Nothing as arguments, including each
        ' property change that goes through WriteTextValue.
        RaiseEvent EventValidated(Me, Nothing)
    End Sub

#Region "Declaratives"

#Region "Custom Events"
    ''' <summary>
    ''' These are raised by the overrides further down. The overrides do not call the base methods,
    ''' so handlers must use these events.
    ''' </summary>
    Public Event EventKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
    Public Event EventKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
    Public Event EventMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    Public Event EventValidated(ByVal sender As Object, ByVal e As EventArgs)
#End Region

#Region "Custom Properties"
#Region "Properties - Generals"

    ''' <summary>
    ''' Filled from the current culture in the constructor and compared with typed characters in
    ''' OnKeyPress.
    ''' </summary>
    Private m_NumberDecimalSeparator As String
    Private m_MinValue As Double = Double.MinValue
    Private m_MaxValue As Double = Double.MaxValue
    Private m_FormatPrecision As Integer = 2
    Private m_Precision As Integer = 2
    Private m_UOM As String = ""
    Dim m_ReadOnly As Boolean = False

#End Region
    ''' <summary>
    ''' Minimum value introduced in this textbox [Default: Double.MinValue].
    ''' </summary>
    ''' <remarks></remarks>
    <Category("Custom Property")>
    <Description("Minimum Value that the control can accept.")>
    Public Property PT_MinValue() As Double
        Get
            Return m_MinValue
        End Get
        Set(ByVal value As Double)
            ' Each limit is clamped against the other, so MinValue never ends above MaxValue.
            ' Setting one past the other makes them equal.
            If value > m_MaxValue Then value = m_MaxValue
            m_MinValue = value
            Me.WriteTextValue()
        End Set
    End Property

    ''' <summary>
    ''' Maximum value introduced in this textbox [Default: Double.MaxValue].
    ''' </summary>
    ''' <remarks></remarks>
    <Category("Custom Property")>
    <Description("Maximum Value that the control can accept.")>
    Public Property PT_MaxValue() As Double
        Get
            Return m_MaxValue
        End Get
        Set(ByVal value As Double)
            If value < m_MinValue Then value = m_MinValue
            m_MaxValue = value
            Me.WriteTextValue()
        End Set
    End Property

    ''' <summary>
    ''' Numero Decimali visibili [Default: 2].
    ''' Se pari a -1 verranno visualizzate tutte le cifre decimali comprese nella precision
    ''' </summary>
    ''' <remarks></remarks>
    <Category("Custom Property")>
    <Description("The number of digits shown in the decimal part. If -1 the control show as many digits has setted by using PT_Precision property [Default: 2].")>
    Public Property PT_FormatPrecision() As Integer
        Get
            Return m_FormatPrecision
        End Get
        Set(ByVal value As Integer)
            ' Values below -1 are stored as -1, which RefreshValue reads as "use default
            ' ToString".
            If value >= -1 Then
                m_FormatPrecision = value
            Else
                m_FormatPrecision = -1
            End If
            Me.WriteTextValue()
        End Set
    End Property

    ''' <summary>
    ''' Numero Decimali Introdotte [Default: 2].
    ''' </summary>
    ''' <remarks></remarks>
    <Category("Custom Property")>
    <Description("The number of digits accepted in the decimal part [Default: 2].")>
    Public Property PT_Precision() As Integer
        Get
            Return m_Precision
        End Get
        Set(ByVal value As Integer)
            ' Negative precision is stored as 0. The key filter in OnKeyPress only treats the
            ' decimal separator specially when precision is above 0.
            If value >= 0 Then
                m_Precision = value
            Else
                m_Precision = 0
            End If
            Me.WriteTextValue()
        End Set
    End Property

    ''' <summary>
    ''' Unità di Misura del valore scritto nella textbox [Default: String.Empty].
    ''' </summary>
    ''' <remarks></remarks>
    <Category("Custom Property")>
    <Description("A string rappresenting the unit of measure of the valued inserted in the control [Default Empty String].")>
    Public Property PT_UOM() As String
        Get
            Return m_UOM
        End Get
        Set(ByVal value As String)
            m_UOM = value
            Me.WriteTextValue()
        End Set
    End Property

    ''' <summary>
    ''' Se impostata a True ogni battitura della tastiera verrà scartata [Default: False].
    ''' </summary>
    ''' <remarks></remarks>
    <Category("Custom Property")>
    <Description("If setted to True every key press is discharged.")>
    Public Property PT_ReadOnly() As Boolean
        Get
            Return m_ReadOnly
        End Get
        Set(ByVal value As Boolean)
            ' Unlike the other setters, this one does not reformat the text. It only makes
            ' OnKeyPress mark every key handled.
            m_ReadOnly = value
        End Set
    End Property

#Region "Properties - Background"

#End Region

#End Region

#End Region

#Region "Properties"

    ''' <summary>
    ''' Set only by MT_WriteTextValue in this class. RefreshValue divides by it, and GetMultiplier
    ''' turns it into a prefix letter.
    ''' </summary>
    Private _Multiplier As Double = 1.0#
    Public Property Multiplier As Double
        Get
            Return _Multiplier
        End Get
        Set(ByVal value As Double)
            _Multiplier = value
        End Set
    End Property

    ''' <summary>
    ''' Set in OnKeyDown for Ctrl+C and Ctrl+V and read in the following OnKeyPress, so those
    ''' keystrokes skip the character filter.
    ''' </summary>
    Private _Copy As Boolean
    Private _Paste As Boolean

#End Region

    Public Sub New()
        MyBase.New()
        Me.m_NumberDecimalSeparator = System.Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator
    End Sub

#Region "Overrides"

    Protected Overrides Function ProcessCmdKey(ByRef m As System.Windows.Forms.Message, ByVal k As System.Windows.Forms.Keys) As Boolean
        ' 256 is the Windows WM_KEYDOWN message. Enter queues a TAB so focus moves on, and the key
        ' is still passed to the base, even when SendKeys throws.
        If (m.Msg = 256) And (k = Keys.Enter) Then
            Try
                SendKeys.Send("{TAB}")
                Return MyBase.ProcessCmdKey(m, k) '  sostituisce enter con il tab in tutti i TextBox
            Catch
                Return MyBase.ProcessCmdKey(m, k) '  sostituisce enter con il tab in tutti i TextBox
            End Try
        Else
            Return MyBase.ProcessCmdKey(m, k)
        End If
    End Function

    Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
        ' PageUp, PageDown, Up, Down and Enter are marked handled and reported only through
        ' EventKeyDown.
        If ((e.KeyValue = Keys.PageUp) Or (e.KeyValue = Keys.PageDown) Or (e.KeyValue = Keys.Up) Or (e.KeyValue = Keys.Down)) Or
            (e.KeyCode = Keys.Enter) Then
            e.Handled = True
            RaiseEvent EventKeyDown(Me, e)
        Else

            _Copy = False
            _Paste = False

            ' Both flags are reset on every other key, so they describe only the most recent key
            ' down.
            If e.Control And e.KeyCode = Keys.C Then _Copy = True

            If e.Control And e.KeyCode = Keys.V Then _Paste = True

            If _Paste Then
                ' A paste with text on the clipboard is marked handled before it is reported
                ' through EventKeyDown.
                If Windows.Forms.Clipboard.GetDataObject().GetDataPresent(DataFormats.Text) Then
                    e.Handled = True
                    RaiseEvent EventKeyDown(Me, e)
                    Exit Sub
                End If
            End If

            RaiseEvent EventKeyDown(Me, e)

        End If
    End Sub

    Protected Overrides Sub OnKeyPress(ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If m_ReadOnly Then
            e.Handled = True
            Exit Sub
        End If

        If _Copy Or _Paste Then Exit Sub


        ' New line January 26 Added to handle CTRL+A
        Dim selStart As Integer = Me.SelectionStart
        Dim selLength As Integer = Me.SelectionLength

        ' End of New line

        Dim temp As String

        ' Backspace and Ctrl+C leave early with Handled still False, so they reach the text box
        ' without raising EventKeyPress.
        If e.KeyChar = ControlChars.Back Or e.KeyChar = ChrW(3) Then 'backspace and CTRL+C
            Exit Sub
        End If

        Dim location As Integer

        location = Me.Text.IndexOf("-")

        ' A leading '-' typed at position 0, with no sign yet, is let through early only when
        ' MinValue is negative. Otherwise it falls through to EventKeyPress.
        If e.KeyChar = "-" And selStart = 0 And location = -1 Then
            If m_MinValue < 0 Then
                Exit Sub
            End If
        End If
        ' With a sign already present and the caret before it, the caret moves past the '-' unless
        ' the whole text is selected. Typing 3 at the start of "-5" therefore gives "-35".
        If Mid(Me.Text, 1, 1) = "-" And selStart = 0 And e.KeyChar <> "-" Then
            If selLength <> Me.Text.Length Then
                selStart = 1
                Me.SelectionStart = selStart
            End If
        End If

        location = Me.Text.IndexOf(m_NumberDecimalSeparator)

        ' The first decimal separator is let through early when decimals are allowed. A second one
        ' falls through to EventKeyPress.
        If e.KeyChar = CChar(m_NumberDecimalSeparator) Then
            If m_Precision > 0 Then
                If location = -1 Then Exit Sub
            End If
        End If

        ' In comma cultures a typed '.' is treated like the separator. In '.' cultures a ','
        ' already in the text counts as the separator.
        If m_NumberDecimalSeparator = "," Then
            location = Me.Text.IndexOf(".")
            If e.KeyChar = "." Then
                If m_Precision > 0 Then
                    If location = -1 Then Exit Sub
                End If
            End If
        End If

        location = Me.Text.IndexOf(m_NumberDecimalSeparator)

        If location = -1 And m_NumberDecimalSeparator = "." Then
            location = Me.Text.IndexOf(",")
        End If

        If Char.IsNumber(e.KeyChar) Then
            ' After the separator, a digit is let through early while the decimals before the
            ' caret stay within PT_Precision. With text "1.2" and the caret at 3: 3 - 1 - 0 = 2 ≤
            ' 2, so it passes. With text "1.25" and the caret at 4, the result is 3, so it goes on
            ' to EventKeyPress.
            If m_Precision > 0 And location > -1 And selStart > (location - Me.SelectionLength) Then
                If (Me.Text.Substring(0, selStart).Length - location - Me.SelectionLength) <= m_Precision Then
                    Exit Sub
                End If
            Else
                If Me.SelectionLength = 0 Then
                    If selStart = 0 Then
                        temp = e.KeyChar & Me.Text
                    Else
                        temp = Me.Text.Substring(0, selStart) & e.KeyChar
                    End If
                    If Me.Text.Length > selStart Then temp = temp & Me.Text.Substring(selStart, Me.Text.Length - selStart)
                Else
                    temp = e.KeyChar
                End If
                Exit Sub
            End If
        End If

        'and there is not enter
        If e.KeyChar = vbCr Then
        End If

        ' Every character not let through above reaches subscribers with Handled = False, so a
        ' handler decides whether it is accepted.
        e.Handled = False
        RaiseEvent EventKeyPress(Me, e)
    End Sub

    Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
        RaiseEvent EventMouseDown(Me, e)
    End Sub

    Protected Overrides Sub OnValidated(ByVal e As System.EventArgs)
        RaiseEvent EventValidated(Me, e)
    End Sub

#End Region

#Region "Methods"

    Public Function GetMultiplier(ByVal mult As Double) As String
        ' The match is exact, so it relies on Multiplier holding the same literals
        ' MT_WriteTextValue assigns. Any other value gives the text "1".
        Select Case mult
            Case 1000000000 '1000 mega
                Return "G"
            Case 1000000 '1000 kilo
                Return "M"
            Case 1000 'chilo
                Return "k"
            Case 1 'unitario
                Return ""
            Case 0.001 ' milli
                Return "m"
            Case 0.000001 ' micro
                Return "µ"
            Case 0.000000001 ' nano
                Return "n"
            Case 0.000000000001 ' pico
                Return "p"
            Case 0.000000000000001 ' femto
                Return "f"
            Case Else
                Return 1
        End Select
    End Function

    Public Sub RefreshValue(ByVal NewValue As Double)
        Try
            Dim _FrStr As String
            ' FormatPrecision -1 uses ToString with no pattern, showing all digits in the current
            ' culture.
            If m_FormatPrecision = -1 Then
                If m_UOM <> "" Then
                    Me.Text = (NewValue / Multiplier).ToString & " " & GetMultiplier(Multiplier) & m_UOM
                Else
                    Me.Text = NewValue.ToString
                End If
            Else
                If m_FormatPrecision = 0 Then
                    _FrStr = "0"
                Else
                    ' Builds a pattern with one zero per decimal: FormatPrecision 3 gives "0.000".
                    ' With that pattern, 1500 with Multiplier 1000 and unit "V" is shown as "1.500
                    ' kV", using the culture's separator.
                    _FrStr = "0."
                    For i As Integer = 0 To m_FormatPrecision - 1
                        _FrStr = _FrStr + "0"
                    Next
                End If
                If m_UOM <> "" Then
                    Me.Text = (NewValue / Multiplier).ToString(_FrStr) & " " & GetMultiplier(Multiplier) & m_UOM
                Else
                    Me.Text = NewValue.ToString(_FrStr)
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

#End Region

End Class

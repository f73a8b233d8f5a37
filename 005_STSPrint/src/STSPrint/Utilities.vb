' Shared helpers for a Windows Forms program: an error dialog that names the failing procedure
' from a name stack, a message-pumping delay, SQL literal builders, decimal-comma handling, path
' splitting, colour, angle, temperature and array math, recursive control enabling, and
' engineering-prefix formatting. Procedures push their name on gcNomProc when they start and pop
' it on every exit, so GestError can show the current procedure and its caller. IsValidDate
' follows this pattern, with an On Error handler that branches on the GestError code. gcNomProc
' must hold a Collection before GestError or IsValidDate run, since neither creates it.
' FormatValue and SetTextBoxValue pick the same prefix by magnitude through GetMultiplier.
Option Compare Text
Option Explicit On

Imports PELRORIX.MDGlobalization
Imports PELRORIX.MDConnection
Imports PELRORIX.MDDebug
Imports PELRORIX.MDMain
Imports Ext_Controls
Imports System.Windows.Forms

Namespace STSPrint
Public Module Utilities

  Public Enum MULTIPLIER_
    GIGA_
    MEGA_
    KILO_
    UNIT_
    MILLI_
    MICRO_
    NANO_
    PICO_
    FEMTO_
  End Enum

  ''' <summary>
  ''' Read by GenerateDelay only when its TestStop argument is True; because that loop pumps
  ''' messages, an event handler can set this to True and end the wait early.
  ''' </summary>
  Public StopTest As Boolean

  ''' <summary>
  ''' One-based Collection used as a stack of procedure names: the last item is the running
  ''' procedure and the one before it is its caller.
  ''' </summary>
  Public gcNomProc As Collection
  '------------------------------------------------------
  Public nGestError As Integer
  ''' <summary>
  ''' The ERR_ codes map the dialog buttons Abort, Retry, Ignore and Cancel to 0..3.
  ''' </summary>
  Public Const ERR_ABORT As Integer = 0
  Public Const ERR_RETRY As Integer = 1
  Public Const ERR_IGNORE As Integer = 2
  Public Const ERR_CANCEL As Integer = 3
  '------------------------------------------------------

  Public Function GestError(Optional ByVal bNotIgnore As Boolean = False) As Integer
    Const MsgTitle As String = "PADS"
    Dim mypath As String

    mypath = "The following error occured :" & vbCrLf
    mypath = mypath & "Error n. " & CStr(Err.Number) & ", " & Err.Description

    If gcNomProc.Count > 0 Then
      mypath = mypath & (vbCrLf & vbCrLf & "Procedure: " & gcNomProc(gcNomProc.Count))
      If gcNomProc.Count > 1 Then
        mypath = mypath & (vbCrLf & vbCrLf & "Called by: " & gcNomProc(gcNomProc.Count - 1))
      End If
    End If

    ' The error details are already captured in the text, so Err is reset before the modal dialog.
    Err.Clear()

    Dim ris As DialogResult
    If bNotIgnore Then
      ris = MessageBox.Show(mypath, MsgTitle, MessageBoxButtons.RetryCancel, MessageBoxIcon.Exclamation)
    Else
      ris = MessageBox.Show(mypath, MsgTitle, MessageBoxButtons.AbortRetryIgnore, MessageBoxIcon.Exclamation)
    End If
    ' Any other dialog result leaves the Integer result at its default 0, which equals ERR_ABORT.
    Select Case ris
      Case DialogResult.Abort
        GestError = ERR_ABORT
      Case DialogResult.Retry
        GestError = ERR_RETRY
      Case DialogResult.Ignore
        GestError = ERR_IGNORE
      Case DialogResult.Cancel
        GestError = ERR_CANCEL
    End Select
  End Function

  ''' <summary>
  ''' Waits DelayTime milliseconds while calling DoEvents so the UI keeps responding. With a start
  ''' TickCount of 5000 and a DelayTime of 200, it loops until TickCount reaches 5200. A DelayTime
  ''' of zero or less returns at once.
  ''' </summary>
  Public Sub GenerateDelay(ByVal DelayTime As Integer, ByVal TestStop As Boolean)

    Dim StartTickingTime As Integer
    StartTickingTime = Environment.TickCount
    Do While StartTickingTime + DelayTime > Environment.TickCount
      Application.DoEvents()
      If TestStop = True Then
        If StopTest = True Then
          Exit Do
        End If
      End If
    Loop

  End Sub

  ''' <summary>
  ''' Appends a backslash in place, so "C:\Temp" becomes "C:\Temp\". An empty string stays empty
  ''' rather than turning into a bare root separator.
  ''' </summary>
  Public Sub AddDirSep(ByRef MyString As String)
    If MyString.Length > 0 Then
      If Not MyString.EndsWith("\") Then
        MyString &= "\"
      End If
    End If
  End Sub

  ''' <summary>
  ''' DBNull and Nothing give 0. Any other value goes through ourVal as text, so "3,5" gives 3.5.
  ''' </summary>
  Public Function ConvNullDbl(ByVal vIn As Object) As Double
    If IsDBNull(vIn) = True Or vIn Is Nothing Then
      ConvNullDbl = 0
    Else
      ConvNullDbl = ourVal(CType(vIn, String))
    End If
  End Function

  Public Function ConvNullStr(ByVal vIn As Object) As String
    ' OrElse ensures the comparison with an empty string only runs after the null checks pass, so
    ' DBNull, Nothing and "" all give "".
    If IsDBNull(vIn) = True OrElse vIn Is Nothing OrElse vIn = String.Empty Then
      ConvNullStr = ""
    Else
      ConvNullStr = CType(vIn, String)
    End If
  End Function

  ''' <summary>
  ''' Builds "yyyy-MM-dd HH:mm:ss" field by field, independent of the current culture, and without
  ''' quotes; anything IsDate rejects gives the bare SQL keyword Null.
  ''' </summary>
  Public Function ConvDataOraSQL(ByVal vIn As Object) As String
    Dim mdate As Date
    If IsDate(vIn) Then
      mdate = CType(vIn, Date)
    Else
      Return "Null"
    End If
    Return Format(Year(mdate), "0000") & "-" & Format(Month(mdate), "00") & "-" & Format(Microsoft.VisualBasic.DateAndTime.Day(mdate), "00") & " " & Format(Hour(mdate), "00") & ":" & Format(Minute(mdate), "00") & ":" & Format(Second(mdate), "00")
  End Function

  Public Function ConvDblSQL(ByVal dNum As Double) As String
    Dim sNum As String
    sNum = CStr(dNum)
    ' CStr follows the current culture, so a comma decimal mark is swapped for a dot: "1234,5"
    ' becomes "1234.5". Only the first comma is replaced.
    If InStr(sNum, ",") > 0 Then
      ConvDblSQL = Left(sNum, Microsoft.VisualBasic.InStr(sNum, ",") - 1) & "." & Right(sNum, Len(sNum) - Microsoft.VisualBasic.InStr(sNum, ","))
    Else
      ConvDblSQL = sNum
    End If
  End Function

  ''' <summary>
  ''' Empty text becomes the SQL keyword Null; otherwise the text is wrapped in single quotes with
  ''' inner quotes doubled, so it's becomes 'it''s'.
  ''' </summary>
  Public Function ConvStrSQL(ByVal strIn As String) As String
    If strIn = "" Or strIn = String.Empty Then
      ConvStrSQL = "Null"
    Else
      ConvStrSQL = "'" & Replace(strIn, "'", "''") & "'"
    End If
  End Function

  ''' <summary>
  ''' Returning -1 for Nothing lets a loop For i = 0 To UboundArray(a) run zero times; _Index picks
  ''' the dimension.
  ''' </summary>
  Public Function UboundArray(ByVal arrIn As Array, Optional ByVal _Index As Integer = 0) As Integer
    If arrIn Is Nothing Then
      Return -1
    Else
      Return arrIn.GetUpperBound(_Index)
    End If
  End Function

  ''' <summary>
  ''' Val only understands a dot as the decimal mark, so the first comma is replaced first: "12,5 V"
  ''' gives 12.5. Val stops at the first character it cannot read and gives 0 for text with no
  ''' leading number.
  ''' </summary>
  Public Function ourVal(ByVal vString As String) As Double
    Dim xPos As Integer

    xPos = InStr(1, vString, ",")

    If xPos > 0 Then
      Mid$(vString, xPos, 1) = "."
      ourVal = Val(vString)
    Else
      ourVal = Val(vString)
    End If

  End Function

  ''' <summary>
  ''' The reverse of ourVal for a Single: a culture comma in CStr output is turned into a dot, so
  ''' the text always uses a dot.
  ''' </summary>
  Public Function ourStr(ByVal vNumber As Single) As String
    Dim ris As String
    Dim xPos As Integer
    ris = CStr(vNumber)
    xPos = InStr(1, ris, ",")

    If xPos > 0 Then
      Mid$(ris, xPos, 1) = "."
    End If
    ourStr = ris
  End Function

  ''' <summary>
  ''' The result has no trailing separator ("\" or "/"). A name without one, or an exception, gives an empty
  ''' string.
  ''' </summary>
  Public Function GetFilePath(ByVal FileName As String) As String
    Try
      Dim pos As Integer
      ' Both separators count, so "a/b\c.txt" yields "a/b".
      pos = FileName.LastIndexOfAny({"\"c, "/"c})
      If pos >= 0 Then
        GetFilePath = FileName.Substring(0, pos)
      Else
        GetFilePath = String.Empty
      End If
    Catch
      GetFilePath = String.Empty
    End Try
  End Function

  ''' <summary>
  ''' Returns the last path component without its extension, cutting at the last dot:
  ''' "C:\dir\report.v2.txt" gives "report.v2" and ".cfg" gives "". Nothing ends in the Catch and
  ''' gives "".
  ''' </summary>
  Public Function GetFileName(ByVal FileName As String) As String
    Dim pos As Integer
    Dim res As String
    Try
      pos = FileName.LastIndexOfAny({"\"c, "/"c})
      If pos >= 0 Then
        res = FileName.Substring(pos + 1, FileName.Length - pos - 1)
      Else
        res = FileName
      End If
      pos = res.LastIndexOf(".")
      If pos >= 0 Then
        res = res.Substring(0, pos)
      End If
    Catch
      Return String.Empty
    End Try
    Return res
  End Function

  Public Function GetExtension(ByVal FileName As String) As String
    Dim pos As Integer
    Dim name As String = ""
    Try
      ' With no dot pos is -1, so the whole name comes back ("README" gives "README"). "a.txt"
      ' gives "txt" and "a." gives "".
      pos = FileName.LastIndexOf(".")
      If FileName.Length > pos - 1 Then
        name = FileName.Substring(pos + 1, FileName.Length - pos - 1)
      End If
    Catch
      Return ""
    End Try
    Return name
  End Function

  ''' <summary>
  ''' Splits on a single-character separator, converts each piece with CInt and trims arrValues to
  ''' the count: "1;2;3" gives {1, 2, 3} and True. An empty piece such as in "1;;2", non-numeric
  ''' text, or more than 1001 values throws and returns False. Empty input gives an empty array and
  ''' True.
  ''' </summary>
  Public Function ExtractValuesFromString(ByVal strInput As String, ByRef arrValues() As Integer, ByVal strSeparator As String) As Boolean
    Dim i As Integer, nIndex As Integer
    Dim strTmp As String = ""
    ReDim arrValues(1000)
    nIndex = 0
    Dim strExtract As String = strInput
    Try
      For i = 1 To Len(strInput)
        ' Option Compare Text makes this character comparison case-insensitive.
        If Mid$(strExtract, i, 1) = strSeparator Then
          arrValues(nIndex) = CInt(strTmp)
          strTmp = ""
          nIndex = nIndex + 1
        Else
          strTmp = strTmp & Mid$(strExtract, i, 1)
        End If
      Next
      ' Adds the last piece after the final separator; a trailing separator as in "1;2;" leaves
      ' strTmp empty, so nothing extra is added.
      If strTmp <> "" Then
        arrValues(nIndex) = CInt(strTmp)
        strTmp = ""
        nIndex = nIndex + 1
      End If
      ReDim Preserve arrValues(nIndex - 1)
      Return True
    Catch ex As Exception
      Return False
    End Try
  End Function

  ''' <summary>
  ''' Expects exactly three comma-separated parts "R,G,B" and sets alpha to 255. The spaces that
  ''' ColorToString puts after each comma still convert with CInt, so its output reads back. Any
  ''' other part count returns False and leaves Colour unchanged.
  ''' </summary>
  Public Function StringToColor(ByVal strColor As String, ByRef Colour As Color) As Boolean
    Dim mylist As String = strColor
    Dim list As String() = mylist.Split(New Char() {","c})
    If list.GetUpperBound(0) <> 2 Then Return False
    Colour = Color.FromArgb(255, CInt(list(0)), CInt(list(1)), CInt(list(2)))
    Return True
  End Function

  ''' <summary>
  ''' Writes "R, G, B" with a comma and space between the parts; alpha is dropped.
  ''' </summary>
  Public Function ColorToString(ByVal Colour As Color) As String
    If IsNothing(Colour) Then Return String.Empty
    Dim strColor As String
    strColor = Colour.R.ToString
    strColor &= ", "
    strColor &= Colour.G.ToString
    strColor &= ", "
    strColor &= Colour.B.ToString
    Return strColor
  End Function

  ''' <summary>
  ''' Brings the angle into [-360, 360) keeping its sign and rounds to 3 decimals: 725 gives 5, and
  ''' -725 gives -5.
  ''' </summary>
  Public Function CastTo360(ByVal MyAngle As Double) As Double
    Do While MyAngle >= 360
      MyAngle -= 360
    Loop
    Do While MyAngle < -360
      MyAngle += 360
    Loop

    Return Math.Round(MyAngle, 3)

  End Function

  ''' <summary>
  ''' Wraps into [-180, 180): 190 gives -170, -190 gives 170 and exactly 180 gives -180.
  ''' </summary>
  Public Function CastTo180(ByVal MyAngle As Double) As Double
    Do While MyAngle >= 180
      MyAngle -= 360
    Loop
    Do While MyAngle < -180
      MyAngle += 360
    Loop

    Return Math.Round(MyAngle, 3)

  End Function

  ''' <summary>
  ''' Rounds to the nearest multiple of Significance. Math.Round uses banker's rounding on halves,
  ''' so 7.5 at 5 gives 10, and 12.5 at 5 also gives 10 (2.5 rounds to 2). A zero Significance
  ''' returns the input to avoid dividing by zero.
  ''' </summary>
  Public Function RoundToSignificance(ByVal NumberIn As Double, ByVal Significance As Double) As Double

    If Significance = 0 Then Return NumberIn

    Dim myNum As Double = NumberIn / Significance
    myNum = Math.Round(myNum, 0)
    Return myNum * Significance

  End Function
  ''' <summary>
  ''' An empty array returns Double.MaxValue; GetMaxArrayValue below likewise returns
  ''' Double.MinValue.
  ''' </summary>
  Public Function GetMinArrayValue(ByVal ArrIn As Double()) As Double

    Dim myMin As Double = Double.MaxValue

    For I As Integer = 0 To ArrIn.GetUpperBound(0)
      myMin = Math.Min(myMin, ArrIn(I))
    Next

    Return myMin
  End Function

  Public Function GetMaxArrayValue(ByVal ArrIn As Double()) As Double

    Dim myMax As Double = Double.MinValue

    For I As Integer = 0 To ArrIn.GetUpperBound(0)
      myMax = Math.Max(myMax, ArrIn(I))
    Next

    Return myMax
  End Function

  ''' <summary>
  ''' 100 °C gives 212 °F; FahrenheitToCelsius reverses it, each rounded to Digits decimals.
  ''' </summary>
  Public Function CelsiusToFahrenheit(ByVal MyTemp As Double, Optional ByVal Digits As Integer = 3) As Double
    Return Math.Round(MyTemp * 1.8 + 32, Digits)
  End Function

  Public Function FahrenheitToCelsius(ByVal MyTemp As Double, Optional ByVal Digits As Integer = 3) As Double
    Return Math.Round((MyTemp - 32) / 1.8, Digits)
  End Function

  ''' <summary>
  ''' Recurses through GroupBox, TabControl, TabPage and non-empty Panel containers without changing
  ''' the containers' own Enabled state. Text boxes are set read-only instead of disabled. Only an
  ''' empty Panel is disabled itself, and control types not listed, such as labels, are left as they
  ''' are.
  ''' </summary>
  Public Sub EnableControls(ByVal MyParentCtl As Control, ByVal _Enabled As Boolean)
    '
    ' Questa Routine può accendere o spegnere tutti i Controls.
    ' Nel caso di Ext_Textbox trasforma in TextbBox Disable
    '
    Dim MyChildCtl As Control

    For Each MyChildCtl In MyParentCtl.Controls
      If TypeOf MyChildCtl Is System.Windows.Forms.TextBox Then
        CType(MyChildCtl, System.Windows.Forms.TextBox).ReadOnly = Not _Enabled

      ElseIf TypeOf MyChildCtl Is Ext_Controls.Ext_Textbox Then
        CType(MyChildCtl, Ext_Controls.Ext_Textbox).PT_TxtReadOnly = Not _Enabled

      ElseIf TypeOf MyChildCtl Is CheckBox Then
        CType(MyChildCtl, CheckBox).Enabled = _Enabled

      ElseIf TypeOf MyChildCtl Is RadioButton Then
        CType(MyChildCtl, RadioButton).Enabled = _Enabled

      ElseIf TypeOf MyChildCtl Is ComboBox Then
        CType(MyChildCtl, ComboBox).Enabled = _Enabled

      ElseIf TypeOf MyChildCtl Is GroupBox Then
        EnableControls(MyChildCtl, _Enabled)

      ElseIf TypeOf MyChildCtl Is Button Then
        CType(MyChildCtl, Button).Enabled = _Enabled

      ElseIf TypeOf MyChildCtl Is TabControl Then
        EnableControls(MyChildCtl, _Enabled)

      ElseIf TypeOf MyChildCtl Is System.Windows.Forms.TabPage Then
        EnableControls(MyChildCtl, _Enabled)

      ElseIf TypeOf MyChildCtl Is Panel Then
        If MyChildCtl.Controls.Count > 0 Then
          EnableControls(MyChildCtl, _Enabled)
        Else
          CType(MyChildCtl, Panel).Enabled = _Enabled
        End If
      End If
    Next

  End Sub

  ' If ApplyMultiplier = False, then the multiplier is always 1
  ' If ApplyMultiplier = True the multiplier is applied automatically
  '
  Public Function FormatValue(ByVal MyValue As Double, ByVal MyUOM As String,
                              Optional ByVal MyPrecision As Integer = 3,
                              Optional ByVal ApplyMultiplier As Boolean = True) As String

    ' Infinite and NaN values are shown as "-" instead of a number.
    If Double.IsInfinity(MyValue) Then Return "-"
    If Double.IsNegativeInfinity(MyValue) Then Return "-"
    If Double.IsPositiveInfinity(MyValue) Then Return "-"
    If Double.IsNaN(MyValue) Then Return "-"

    Dim strNumber As String
    Dim strFormat As String

    Dim newMult As MULTIPLIER_

    If ApplyMultiplier Then
      ' The prefix changes at 10,000 rather than 1,000, so 5000 with "V" shows "5000.000 V" and
      ' 25000 shows "25.000 kV". Values from 0.1 stay in units, 0.05 shows "50.000 mV", and zero
      ' falls to Case Else as units.
      Select Case Math.Abs(MyValue)
        Case Is >= 10000000000.0 : newMult = MULTIPLIER_.GIGA_
        Case Is >= 10000000 : newMult = MULTIPLIER_.MEGA_
        Case Is >= 10000 : newMult = MULTIPLIER_.KILO_
        Case Is >= 0.1 : newMult = MULTIPLIER_.UNIT_
        Case Is >= 0.0001 : newMult = MULTIPLIER_.MILLI_
        Case Is >= 0.0000001 : newMult = MULTIPLIER_.MICRO_
        Case Is >= 0.0000000001 : newMult = MULTIPLIER_.NANO_
        Case Is >= 0.0000000000001 : newMult = MULTIPLIER_.PICO_
        Case Is >= 0.0000000000000001 : newMult = MULTIPLIER_.FEMTO_
        Case Else : newMult = MULTIPLIER_.UNIT_
      End Select
    Else
      newMult = MULTIPLIER_.UNIT_
    End If

    ' Set format type
    strFormat = "0"

    ' Set decimal format
    If MyPrecision > 0 Then
      strFormat &= "."
      ' Each pass adds one digit place, so MyPrecision 3 builds "0.000". With 0 or less the
      ' pattern stays "0" and the number is rounded to an integer. Format$ uses the current
      ' culture's decimal mark.
      For i As Integer = 0 To MyPrecision - 1
        strFormat &= "0"
      Next
    End If

    ' Extract string number
    strNumber = Format$(MyValue / GetMultiplier(newMult), strFormat)

    ' The space is added only when the unit has visible text. The prefix goes directly before the
    ' unit, so an empty MyUOM also drops the prefix.
    If MyUOM <> "" Then
      ' Add UOM
      If Trim$(MyUOM) <> "" Then
        strNumber &= " "
      End If
      strNumber = strNumber & GetMultiplierUM(newMult) & MyUOM
    End If

    ' Return Value
    Return strNumber

  End Function

  ''' <summary>
  ''' Uses the short date and time patterns held by MDGlobalization, joined by a space; input that
  ''' IsDate rejects gives "".
  ''' </summary>
  Public Function FormatDateTime(ByVal vIn As Object) As String

    Dim MyDate As Date
    If IsDate(vIn) Then
      MyDate = CType(vIn, Date)
    Else
      Return ""
    End If

    Dim _format As String = MDGlobalization.ShortDatePattern & " " & MDGlobalization.ShortTimePattern

    Return Format$(MyDate, _format)

  End Function

  ''' <summary>
  ''' Chooses the prefix exactly as FormatValue does, but gives the Ext_Textbox the raw value and
  ''' the multiplier factor instead of formatted text. An empty MyUOM leaves the box's current unit
  ''' text in place.
  ''' </summary>
  Public Sub SetTextBoxValue(ByRef MyTextbox As Ext_Textbox,
                             ByVal MyValue As Double, Optional ByVal MyUOM As String = "",
                             Optional ByVal ApplyMultiplier As Boolean = True)

    Dim newMult As MULTIPLIER_

    If ApplyMultiplier Then
      Select Case Math.Abs(MyValue)
        Case Is >= 10000000000.0 : newMult = MULTIPLIER_.GIGA_
        Case Is >= 10000000 : newMult = MULTIPLIER_.MEGA_
        Case Is >= 10000 : newMult = MULTIPLIER_.KILO_
        Case Is >= 0.1 : newMult = MULTIPLIER_.UNIT_
        Case Is >= 0.0001 : newMult = MULTIPLIER_.MILLI_
        Case Is >= 0.0000001 : newMult = MULTIPLIER_.MICRO_
        Case Is >= 0.0000000001 : newMult = MULTIPLIER_.NANO_
        Case Is >= 0.0000000000001 : newMult = MULTIPLIER_.PICO_
        Case Is >= 0.0000000000000001 : newMult = MULTIPLIER_.FEMTO_
        Case Else : newMult = MULTIPLIER_.UNIT_
      End Select
    Else
      newMult = MULTIPLIER_.UNIT_
    End If

    MyTextbox.PT_TxtValue = MyValue
    MyTextbox.PT_Multiplier = GetMultiplier(newMult)
    If MyUOM <> "" Then
      MyTextbox.PT_TxtUnitsText = MyUOM
    End If

  End Sub

  Public Function GetMultiplier(ByVal mult As MULTIPLIER_) As Double
    '
    ' Get multiplier
    '

    Select Case mult
      ' FormatValue divides by this factor; a value outside the enum falls to Case Else and uses
      ' 1.
      Case MULTIPLIER_.GIGA_ : Return 1000000000
      Case MULTIPLIER_.MEGA_ : Return 1000000
      Case MULTIPLIER_.KILO_ : Return 1000
      Case MULTIPLIER_.UNIT_ : Return 1
      Case MULTIPLIER_.MILLI_ : Return 1 / 1000
      Case MULTIPLIER_.MICRO_ : Return 1 / 1000000
      Case MULTIPLIER_.NANO_ : Return 1 / 1000000000
      Case MULTIPLIER_.PICO_ : Return 1 / 1000000000000
      Case MULTIPLIER_.FEMTO_ : Return 1 / 1000000000000000
      Case Else : Return 1
    End Select

  End Function

  Public Function GetMultiplierUM(ByVal mult As MULTIPLIER_) As String
    '
    ' Get multiplier UM
    '

    Select Case mult
      ' Prefix letters match GetMultiplier case by case, with a lowercase "k" for kilo and "µ" for
      ' micro.
      Case MULTIPLIER_.GIGA_ : Return "G"
      Case MULTIPLIER_.MEGA_ : Return "M"
      Case MULTIPLIER_.KILO_ : Return "k"
      Case MULTIPLIER_.UNIT_ : Return ""
      Case MULTIPLIER_.MILLI_ : Return "m"
      Case MULTIPLIER_.MICRO_ : Return "µ"
      Case MULTIPLIER_.NANO_ : Return "n"
      Case MULTIPLIER_.PICO_ : Return "p"
      Case MULTIPLIER_.FEMTO_ : Return "f"
      Case Else : Return ""
    End Select

  End Function

  ''' <summary>
  ''' Checks date-time parts given as text and normalises the ByRef ones for the caller:
  ''' three-letter month names become numbers, two-digit years get 2000 added, and minute or second
  ''' "60" becomes "0". With "21", "Feb" and day "29", the year becomes "2021" and the month "2",
  ''' and the day fails because February 2021 has 28 days.
  ''' </summary>
  Public Function IsValidDate(ByRef MyYear As String, ByRef MyMonth As String, ByVal MyDay As String, ByVal MyHour As String, ByRef MyMinute As String, ByRef MySecond As String) As Boolean
    Dim nYear As Integer

    ' The name is pushed so GestError can report this procedure; a runtime error such as a CInt
    ' overflow on a huge number jumps to PadsError.
    gcNomProc.Add("Utilities:IsValidDate")
    On Error GoTo PadsError

    IsValidDate = False

    If Not IsNumeric(MyMonth) Then
      ' A non-numeric month that is not one of these names becomes "1", so it passes as January
      ' rather than failing.
      Select Case MyMonth.ToUpper
        Case "JAN" : MyMonth = "1"
        Case "FEB" : MyMonth = "2"
        Case "MAR" : MyMonth = "3"
        Case "APR" : MyMonth = "4"
        Case "MAY" : MyMonth = "5"
        Case "JUN" : MyMonth = "6"
        Case "JUL" : MyMonth = "7"
        Case "AUG" : MyMonth = "8"
        Case "SEP" : MyMonth = "9"
        Case "OCT" : MyMonth = "10"
        Case "NOV" : MyMonth = "11"
        Case "DEC" : MyMonth = "12"
        Case Else : MyMonth = "1"
      End Select
    End If

    If Not IsNumeric(MyYear) Then
      GoTo End_
    End If

    If Not IsNumeric(MyMonth) Then
      GoTo End_
    End If

    If Not IsNumeric(MyDay) Then
      GoTo End_
    End If

    If Not IsNumeric(MyHour) Then
      GoTo End_
    End If

    If Not IsNumeric(MyMinute) Then
      GoTo End_
    End If

    If (CInt(MyMonth) < 1) OrElse (CInt(MyMonth) > 12) OrElse (CInt(MyDay) < 1) OrElse (CInt(MyDay) > 31) Then
      GoTo End_
    End If

    ' Years below 100 are taken as 2000 plus the value, so "99" becomes "2099" and is written back
    ' to the caller.
    If CInt(MyYear) < 100 Then
      nYear = CInt(MyYear) + 2000
      MyYear = CStr(nYear)
    Else
      nYear = CInt(MyYear)
    End If

    ' DaysInMonth uses the normalised year, so day 29 of month 2 passes only in leap years.
    If (CInt(MyDay) > DateTime.DaysInMonth(nYear, CInt(MyMonth))) OrElse (CInt(MyHour) < 0) OrElse (CInt(MyHour) > 23) Then
      GoTo End_
    End If

    If MyMinute = "60" Then MyMinute = "0"
    If (CInt(MyMinute) < 0) OrElse (CInt(MyMinute) > 59) Then
      GoTo End_
    End If

    If MySecond = "60" Then MySecond = "0"
    ' OrElse keeps CInt from running on a non-numeric MySecond.
    If (Not IsNumeric(MySecond)) OrElse (CInt(MySecond) < 0) OrElse (CInt(MySecond) > 59) Then
      GoTo End_
    End If

    IsValidDate = True

    GoTo End_

' Retry reruns the failing statement and Ignore continues after it. Abort and Cancel fall through
' to End_ with the result still False.
PadsError:
    nGestError = GestError(False)
    Select Case nGestError
      Case ERR_RETRY
        Resume
      Case ERR_IGNORE
        Resume Next
      Case ERR_ABORT
    End Select

' Every path, including the error handler, leaves through End_, so the name pushed on entry is
' popped and gcNomProc stays balanced.
End_:
    gcNomProc.Remove(gcNomProc.Count)

  End Function

End Module
End Namespace

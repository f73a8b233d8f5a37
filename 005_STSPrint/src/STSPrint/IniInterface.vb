' Keeps the preferences file in memory as an array of raw "key=value ;comment" lines and maps
' those lines to and from the shared IniMngr.g_EnvironmentPref structure. OpenIni loads the lines
' that contain '=' and then pulls every known key into the structure through typed getters, which
' fall back to defaults. SaveIni pushes the structure back through typed setters, which rewrite or
' append lines, and then writes the whole array out under one section header. SearchString finds a
' line by key, GetVariableValue and SetVariableValue read or rewrite the text after '=', and the
' typed wrappers only convert between text and values. With Option Compare Text, key matching
' ignores case.
Option Compare Text

Imports System
Imports System.IO
Namespace STSPrint
Public Class IniInterface

    ''' <summary>
    ''' One raw line per kept entry, in file order, followed by any keys that SetVariableValue
    ''' appends; it stays Nothing until a read keeps at least one line or a value is set.
    ''' </summary>
    Private m_PreferenciesArray() As String
    Private m_IniPathFile As String

    ''' <summary>
    ''' Returns in index the first line whose text, after trimming spaces and tabs, begins with
    ''' StringText. Matching is by prefix, so a key that begins another key's name can hit that
    ''' other line if that line comes first. Returns False and leaves index untouched when the array
    ''' is Nothing.
    ''' </summary>
    Private Function SearchString(ByVal StringText As String, ByRef index As Integer) As Boolean
        Dim i As Integer
        If m_PreferenciesArray Is Nothing Then
            Return False
        End If
        Dim Chars() As Char = {" ", Microsoft.VisualBasic.vbTab}
        For i = 0 To m_PreferenciesArray.GetUpperBound(0)
            If m_PreferenciesArray(i).Trim(Chars).Length >= StringText.Length Then
                If m_PreferenciesArray(i).Trim(Chars).Substring(0, StringText.Length) = StringText Then
                    index = i
                    Return True
                End If
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Replaces the value part of the key's line, keeping the key text exactly as written and any
    ''' trailing ';' comment. An unknown key is first appended as a new "Name=" line. Example:
    ''' "Language = 0 ; lang" set to 1 gives '=' at 10, FirstPart "Language ", ';' at 14 and Comment
    ''' "; lang", so the result is "Language =1", a tab, then "; lang".
    ''' </summary>
    Private Function SetVariableValue(ByVal VariableName As String, ByVal Value As String) As Boolean
        Dim Index As Integer
        Dim Start As Integer
        Dim Length As Integer
        Dim StringToAdd As String
        Dim Comment As String
        Dim FirstPart As String
        If SearchString(VariableName, Index) = False Then
            ' ReDim Preserve grows the array by one, so the new key goes last and SaveIni writes
            ' it after all loaded lines.
            If m_PreferenciesArray Is Nothing Then ReDim m_PreferenciesArray(0) Else ReDim Preserve m_PreferenciesArray(m_PreferenciesArray.GetUpperBound(0) + 1)
            Index = m_PreferenciesArray.GetUpperBound(0)
            m_PreferenciesArray(Index) = VariableName + "="
        End If
        ' InStr is 1-based, so Start - 1 is the number of characters before '='.
        Start = InStr(1, m_PreferenciesArray(Index), "=", CompareMethod.Text)
        If Start = 0 Then Return False
        FirstPart = m_PreferenciesArray(Index).Substring(0, Start - 1)
        StringToAdd = FirstPart + "=" + Value

        ' The search starts at '=', so a ';' inside the key part is ignored. The comment runs from
        ' the ';' to the end of the line, which also means a stored value cannot contain ';' and
        ' still read back whole.
        Length = InStr(Start, m_PreferenciesArray(Index), ";", CompareMethod.Text)
        If Length > 0 Then
            Comment = m_PreferenciesArray(Index).Substring(Length - 1, m_PreferenciesArray(Index).Length - Length + 1)
            StringToAdd = StringToAdd + Microsoft.VisualBasic.vbTab + Comment
        End If
        m_PreferenciesArray(Index) = StringToAdd
        Return True
    End Function

    ''' <summary>
    ''' Stores the text from Utilities.ColorToString. GetColorVariableValue expects at least three
    ''' comma-separated integers, read as red, green and blue.
    ''' </summary>
    Private Function SetColorVariableValue(ByVal VariableName As String, ByVal Value As Color) As Boolean
        Dim StringToSet As String
        StringToSet = Utilities.ColorToString(Value)
        If SetVariableValue(VariableName, StringToSet) = False Then Return False
        Return True
    End Function

    ''' <summary>
    ''' Booleans are written as 1 or 0, which GetBooleanVariableValue converts back.
    ''' </summary>
    Private Function SetBooleanVariableValue(ByVal VariableName As String, ByVal Value As Boolean) As Boolean
        Dim StringToSet As String
        StringToSet = IIf(Value = True, CStr(1), CStr(0))
        If SetVariableValue(VariableName, StringToSet) = False Then Return False
        Return True
    End Function

    Private Function SetIntegerVariableValue(ByVal VariableName As String, ByVal Value As Integer) As Boolean
        Dim StringToSet As String
        StringToSet = Value.ToString
        If SetVariableValue(VariableName, StringToSet) = False Then Return False
        Return True
    End Function

    ''' <summary>
    ''' The text is passed through Utilities.ourVal before storing, and GetDoubleVariableValue reads
    ''' it back through the same function.
    ''' </summary>
    Private Function SetDoubleVariableValue(ByVal VariableName As String, ByVal Value As Double) As Boolean
        Dim StringToSet As String
        StringToSet = Utilities.ourVal(Value.ToString)
        If SetVariableValue(VariableName, StringToSet) = False Then Return False
        Return True
    End Function

    Private Function SetStringVariableValue(ByVal VariableName As String, ByVal Value As String) As Boolean
        Dim StringToSet As String
        StringToSet = Value
        If SetVariableValue(VariableName, StringToSet) = False Then Return False
        Return True
    End Function

    ''' <summary>
    ''' Returns the trimmed text between '=' and the first ';' after it, or up to the end of the
    ''' line when there is no ';'. Start is the 1-based position of '=', so used as a 0-based
    ''' Substring start it points at the first character after '='. Example: "Language = 0 ; lang"
    ''' gives Start 10, ';' at 14 and Length 14 - 10 - 1 = 3, so Substring gives " 0 " and the
    ''' result is "0".
    ''' </summary>
    Private Function GetVariableValue(ByVal VariableName As String, ByRef Value As Object) As Boolean
        Dim Index As Integer
        Dim Start As Integer
        Dim Length As Integer
        Dim Chars() As Char = {" ", Microsoft.VisualBasic.vbTab}
        If SearchString(VariableName, Index) = False Then Return False
        Start = InStr(1, m_PreferenciesArray(Index), "=", CompareMethod.Text)
        If Start = 0 Then Return False
        Length = InStr(Start, m_PreferenciesArray(Index), ";", CompareMethod.Text)
        If Length = 0 Then
            Length = m_PreferenciesArray(Index).Length - Start
        Else
            Length = Length - Start - 1
        End If
        Value = m_PreferenciesArray(Index).Substring(Start, Length).Trim(Chars)
        Return True
    End Function

    ''' <summary>
    ''' A missing key gives DefaultValue. Otherwise the first three comma-separated parts become
    ''' red, green and blue, with alpha fixed at 255. Fewer than three parts, or non-numeric text,
    ''' throws instead of falling back.
    ''' </summary>
    Private Function GetColorVariableValue(ByVal VariableName As String, ByRef Value As Color, ByVal DefaultValue As Color) As Boolean
        Dim StrObject As String = ""
        If GetVariableValue(VariableName, StrObject) = False Then
            Value = DefaultValue
        Else
            Dim splitted() As String = StrObject.Split(New Char() {","c}) 'Suddivido la stringa con il carattere di separazione.
            Value = Color.FromArgb(255, CInt(splitted(0)), CInt(splitted(1)), CInt(splitted(2)))
        End If
        Return True
    End Function

    Private Function GetBooleanVariableValue(ByVal VariableName As String, ByRef Value As Boolean, ByVal DefaultValue As Boolean) As Boolean
        Dim StrObject As String = ""
        ' The string is converted to Boolean by the implicit VB conversion. "1" and "0" (as
        ' SaveIni writes) and "True"/"False" work, while other text throws InvalidCastException,
        ' which propagates out of OpenIni.
        If GetVariableValue(VariableName, StrObject) = False Then Value = DefaultValue Else Value = StrObject
        Return True
    End Function

    Private Function GetIntegerVariableValue(ByVal VariableName As String, ByRef Value As Integer, ByVal DefaultValue As Integer) As Boolean
        Dim StrObject As String = ""
        ' The implicit String-to-Integer conversion throws on non-numeric text rather than falling
        ' back to DefaultValue.
        If GetVariableValue(VariableName, StrObject) = False Then Value = DefaultValue Else Value = StrObject
        Return True
    End Function

    Private Function GetDoubleVariableValue(ByVal VariableName As String, ByRef Value As Double, ByVal DefaultValue As Double) As Boolean
        Dim StrObject As String = ""
        If GetVariableValue(VariableName, StrObject) = False Then Value = DefaultValue Else Value = Utilities.ourVal(StrObject)
        Return True
    End Function

    Private Function GetStringVariableValue(ByVal VariableName As String, ByRef Value As String, ByVal DefaultValue As String) As Boolean
        Dim StrObject As String = ""
        If GetVariableValue(VariableName, StrObject) = False Then Value = DefaultValue Else Value = StrObject
        Return True
    End Function

    Public Sub New()
    End Sub

    Public Property IniPathFile() As String
        Get
            IniPathFile = m_IniPathFile
        End Get
        Set(ByVal Value As String)
            m_IniPathFile = Value
        End Set
    End Property

    ''' <summary>
    ''' Reads the file named by IniPathFile, then loads every known key into
    ''' IniMngr.g_EnvironmentPref. A missing file is not an error: the array is left as it was, and
    ''' keys it lacks take their defaults. The getters return True on every path, so the result is
    ''' False only when reading the file throws. A conversion error in a getter is not caught here.
    ''' </summary>
    Public Function OpenIni() As Boolean
        Dim StreamReader As StreamReader = Nothing
        Try
            If File.Exists(m_IniPathFile) = True Then
                StreamReader = New StreamReader(m_IniPathFile)
                Dim Index As Integer = -1
                Dim StrObject As String
                StreamReader.BaseStream.Seek(0, SeekOrigin.Begin)
                While StreamReader.Peek > -1
                    StrObject = StreamReader.ReadLine
                    ' Keeps only lines with '=' at 0-based index 2 or later. The section header,
                    ' blank lines and keys shorter than two characters are dropped, so SaveIni
                    ' will not write them back.
                    If StrObject.IndexOf("=") > 1 Then
                        Index = Index + 1
                        ' Index restarts at -1 on every call, so a reload that keeps at least one
                        ' line rebuilds the array from its first element.
                        ReDim Preserve m_PreferenciesArray(Index)
                        m_PreferenciesArray(Index) = StrObject
                    End If
                End While
                StreamReader.Close()
            End If
        Catch ex As Exception
            ' On a read error the key loading below is skipped, so the structure keeps its
            ' previous values.
            If StreamReader IsNot Nothing Then StreamReader.Close()
            MessageBox.Show("Error opening ini file " + m_IniPathFile + ".", "PADS", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End Try
        ' includeError is True for success; only a getter returning False could clear it.
        Dim includeError As Boolean = True


        ' Each getter writes through ByRef straight into the shared g_EnvironmentPref field, and
        ' enum fields are converted to and from Integer on the way. The ini keys, not the field
        ' names, define the file format; for example, key "SW_STSModel" fills HW_STSModel.
        If Me.GetIntegerVariableValue("Language", IniMngr.g_EnvironmentPref.Language, 0) = False Then includeError = False

        If Me.GetIntegerVariableValue("IconsType", IniMngr.g_EnvironmentPref.IconsType, 0) = False Then includeError = False
        If Me.GetBooleanVariableValue("DebugMode", IniMngr.g_EnvironmentPref.DebugMode, False) = False Then includeError = False

        If Me.GetIntegerVariableValue("DefaultRptFile", IniMngr.g_EnvironmentPref.DefaultRptFile, 0) = False Then includeError = False

        If Me.GetStringVariableValue("PrintLogoPath", IniMngr.g_EnvironmentPref.PrintLogoPath, "") = False Then includeError = False
        If Me.GetBooleanVariableValue("PrintShowNotes", IniMngr.g_EnvironmentPref.PrintShowNotes, False) = False Then includeError = False
        If Me.GetBooleanVariableValue("PrintDateTimeOfTest", IniMngr.g_EnvironmentPref.PrintDateTimeOfTest, False) = False Then includeError = False
        If Me.GetBooleanVariableValue("PrintExcitationPoints", IniMngr.g_EnvironmentPref.PrintExcitationPoints, False) = False Then includeError = False
        If Me.GetBooleanVariableValue("PrintWindingAutoCharts", IniMngr.g_EnvironmentPref.PrintWindingAutoCharts, False) = False Then includeError = False

        If Me.GetStringVariableValue("FileResultOpenPath", IniMngr.g_EnvironmentPref.FileResultOpenPath, Application.StartupPath) = False Then includeError = False
        If Me.GetStringVariableValue("FileResultSavePath", IniMngr.g_EnvironmentPref.FileResultSavePath, Application.StartupPath) = False Then includeError = False

        If Me.GetStringVariableValue("HeaderSubstation", IniMngr.g_EnvironmentPref.HeaderSubstation, "n/a") = False Then includeError = False
        If Me.GetStringVariableValue("HeaderFeeder", IniMngr.g_EnvironmentPref.HeaderFeeder, "n/a") = False Then includeError = False
        If Me.GetStringVariableValue("HeaderLocation", IniMngr.g_EnvironmentPref.HeaderLocation, "n/a") = False Then includeError = False
        If Me.GetStringVariableValue("HeaderManufacturer", IniMngr.g_EnvironmentPref.HeaderManufacturer, "n/a") = False Then includeError = False
        If Me.GetStringVariableValue("HeaderModel", IniMngr.g_EnvironmentPref.HeaderModel, "n/a") = False Then includeError = False
        If Me.GetStringVariableValue("HeaderSerialNumber", IniMngr.g_EnvironmentPref.HeaderSerialNumber, "n/a") = False Then includeError = False
        If Me.GetStringVariableValue("HeaderOperator", IniMngr.g_EnvironmentPref.HeaderOperator, "n/a") = False Then includeError = False
        If Me.GetStringVariableValue("HeaderInstrumentSN", IniMngr.g_EnvironmentPref.HeaderInstrumentSN, "n/a") = False Then includeError = False

        ' Default 2 is FTP in IniMngr.CONNECTION_TYPE.
        If Me.GetIntegerVariableValue("ConnectionType", IniMngr.g_EnvironmentPref.ConnectionType, 2) = False Then includeError = False
        If Me.GetStringVariableValue("ConnTCPIPAddress", IniMngr.g_EnvironmentPref.ConnTCPIPAddress, "127.0.0.1") = False Then includeError = False
        If Me.GetIntegerVariableValue("ConnTCPPortNumber", IniMngr.g_EnvironmentPref.ConnTCPPortNumber, 23) = False Then includeError = False
        If Me.GetIntegerVariableValue("ConnTCPPortRemoteControl", IniMngr.g_EnvironmentPref.ConnTCPPortRemoteControl, 4040) = False Then includeError = False


        If Me.GetIntegerVariableValue("SW_STSModel", IniMngr.g_EnvironmentPref.HW_STSModel, 1) = False Then includeError = False
        If Me.GetBooleanVariableValue("SW_TdOption", IniMngr.g_EnvironmentPref.HW_TdOption, True) = False Then includeError = False
        If Me.GetBooleanVariableValue("SW_STCSOption", IniMngr.g_EnvironmentPref.HW_STCSOption, False) = False Then includeError = False
        If Me.GetBooleanVariableValue("SW_BUXOption", IniMngr.g_EnvironmentPref.HW_BUXOption, False) = False Then includeError = False
        If Me.GetIntegerVariableValue("HW_ExtBUXType", IniMngr.g_EnvironmentPref.HW_ExtBUXType, 0) = False Then includeError = False

        If Me.GetIntegerVariableValue("SW_PhaseNotation", IniMngr.g_EnvironmentPref.SW_PhaseNotation, 0) = False Then includeError = False
        If Me.GetIntegerVariableValue("SW_PFNaming", IniMngr.g_EnvironmentPref.SW_PFNaming, 2) = False Then includeError = False
        If Me.GetIntegerVariableValue("SW_PFValue", IniMngr.g_EnvironmentPref.SW_PFValue, 1) = False Then includeError = False
        If Me.GetIntegerVariableValue("SW_LineFrequency", IniMngr.g_EnvironmentPref.SW_LineFrequency, 1) = False Then includeError = False

        If Me.GetIntegerVariableValue("DIAG_V_Voltage", IniMngr.g_EnvironmentPref.DIAG_V_Voltage, 230) = False Then includeError = False

        Return includeError
    End Function

    ''' <summary>
    ''' Copies every preference from g_EnvironmentPref into the line array, then rewrites the file.
    ''' The setters all run first and add any missing keys, so the array is not Nothing by the time
    ''' the write loop runs. If any setter fails, nothing is written and the method returns False.
    ''' Loaded lines that no key here touches are written back unchanged.
    ''' </summary>
    Public Function SaveIni() As Boolean
        Dim includeError As Boolean = True
        If SetIntegerVariableValue("Language", g_EnvironmentPref.Language) = False Then includeError = False
        If SetIntegerVariableValue("IconsType", g_EnvironmentPref.IconsType) = False Then includeError = False
        If SetBooleanVariableValue("DebugMode", g_EnvironmentPref.DebugMode) = False Then includeError = False
        If SetIntegerVariableValue("DefaultRptFile", g_EnvironmentPref.DefaultRptFile) = False Then includeError = False

        If SetBooleanVariableValue("PrintShowNotes", g_EnvironmentPref.PrintShowNotes) = False Then includeError = False
        If SetStringVariableValue("PrintLogoPath", g_EnvironmentPref.PrintLogoPath) = False Then includeError = False
        If SetBooleanVariableValue("PrintDateTimeOfTest", g_EnvironmentPref.PrintDateTimeOfTest) = False Then includeError = False
        If SetBooleanVariableValue("PrintExcitationPoints", g_EnvironmentPref.PrintExcitationPoints) = False Then includeError = False
        If SetBooleanVariableValue("PrintWindingAutoCharts", g_EnvironmentPref.PrintWindingAutoCharts) = False Then includeError = False

        If SetStringVariableValue("FileResultOpenPath", g_EnvironmentPref.FileResultOpenPath) = False Then includeError = False
        If SetStringVariableValue("FileResultSavePath", g_EnvironmentPref.FileResultSavePath) = False Then includeError = False

        If SetStringVariableValue("HeaderSubstation", g_EnvironmentPref.HeaderSubstation) = False Then includeError = False
        If SetStringVariableValue("HeaderFeeder", g_EnvironmentPref.HeaderFeeder) = False Then includeError = False
        If SetStringVariableValue("HeaderLocation", g_EnvironmentPref.HeaderLocation) = False Then includeError = False
        If SetStringVariableValue("HeaderManufacturer", g_EnvironmentPref.HeaderManufacturer) = False Then includeError = False
        If SetStringVariableValue("HeaderModel", g_EnvironmentPref.HeaderModel) = False Then includeError = False
        If SetStringVariableValue("HeaderSerialNumber", g_EnvironmentPref.HeaderSerialNumber) = False Then includeError = False
        If SetStringVariableValue("HeaderOperator", g_EnvironmentPref.HeaderOperator) = False Then includeError = False
        If SetStringVariableValue("HeaderInstrumentSN", g_EnvironmentPref.HeaderInstrumentSN) = False Then includeError = False


        If SetIntegerVariableValue("ConnectionType", g_EnvironmentPref.ConnectionType) = False Then includeError = False
        If SetStringVariableValue("ConnTCPIPAddress", g_EnvironmentPref.ConnTCPIPAddress) = False Then includeError = False
        If SetIntegerVariableValue("ConnTCPPortNumber", g_EnvironmentPref.ConnTCPPortNumber) = False Then includeError = False
        If SetIntegerVariableValue("ConnTCPPortRemoteControl", g_EnvironmentPref.ConnTCPPortRemoteControl) = False Then includeError = False


        If SetIntegerVariableValue("SW_STSModel", g_EnvironmentPref.HW_STSModel) = False Then includeError = False
        If SetBooleanVariableValue("SW_TdOption", g_EnvironmentPref.HW_TdOption) = False Then includeError = False
        If SetBooleanVariableValue("SW_STCSOption", g_EnvironmentPref.HW_STCSOption) = False Then includeError = False
        If SetBooleanVariableValue("SW_BUXOption", g_EnvironmentPref.HW_BUXOption) = False Then includeError = False
        If SetIntegerVariableValue("HW_ExtBUXType", g_EnvironmentPref.HW_ExtBUXType) = False Then includeError = False

        If SetIntegerVariableValue("SW_PhaseNotation", g_EnvironmentPref.SW_PhaseNotation) = False Then includeError = False
        If SetIntegerVariableValue("SW_PFNaming", g_EnvironmentPref.SW_PFNaming) = False Then includeError = False
        If SetIntegerVariableValue("SW_PFValue", g_EnvironmentPref.SW_PFValue) = False Then includeError = False
        If SetIntegerVariableValue("SW_LineFrequency", g_EnvironmentPref.SW_LineFrequency) = False Then includeError = False

        If SetIntegerVariableValue("DIAG_V_Voltage", g_EnvironmentPref.DIAG_V_Voltage) = False Then includeError = False


        If includeError = False Then Return False
        Dim StreamWriter As StreamWriter = Nothing
        Try
            ' StreamWriter on a path creates or truncates the file, so the output holds only the
            ' header and the array lines.
            StreamWriter = New StreamWriter(m_IniPathFile)
            StreamWriter.BaseStream.Seek(0, SeekOrigin.Begin)

            ' Exactly one section header is written, ahead of all lines, whatever sections the
            ' file had before.
            StreamWriter.WriteLine("[Preferencies]")
            For Index = 0 To m_PreferenciesArray.GetUpperBound(0)
                StreamWriter.WriteLine(m_PreferenciesArray(Index))
            Next

            StreamWriter.Close()
        Catch
            ' Close is wrapped so that a second failure while closing does not prevent the message
            ' below.
            If StreamWriter IsNot Nothing Then
                Try
                    StreamWriter.Close()
                Catch
                End Try
            End If
            MessageBox.Show("Error writing ini file " + m_IniPathFile + ".", "PADS", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End Try
        Return True
    End Function

End Class
End Namespace

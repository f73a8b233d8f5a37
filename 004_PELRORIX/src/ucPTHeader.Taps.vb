' Keeps the tap list of the header being edited in this user control. The two append routines add
' one tap at the end, capped at 50 taps. They differ only in which side field picks the base
' voltage and how the second tap's voltage is set. TapsDelete removes the tap at SelectedTap, and
' SaveTaps rebuilds a tap array from grid rows. Tap arrays and SelectedTap are passed ByRef, so
' resizing them replaces the caller's variables. Every routine pushes its name onto gcNomProc on
' entry and pops the last entry on the way out.
Imports STSPrint
Partial Public Class ucPTHeader
    Inherits System.Windows.Forms.UserControl

#Region "Load Property"
	Friend Property PT_MyData() As MDDatabase.structDatabase
		Get
			Return m_MyData
		End Get
		Set(ByVal value As MDDatabase.structDatabase)
			m_MyData = value
		End Set
	End Property

	''' <summary>
	''' The getter calls SaveControlValues first, so the returned header includes edits still held
	''' in the controls. The setter stores a clone and then shows it with FillControlValues.
	''' </summary>
	Friend Property PT_PT_HEADER() As structures.struct_PT_HEADER
		Get
			SaveControlValues()
			Return m_PT_Header
		End Get
		Set(ByVal value As structures.struct_PT_HEADER)
			m_PT_Header = value.Clone
			FillControlValues()
		End Set
	End Property

	''' <summary>
	''' Creates gcNomProc if it does not exist yet, because every routine here adds to it on entry.
	''' </summary>
	Public Sub New()

		' This call is required by the Windows Form Designer.
		InitializeComponent()

		' Add any initialization after the InitializeComponent() call.
		If gcNomProc Is Nothing Then gcNomProc = New Collection
	End Sub
#End Region

	Public Property IsValid() As Boolean
		Get
			Return m_IsValid
		End Get
		Set(ByVal value As Boolean)
			m_IsValid = value
		End Set
	End Property

#Region "ITransformerHeader"
	Public Event EventUserControlValidated As EventUserControlValidatedEventHandler
#End Region

#Region "TapsManipulation"
    ''' <summary>
    ''' The base voltage is the primary voltage when OLTCside is HV_, otherwise the secondary
    ''' voltage. The base is used only when the array is Nothing; that first tap also sets
    ''' SelectedTap to 1.
    ''' </summary>
    Private Sub OLTCTapsAppend(ByRef SelectedTap As Integer, ByRef PTtaps() As structures.struct_PTTAP)
        gcNomProc.Add("ucPTHeader:OLTCTapsAppend")
        On Error GoTo GestError
        Dim dNewVoltage As Double = 0
        If m_PT_Header.OLTCside = structures.PT_WINDING_SIDE.HV_ Then
            dNewVoltage = m_PT_Header.PtConfiguration.PrimaryVoltage
        Else
            dNewVoltage = m_PT_Header.PtConfiguration.SecondaryVoltage
        End If
        If IsNothing(PTtaps) Then
            ReDim PTtaps(0)
            SelectedTap = 1
        Else
            ' An upper bound of 49 means 50 taps already exist. The user is warned and the array
            ' stays unchanged.
            If PTtaps.GetUpperBound(0) = 49 Then
                MessageBox.Show(g_fMain.Translations.GetString("messageBox(31)", ""), "PADS", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                GoTo ReturnFunction
            End If

            If PTtaps.Length = 1 Then
                ' With one tap, the new tap is 19000 lower, so 230000 becomes 211000.
                dNewVoltage = PTtaps(0).Voltage - 19000
            Else
                ' Repeats the last step: taps at 110000 and 105000 give 105000 - (110000 - 105000)
                ' = 100000.
                dNewVoltage = PTtaps(PTtaps.Length - 1).Voltage - (PTtaps(PTtaps.Length - 2).Voltage - PTtaps(PTtaps.Length - 1).Voltage)
            End If

            ReDim Preserve PTtaps(PTtaps.GetUpperBound(0) + 1)
        End If
        ' A negative result, such as one from extrapolating past zero, is clamped to 0.
        If dNewVoltage < 0 Then dNewVoltage = 0
        With PTtaps(PTtaps.GetUpperBound(0))
            ' Number and Name are 1-based, so the fourth slot (upper bound 3) becomes "Tap 4".
            .Number = PTtaps.GetUpperBound(0) + 1
            .Name = "Tap " & (PTtaps.GetUpperBound(0) + 1)
            .Voltage = dNewVoltage
            .RWindPresent = False
            .RWind = 1
        End With
        GoTo ReturnFunction

GestError:
        ' GestError's code decides whether to retry the failing line, continue after it, or fall
        ' through to cleanup.
        nGestError = GestError(False)
        Select Case nGestError
            Case GestCode.GoResume
                Resume
            Case GestCode.GoResumeNext
                Resume Next
            Case GestCode.GoExit
        End Select

ReturnFunction:
        ' Removes the entry pushed on entry, which keeps gcNomProc balanced on every path that
        ' reaches this label.
        gcNomProc.Remove(gcNomProc.Count)
	End Sub

    Private Sub DETCTapsAppend(ByRef SelectedTap As Integer, ByRef PTtaps() As structures.struct_PTTAP)
        gcNomProc.Add("ucPTHeader:DETCTapsAppend")
        On Error GoTo GestError
        Dim dNewVoltage As Double = 0
        If m_PT_Header.DETCside = structures.PT_WINDING_SIDE.HV_ Then
            dNewVoltage = m_PT_Header.PtConfiguration.PrimaryVoltage
        Else
            dNewVoltage = m_PT_Header.PtConfiguration.SecondaryVoltage
        End If
        If IsNothing(PTtaps) Then
            ReDim PTtaps(0)
            SelectedTap = 1
        Else
            If PTtaps.GetUpperBound(0) = 49 Then
                MessageBox.Show(g_fMain.Translations.GetString("messageBox(31)", ""), "PADS", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                GoTo ReturnFunction
            End If
            If PTtaps.Length = 1 Then
                ' With one tap, the new voltage is 2% below the side's base voltage, not below the
                ' existing tap: 20000 gives 19600.
                dNewVoltage = dNewVoltage - dNewVoltage * 0.02
            Else
                dNewVoltage = PTtaps(PTtaps.Length - 1).Voltage - (PTtaps(PTtaps.Length - 2).Voltage - PTtaps(PTtaps.Length - 1).Voltage)
            End If

            ReDim Preserve PTtaps(PTtaps.GetUpperBound(0) + 1)
        End If
        If dNewVoltage < 0 Then dNewVoltage = 0
        With PTtaps(PTtaps.GetUpperBound(0))
            .Number = PTtaps.GetUpperBound(0) + 1
            .Name = "Tap " & (PTtaps.GetUpperBound(0) + 1)
            .Voltage = dNewVoltage
            .RWindPresent = False
            .RWind = 1
        End With
        GoTo ReturnFunction

GestError:
        nGestError = GestError(False)
        Select Case nGestError
            Case GestCode.GoResume
                Resume
            Case GestCode.GoResumeNext
                Resume Next
            Case GestCode.GoExit
        End Select

ReturnFunction:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    Private Sub TapsDelete(ByRef SelectedTap As Integer, ByRef PTtaps() As structures.struct_PTTAP)
        gcNomProc.Add("ucPTHeader:TapsDelete")
        On Error GoTo GestError
        ' The last remaining tap cannot be deleted.
        If PTtaps.GetUpperBound(0) = 0 Then
            MessageBox.Show(g_fMain.Translations.GetString("messageBox(27)", ""), "PADS", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            GoTo ReturnFunction
        End If

        If MessageBox.Show(g_fMain.Translations.GetString("messageBox(26)", ""), "PADS", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then GoTo ReturnFunction
        ' SelectedTap is used directly as a 0-based array index. Outside the bounds, nothing is
        ' removed, even after the user confirms.
        If SelectedTap < PTtaps.GetLowerBound(0) OrElse SelectedTap > PTtaps.GetUpperBound(0) Then GoTo ReturnFunction
        ' Moves clones of later taps down one slot and renumbers them 1-based. Deleting index 1 of
        ' 4 copies 2 to 1 and 3 to 2, then the array is trimmed to 3.
        For index As Integer = SelectedTap To PTtaps.GetUpperBound(0) - 1
            PTtaps(index) = PTtaps(index + 1).Clone
            PTtaps(index).Number = index + 1
        Next
        ReDim Preserve PTtaps(PTtaps.GetUpperBound(0) - 1)
        ' Keeps SelectedTap no greater than the new Length.
        If SelectedTap > PTtaps.Length Then SelectedTap = PTtaps.Length
        GoTo ReturnFunction

GestError:
        nGestError = GestError(False)
        Select Case nGestError
            Case GestCode.GoResume
                Resume
            Case GestCode.GoResumeNext
                Resume Next
            Case GestCode.GoExit
        End Select

ReturnFunction:
        gcNomProc.Remove(gcNomProc.Count)

	End Sub

    ''' <summary>
    ''' Rebuilds the array from grid columns 0 to 4: Number, Name, Voltage, RWindPresent, RWind. It
    ''' grows one row at a time, so with zero rows the incoming array is left as it was. Extra old
    ''' entries beyond RowCount are also kept.
    ''' </summary>
    Private Sub SaveTaps(ByVal MyGrid As DataGridView, ByRef MyTaps() As structures.struct_PTTAP)
        gcNomProc.Add("ucPTHeader:SaveTaps")
        On Error GoTo GestError
        With MyGrid
            For index As Integer = 0 To .RowCount - 1
                ReDim Preserve MyTaps(index)
                MyTaps(index).Number = CInt(.Rows(index).Cells(0).Value)
                MyTaps(index).Name = CStr(.Rows(index).Cells(1).Value)
                MyTaps(index).Voltage = ourVal(CStr(.Rows(index).Cells(2).Value))
                MyTaps(index).RWindPresent = CBool(.Rows(index).Cells(3).Value)
                MyTaps(index).RWind = ourVal(CStr(.Rows(index).Cells(4).Value))
            Next
        End With
        GoTo ReturnFunction

GestError:
        nGestError = GestError(False)
        Select Case nGestError
            Case GestCode.GoResume
                Resume
            Case GestCode.GoResumeNext
                Resume Next
            Case GestCode.GoExit
        End Select

ReturnFunction:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

#End Region

End Class

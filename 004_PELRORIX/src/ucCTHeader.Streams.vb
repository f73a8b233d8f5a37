' Scans the chosen network adapter for streams and shows what it finds. The button click starts
' the scan through FrmMain.eth_scan, which writes Streams.csv, and then starts a timer. Each tick
' polls the operation until it ends, parses the file into m_CT_Header.CapturedIEC61850_9 and
' passes that array to LoadStreams, which fills the grid. Selecting a grid row copies that entry
' into the header text boxes. A non-zero dllIdOperation marks a scan in progress, and text
' comparison mode makes string equality here, such as the svID match, case-insensitive.
Option Compare Text

Imports System
Imports System.IO
Imports System.Data
Imports STSPrint

Partial Public Class ucCTHeader
    Inherits System.Windows.Forms.UserControl

    Public Delegate Sub EventUserControlValidatedEventHandler(ByVal sender As Object, ByVal e As EventArgs)
    Public Delegate Sub EventUserChangedTransformTypeEventHandler(ByVal sender As Object, ByVal e As EventArgs)

    ' 1-based adapter number passed to the last scan started.
    Private m_ScanAdapterID As Integer

    Private Sub btnStreamSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStreamSearch.Click

        ' The procedure name is pushed here and popped at Fine, so every exit path must go through
        ' Fine to keep gcNomProc balanced.
        gcNomProc.Add("ucCTHeader:btnStreamSearch_Click")
        On Error GoTo Gest_Error

        ' SelectedIndex is -1 when no adapter is selected.
        If cmbNetworks.SelectedIndex = -1 Then
            MessageBox.Show("Select the network adapter before run the stream search", "PADS", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            GoTo Fine
        End If

        If Me.dllIdOperation <> 0 Then
            MessageBox.Show("Another scan is already running. Wait the end in order to start a new scan", "PADS", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            GoTo Fine
        End If

        Me.tmrStreamSearch.Stop()
        ' This resets the array to a single default element whose Number is 0, which the tick and
        ' LoadStreams read as "no streams found".
        ReDim m_CT_Header.CapturedIEC61850_9(0)

        dgvAvailableStreams.DataSource = Nothing

        ' The previous results file is deleted so a tick can only parse output from this scan.
        Dim strFilePath As String = IO.Path.Combine(Constants.IEC9_FOLDER, "Streams.csv")

        ' sostituito con dll

        File.Delete(strFilePath)

        Me.m_ScanAdapterID = cmbNetworks.SelectedIndex + 1
        ' The combo index is converted to the 1-based adapter number; for example, the second
        ' entry (index 1) scans adapter 2. The returned operation id stays set until the tick
        ' clears it.
        Me.dllIdOperation = FrmMain.eth_scan(cmbNetworks.SelectedIndex + 1, strFilePath, 3000)
        Me.prgStreamSearch.Value = 0
        Me.prgStreamSearch.Visible = True
        Me.btnStreamSearch.Enabled = False
        ' The progress bar is polled and advanced once per second.
        Me.tmrStreamSearch.Interval = 1000
        Me.tmrStreamSearch.Start()

        GoTo Fine
Gest_Error:
        ' A GestError result of 1 retries the failing line, 2 continues after it, and 0 falls
        ' through to Fine and leaves the procedure.
        nGestError = GestError(False)
        Select Case nGestError
            Case 1 : Resume
            Case 2 : Resume Next
            Case 0
        End Select

Fine:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    Private Sub tmrStreamSearch_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrStreamSearch.Tick

        gcNomProc.Add("ucCTHeader:tmrStreamSearch_Tick")
        On Error GoTo Gest_Error

        Dim StrAppo As String

        ' The timer is stopped while a tick runs so ticks cannot overlap, and it is restarted only
        ' while the scan is still running.
        Me.tmrStreamSearch.Stop()

        Select Case FrmMain.eth_operation_completion(Me.dllIdOperation)
            Case 1, 2
                With Me.prgStreamSearch
                    ' The progress bar cycles through the values 1 to 10: when it reaches 10 it is
                    ' reset to 0 and then incremented to 1.
                    If .Value = 10 Then .Value = 0
                    .Value += 1
                End With
                Me.tmrStreamSearch.Start()
                GoTo Fine
            ' Code 3 has no body, so it falls past the Select and goes on to parse the results
            ' file.
            Case 3
            Case 4
                MessageBox.Show("Error during stream search", "PADS", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Me.btnStreamSearch.Enabled = True
                Me.prgStreamSearch.Visible = False
                Me.dllIdOperation = 0
                GoTo Fine
        End Select

        Me.dllIdOperation = 0
        Me.prgStreamSearch.Visible = False
        Dim SampleIndex As Integer = 0
        Dim strFilePath As String = IO.Path.Combine(Constants.IEC9_FOLDER, "Streams.csv")

        Dim fs As StreamReader = New StreamReader(strFilePath)

            StrAppo = fs.ReadLine
            ' In VB, a Nothing string compares equal to "", so the loop stops at a blank line as
            ' well as at the end of the file.
            Do While StrAppo <> Nothing
                ' Field 0 of each line is ignored. A line with fewer than six fields raises an
                ' error that is passed to Gest_Error.
                Dim strSplit() As String = StrAppo.Split(";"c)
                ' The array starts with one element, so the first line fills index 0 and each
                ' later line adds one element.
                If SampleIndex >= m_CT_Header.CapturedIEC61850_9.Length Then
                    ReDim Preserve m_CT_Header.CapturedIEC61850_9(SampleIndex)
                End If

                With Me.m_CT_Header.CapturedIEC61850_9(SampleIndex)
                    ' Number is the array index plus 1; for example, the third line gets Number 3.
                    ' The selection handler uses this to find the array entry again.
                    .Number = SampleIndex + 1
                    .MACAddressSender = strSplit(1)
                    .MACAddressDestination = strSplit(2)
                    .AppID = strSplit(3)
                    .svID = strSplit(4)
                    .Stream = strSplit(5)
                    ' This is the same 1-based adapter number passed to the scan, saved when the
                    ' scan started.
                    .AdapterID = Me.m_ScanAdapterID
                End With

                StrAppo = fs.ReadLine
                SampleIndex += 1
            Loop
            If fs IsNot Nothing Then fs.Dispose()

        ' The grid is loaded before the text boxes are overwritten, so its highlight step compares
        ' against the values the boxes held before this scan.
        LoadStreams(m_CT_Header.CapturedIEC61850_9)

        ' A Number other than 0 means at least one line was parsed.
        If m_CT_Header.CapturedIEC61850_9.Length > 0 AndAlso m_CT_Header.CapturedIEC61850_9(0).Number <> 0 Then
            Me.txtMACDestination.Text = m_CT_Header.CapturedIEC61850_9(0).MACAddressDestination
            Me.txtMACSender.Text = m_CT_Header.CapturedIEC61850_9(0).MACAddressSender
            Me.txtStreamNumber.Text = m_CT_Header.CapturedIEC61850_9(0).Stream
            Me.txtsvID.Text = m_CT_Header.CapturedIEC61850_9(0).svID
            Me.txtAppId.Text = m_CT_Header.CapturedIEC61850_9(0).AppID
            Me.txtAdapterId.Text = m_CT_Header.CapturedIEC61850_9(0).AdapterID
        End If

        Me.btnStreamSearch.Enabled = True

        GoTo Fine
Gest_Error:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1 : Resume
            Case 2 : Resume Next
            Case 0
        End Select

Fine:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    Private Sub LoadStreams(ByVal streams() As structures.struct_IEC61850_9)
        gcNomProc.Add("ucCTHeader:LoadStreams")
        On Error GoTo Gest_Error

        If streams Is Nothing OrElse streams.Length = 0 Then GoTo Fine
        ' Number equal to Nothing means 0 here, which is the empty element left behind by the
        ' reset.
        If streams(0).Number = Nothing Then GoTo Fine

        Dim dtTable As New DataTable("CT_TAPs")
        With dtTable.Columns
            .Clear()

            ' Inizializzazione della tabella con le colonne e i rispettivi tipi
            .Add("colNumber", Type.GetType("System.Int32"))
            .Add("colMACAddressSender", Type.GetType("System.String"))
            .Add("colMACAddressDestination", Type.GetType("System.String"))
            .Add("colsvID", Type.GetType("System.String"))
            .Add("colStream", Type.GetType("System.Int32"))
            .Add("colAppID", Type.GetType("System.Int32"))

        End With
        Dim drRow As DataRow

        Dim i As Integer
        i = 0
        ' Rows are added in array order, so a grid row index equals the array index; the selection
        ' handler uses colNumber instead, which stays valid after sorting.
        For i = streams.GetLowerBound(0) To streams.GetUpperBound(0)
            drRow = dtTable.NewRow()
            With streams(i)
                drRow("colNumber") = .Number
                drRow("colMACAddressSender") = .MACAddressSender
                drRow("colMACAddressDestination") = .MACAddressDestination
                drRow("colsvID") = .svID
                drRow("colStream") = .Stream
                drRow("colAppID") = .AppID
            End With

            dtTable.Rows.Add(drRow)
        Next

        ' The handler is detached while the grid is rebound, so selection changes caused by
        ' binding do not overwrite the text boxes.
        RemoveHandler Me.dgvAvailableStreams.SelectionChanged, AddressOf dgvAvailableStreams_SelectionChanged
        Me.dgvAvailableStreams.DataSource = dtTable
        AddHandler Me.dgvAvailableStreams.SelectionChanged, AddressOf dgvAvailableStreams_SelectionChanged

        ' highlight if already saved
        For i = 0 To dgvAvailableStreams.Rows.Count - 1
            ' AndAlso binds more loosely than And, so CDbl runs only when the text box is not
            ' empty. The svID check ignores case.
            If Me.txtStreamNumber.Text <> Nothing AndAlso
                streams(i).Stream = CDbl(Me.txtStreamNumber.Text) And
                streams(i).svID = Me.txtsvID.Text Then
                ' The handler is attached again at this point, so selecting the row also copies
                ' its entry into the text boxes.
                Me.dgvAvailableStreams.Rows(i).Selected = True
                Exit For
            End If
        Next

        GoTo Fine
Gest_Error:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1 : Resume
            Case 2 : Resume Next
            Case 0
        End Select

Fine:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    Private Sub dgvAvailableStreams_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        gcNomProc.Add("ucCTHeader:dgvAvailableStreams_SelectionChanged")
        On Error GoTo Gest_Error

        ' No row is selected when the grid is cleared or rebound.
        If dgvAvailableStreams.SelectedRows.Count = 0 Then GoTo Fine

        ' The array index is taken from the row's stream number, which is the array index plus 1.
        Dim streamIndex As Integer = CInt(CType(dgvAvailableStreams.SelectedRows(0).DataBoundItem, DataRowView)("colNumber")) - 1
        With m_CT_Header.CapturedIEC61850_9(streamIndex)
            Me.txtMACDestination.Text = .MACAddressDestination
            Me.txtMACSender.Text = .MACAddressSender
            Me.txtStreamNumber.Text = .Stream
            Me.txtsvID.Text = .svID
            Me.txtAppId.Text = .AppID
            Me.txtAdapterId.Text = .AdapterID
        End With

        GoTo Fine
Gest_Error:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1 : Resume
            Case 2 : Resume Next
            Case 0
        End Select

Fine:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

End Class

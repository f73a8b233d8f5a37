''' <summary>
''' Shows progress for a long operation. Callers set the bar's maximum and advance it, and the Abort
''' button asks for confirmation with PT_AbortMsg and then clears PT_OperationInProgr, which the
''' running operation can read in order to stop. Its handlers share one error pattern: push the
''' procedure name onto gcNomProc, send errors to Utilities.GestError, and pop the name on exit.
''' </summary>
Public Class FrmOperation

    Public Property PT_PBMaximum() As Integer
        Get
            Return ProgressBar1.Maximum
        End Get
        Set(ByVal Value As Integer)
            ProgressBar1.Maximum = Value
        End Set
    End Property

    Public Sub MT_SetValue(ByVal NewValue As Integer)
        ' Values outside Minimum to Maximum are ignored rather than assigned; for example, with
        ' Maximum 10 a value of 12 leaves the bar unchanged.
        If (NewValue < ProgressBar1.Minimum) Then Exit Sub
        If (NewValue > ProgressBar1.Maximum) Then Exit Sub
        ProgressBar1.Value = NewValue
    End Sub

    Public Sub MT_IncValue()
        ' Increments stop at Maximum, so further calls past the end do nothing.
        If (ProgressBar1.Value >= ProgressBar1.Maximum) Then Exit Sub
        ProgressBar1.Value += 1
    End Sub


    Dim m_AbortMsg As String
    Public Property PT_AbortMsg() As String
        Get
            Return m_AbortMsg
        End Get
        Set(ByVal value As String)
            m_AbortMsg = value
        End Set
    End Property

    Dim m_OperationInProgr As Boolean
    Public Property PT_OperationInProgr() As Boolean
        Get
            Return m_OperationInProgr
        End Get
        Set(ByVal value As Boolean)
            m_OperationInProgr = value
        End Set
    End Property

    Private Sub ChangeMessages()

        ' The name is pushed here and removed at ExitProcedure. Remove(Count) drops the last
        ' entry, so every exit must pass through that label to keep the stack balanced.
        gcNomProc.Add("FrmOperation:ChangeMessages")

        On Error GoTo GestError

ExitProcedure:
        gcNomProc.Remove(gcNomProc.Count)
        Exit Sub

GestError:
        ' GestError chooses one of three paths: retry the failing statement, skip to the next
        ' statement, or leave through ExitProcedure.
        nGestError = Utilities.GestError()
        If nGestError = gnRESUME_EXECUTION Then
            Resume
        ElseIf nGestError = gnRESUME_NEXT_STATEMENT Then
            Resume Next
        Else
            GoTo ExitProcedure
        End If

    End Sub

    Private Sub EventClick_btnAbort(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAbort.Click

        gcNomProc.Add("FrmOperation:EventClick_btnAbort")

        On Error GoTo GestError

        Dim MsgBoxText As String
        MsgBoxText = m_AbortMsg

        ' Only a No answer keeps the operation running; any other answer clears the in-progress
        ' flag.
        If MessageBox.Show(MsgBoxText, "PADS", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = MsgBoxResult.[No] Then
        Else
            m_OperationInProgr = False
        End If

ExitProcedure:
        gcNomProc.Remove(gcNomProc.Count)
        Exit Sub

GestError:
        nGestError = Utilities.GestError()
        If nGestError = gnRESUME_EXECUTION Then
            Resume
        ElseIf nGestError = gnRESUME_NEXT_STATEMENT Then
            Resume Next
        Else
            GoTo ExitProcedure
        End If

    End Sub

    Private Sub EventLoad_Form(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        gcNomProc.Add("FrmOperation:EventLoad_Form")

        On Error GoTo GestError

        ' Controls are translated under this form's name before the message text is set up.
        g_fMain.Translations.TranslateControls(Name, Me)

        ChangeMessages()

ExitProcedure:
        gcNomProc.Remove(gcNomProc.Count)
        Exit Sub

GestError:
        nGestError = Utilities.GestError()
        If nGestError = gnRESUME_EXECUTION Then
            Resume
        ElseIf nGestError = gnRESUME_NEXT_STATEMENT Then
            Resume Next
        Else
            GoTo ExitProcedure
        End If

    End Sub

End Class

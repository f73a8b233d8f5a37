''' <summary>
''' Dialog where the user evaluates a test or a test point: pass (OK_), middle (MIDDLE_), fail (KO_)
''' or undetermined, with a note of his own beside the automatic one. The caller sets Evaluation,
''' shows the dialog and reads Evaluation back only when it returns OK; Cancel leaves it unchanged.
''' </summary>
Public Class FrmEvaluation

    Private m_Evaluation As structures.struct_TestEval

    ''' <summary>
    ''' Only evaluated and usernote are taken from the dialog; execution, the automatic note and
    ''' the date stay as the caller gave them.
    ''' </summary>
    Public Property Evaluation() As structures.struct_TestEval
        Get
            Return m_Evaluation
        End Get
        Set(ByVal value As structures.struct_TestEval)
            m_Evaluation = value
            FillControlValues()
        End Set
    End Property

    Private Function OptionButtons() As RadioButton()
        ' Same order as EVALUATED_ and as the OPT_ members of enum_EVALUATE.
        Return New RadioButton() {optUndetermined, optOK, optMiddle, optKO}
    End Function

    Private Sub FillControlValues()
        Dim opts() As RadioButton = OptionButtons()
        Dim idx As Integer = CInt(m_Evaluation.evaluated)
        ' A value outside the four options counts as undetermined.
        If idx < 0 Or idx > opts.GetUpperBound(0) Then idx = 0
        opts(idx).Checked = True
        txtAutomaticNotes.Text = m_Evaluation.automaticnote
        txtUserNotes.Text = m_Evaluation.usernote
    End Sub

    ''' <summary>
    ''' btnOK carries DialogResult.OK, so the dialog closes after this handler has run.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim opts() As RadioButton = OptionButtons()
        For i As Integer = 0 To opts.GetUpperBound(0)
            If opts(i).Checked Then m_Evaluation.evaluated = CType(i, structures.EVALUATED_)
        Next
        m_Evaluation.usernote = txtUserNotes.Text
    End Sub

    Private Sub FrmEvaluation_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The options read as the report prints them, in the current language.
            Dim opts() As RadioButton = OptionButtons()
            For i As Integer = 0 To opts.GetUpperBound(0)
                opts(i).Text = MD_STSPRO.GetEvaluatedDesc(CType(i, structures.EVALUATED_))
            Next
            Me.Text = MDMessages.Messages(113)
            g_fMain.Translations.TranslateControls(Me.Name, Me)
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub
End Class

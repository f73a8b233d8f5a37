' This form sets print options for a report. On load it fills its checkboxes from the shared
' IniMngr environment preferences, and it writes them back only when Preview is pressed. The
' caller must set ShowPrintExcitationPoints and ShowPrintWindingAutoCharts before the form loads,
' because those values decide which optional checkboxes are shown. The Notes and Logo buttons open
' child dialogs that update the shared print notes and logo. Each handler adds its name to
' gcNomProc on entry and removes the last entry on exit, sending errors through GestError.
Imports STSPrint.MDDatabase
Imports STSPrint.RalranorFuncs
Imports System.IO

Namespace STSPrint
Public Class FrmPrintSetup

#Region "Declarations"

    Private _langManager As LanguagesManager
    ''' <summary>
    ''' These two flags are read only in the Load handler, so changing them after the form has
    ''' loaded does not change checkbox visibility.
    ''' </summary>
    Private _showPrintExcitationPoints As Boolean
    Private _showPrintWindingAutoCharts As Boolean
#End Region

    Public Sub New()
        ' Llamada necesaria para el diseñador.
        InitializeComponent()
    End Sub

#Region "Properties"

    Public Property LangManager() As LanguagesManager
        Get
            LangManager = _langManager
        End Get
        Set(ByVal Value As LanguagesManager)
            _langManager = Value
        End Set
    End Property

    Public Property ShowPrintExcitationPoints() As Boolean
        Get
            Return _showPrintExcitationPoints
        End Get
        Set(value As Boolean)
            _showPrintExcitationPoints = value
        End Set
    End Property

    Public Property ShowPrintWindingAutoCharts() As Boolean
        Get
            Return _showPrintWindingAutoCharts
        End Get
        Set(value As Boolean)
            _showPrintWindingAutoCharts = value
        End Set
    End Property
#End Region

#Region "Form Methods"

    Private Sub ChangeMessages()
        gcNomProc.Add("FrmPrintSetup:ChangeMessages")
        On Error GoTo ControlError

        GoTo EndProc
ControlError:
        ' GestError's result picks the recovery: 1 retries the failing statement, 2 resumes after
        ' it, and 0 falls through to EndProc so the tracking entry is still removed.
        nGestError = GestError(False)
        Select Case nGestError
            Case 1 : Resume
            Case 2 : Resume Next
            Case 0 : nGestError = 0
        End Select

EndProc:
        ' This removes the last entry, which is this procedure's own name only while every nested
        ' call removes its own entry in the same way.
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    Private Sub EventLoad_frmPrintSetup(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles MyBase.Load
        gcNomProc.Add("FrmPrintSetup:EventLoad_frmPrintSetup")
        On Error GoTo ControlError

        'translate the form
        LangManager.TranslateControls(Me.Name, Me)

        Me.chkPrintDateTimeOfTest.Checked = IniMngr.g_EnvironmentPref.PrintDateTimeOfTest
        Me.chkNotesPage.Checked = IniMngr.g_EnvironmentPref.PrintShowNotes
        Me.chkPrintExcitationPoints.Checked = IniMngr.g_EnvironmentPref.PrintExcitationPoints
        Me.chkPrintWindingAutoSamplesGraphs.Checked = IniMngr.g_EnvironmentPref.PrintWindingAutoCharts
        ' Notes editing is enabled only while the notes page is enabled, and the CheckedChanged
        ' handler keeps the two in step after load.
        Me.btnModifyNotes.Enabled = IniMngr.g_EnvironmentPref.PrintShowNotes
        Me.chkPrintExcitationPoints.Visible = Me.ShowPrintExcitationPoints

        Me.chkPrintWindingAutoSamplesGraphs.Visible = Me.ShowPrintWindingAutoCharts


        ChangeMessages()

        GoTo EndProc
ControlError:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1 : Resume
            Case 2 : Resume Next
            Case 0 : nGestError = 0
        End Select
EndProc:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    Private Sub EventClick_Buttons(ByVal sender As System.Object, ByVal e As System.EventArgs) _
         Handles btnLoadLogo.Click, btnPreview.Click, btnModifyNotes.Click
        gcNomProc.Add("FrmPrintSetup:EventClick_Buttons")
        On Error GoTo ControlError

        Dim tfrmNotes As FrmNotes
        Dim frmLogoDlg As frmLogo
        Dim loadedLogo As Image = Nothing
        Dim obj As Object

        ' One handler serves all three buttons, branching on which control raised the click.
        If sender Is btnModifyNotes Then
            tfrmNotes = New FrmNotes
            With tfrmNotes
                .LangManager = Me.LangManager
                ' The notes are copied into the dialog and copied back only on OK, so cancelling
                ' leaves g_PrintNotes unchanged.
                .PT_Notes = g_PrintNotes

                .ShowDialog()

                If .DialogResult = DialogResult.OK Then
                    g_PrintNotes = .PT_Notes
                End If
            End With
            tfrmNotes.Dispose()
            tfrmNotes = Nothing
        ElseIf sender Is btnLoadLogo Then
            frmLogoDlg = New frmLogo
            frmLogoDlg.LangManager = Me.LangManager

            With frmLogoDlg
                ' With no saved path, the dialog starts at the application folder with the
                ' in-memory logo. Otherwise it gets the saved path, plus the image read from that
                ' file if the file exists.
                If IniMngr.g_EnvironmentPref.PrintLogoPath = "" Then
                    .LogoPath = Application.StartupPath
                    .LogoImage = IniMngr.g_LogoImage
                Else
                    .LogoPath = IniMngr.g_EnvironmentPref.PrintLogoPath
                    If File.Exists(IniMngr.g_EnvironmentPref.PrintLogoPath) = True Then
                        loadedLogo = Image.FromFile(IniMngr.g_EnvironmentPref.PrintLogoPath)
                        .LogoImage = loadedLogo
                    End If
                End If

                ' Any result other than Cancel counts as acceptance and stores the dialog's path
                ' and image.
                If .ShowDialog(Me) <> Windows.Forms.DialogResult.Cancel Then
                    IniMngr.g_EnvironmentPref.PrintLogoPath = .LogoPath
                    IniMngr.g_LogoImage = .LogoImage
                End If

                .Dispose()
            End With

            ' The image read from disk is disposed unless it became IniMngr.g_LogoImage, which
            ' would still be using it.
            If loadedLogo IsNot Nothing AndAlso loadedLogo IsNot IniMngr.g_LogoImage Then loadedLogo.Dispose()

            frmLogoDlg = Nothing

        ElseIf sender Is btnPreview Then

            ' The confirmation is asked only when the winding chart option is both visible and
            ' checked. Answering No jumps to EndProc, leaving the preferences unsaved and the form
            ' open.
            If Me.chkPrintWindingAutoSamplesGraphs.Checked And Me.chkPrintWindingAutoSamplesGraphs.Visible Then
                obj = ReportMessages
                If MessageBox.Show(CStr(obj(745)), "PADS", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then GoTo EndProc
            End If
            ' Checkbox states reach the preferences only here, so closing the form any other way
            ' keeps the previous settings.
            IniMngr.g_EnvironmentPref.PrintDateTimeOfTest = Me.chkPrintDateTimeOfTest.Checked
            IniMngr.g_EnvironmentPref.PrintShowNotes = Me.chkNotesPage.Checked

            IniMngr.g_EnvironmentPref.PrintExcitationPoints = Me.chkPrintExcitationPoints.Checked

            IniMngr.g_EnvironmentPref.PrintWindingAutoCharts = Me.chkPrintWindingAutoSamplesGraphs.Checked

            DialogResult = DialogResult.OK
            Me.Close()
        End If

        GoTo EndProc
ControlError:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1 : Resume
            Case 2 : Resume Next
            Case 0 : nGestError = 0
        End Select
EndProc:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    Private Sub EventCheckedChanged_chkNotesPage(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkNotesPage.CheckedChanged
        Me.btnModifyNotes.Enabled = CType(sender, CheckBox).Checked
    End Sub

#End Region

End Class
End Namespace

' Shows eight header text fields that are filled from the global g_EnvironmentPref on load and
' copied back to it when the control is validated. Loading also enables or locks the field panel
' from the header's ReadOnly_ flag and translates the captions. Each procedure pushes its name
' onto gcNomProc on entry and pops it at ExitProc, and GestError decides whether a failing line is
' retried, skipped or abandoned.
Option Explicit On
Imports STSPrint

Public Class ucHeader

    Private m_IsLoaded As Boolean
    ''' <summary>
    ''' Must be assigned through PT_MyData before Load fires, because the Load handler reads
    ''' FileHeader.ReadOnly_ from it.
    ''' </summary>
    Private m_MyData As MDDatabase.structDatabase

    Friend Property PT_MyData() As MDDatabase.structDatabase
        Get
            Return m_MyData
        End Get
        Set(value As MDDatabase.structDatabase)
            m_MyData = value
        End Set
    End Property

    Sub New()

        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
        If gcNomProc Is Nothing Then gcNomProc = New Collection
    End Sub
    Private Sub LoadSettings()
        gcNomProc.Add("ucHeader:LoadSettings")
        On Error GoTo ErrorHandler

        txtSubstation.Text = g_EnvironmentPref.HeaderSubstation
        txtFeeder.Text = g_EnvironmentPref.HeaderFeeder
        txtLocation.Text = g_EnvironmentPref.HeaderLocation
        txtManufacturer.Text = g_EnvironmentPref.HeaderManufacturer
        txtModel.Text = g_EnvironmentPref.HeaderModel
        txtSerialNumber.Text = g_EnvironmentPref.HeaderSerialNumber
        txtOperator.Text = g_EnvironmentPref.HeaderOperator
        txtInstrumentSN.Text = g_EnvironmentPref.HeaderInstrumentSN

        GoTo ExitProc
ErrorHandler:
        nGestError = GestError(False)
        ' A result of 1 retries the failing line and 2 skips it. Any other value leaves through
        ' ExitProc, so the name is still popped.
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case Else
                GoTo ExitProc
        End Select
ExitProc:
        ' Collection indexes start at 1, so Remove(Count) drops the name pushed at entry.
        gcNomProc.Remove(gcNomProc.Count)
    End Sub
    Private Sub SaveSettings()
        gcNomProc.Add("ucHeader:SaveSettings")
        On Error GoTo ErrorHandler

        g_EnvironmentPref.HeaderSubstation = txtSubstation.Text
        g_EnvironmentPref.HeaderFeeder = txtFeeder.Text
        g_EnvironmentPref.HeaderLocation = txtLocation.Text
        g_EnvironmentPref.HeaderManufacturer = txtManufacturer.Text
        g_EnvironmentPref.HeaderModel = txtModel.Text
        g_EnvironmentPref.HeaderSerialNumber = txtSerialNumber.Text
        g_EnvironmentPref.HeaderOperator = txtOperator.Text
        g_EnvironmentPref.HeaderInstrumentSN = txtInstrumentSN.Text

        GoTo ExitProc
ErrorHandler:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case Else
                GoTo ExitProc
        End Select
ExitProc:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub
    Private Sub EventLoad_ucHeader(sender As Object, e As EventArgs) Handles Me.Load
        gcNomProc.Add("ucHeader:EventLoad_ucHeader")
        On Error GoTo ErrorHandler

        m_IsLoaded = False
        LoadSettings()

        ' Not inverts the flag, so ReadOnly_ = True passes False and the fields cannot be edited.
        EnableControls(PnlHeader, Not m_MyData.FileHeader.ReadOnly_)

        g_fMain.Translations.TranslateControls(Me.Name, Me)

        m_IsLoaded = True

        GoTo ExitProc

ErrorHandler:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case Else
                GoTo ExitProc
        End Select
ExitProc:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    Private Sub EventValidated_ucHeader(sender As Object, e As EventArgs) Handles Me.Validated
        ' Runs only after validation succeeds. It pushes no name of its own, but SaveSettings
        ' pushes and pops its own.
        SaveSettings()
    End Sub

End Class

''' <summary>
''' Edits the notes printed on the report's notes page. LangManager must be set before showing;
''' PT_Notes is read back after OK.
''' </summary>
Namespace STSPrint
Public Class FrmNotes

    Private _langManager As LanguagesManager

    Public Property LangManager() As LanguagesManager
        Get
            Return _langManager
        End Get
        Set(ByVal Value As LanguagesManager)
            _langManager = Value
        End Set
    End Property

    Public Property PT_Notes() As String
        Get
            Return txtNotes.Text
        End Get
        Set(ByVal Value As String)
            txtNotes.Text = Value
        End Set
    End Property

    Private Sub EventLoad_FrmNotes(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LangManager.TranslateControls(Me.Name, Me)
    End Sub

End Class
End Namespace

' Lets the user pick a bitmap or JPEG logo, shows it scaled down to fit within 600 pixels, and
' exposes the chosen image and its path through properties. A caller sets LangManager, and may
' preset LogoImage, before the form loads. Loading translates the controls and displays any preset
' image. Browsing replaces both the image and the path. Procedures record their names on gcNomProc
' and send errors to GestError.
Namespace STSPrint
Public Class frmLogo
    Private m_LogoPath As String
    Private m_LogoImage As System.Drawing.Image
    Private _langManager As LanguagesManager

    Public Property LogoImage() As System.Drawing.Image
        Get
            ' With no image assigned, the getter falls back to whatever the picture box currently
            ' shows and caches it.
            If m_LogoImage Is Nothing Then
                m_LogoImage = Me.picLogo.Image
            End If
            Return m_LogoImage
        End Get
        Set(ByVal Value As System.Drawing.Image)
            m_LogoImage = Value
        End Set
    End Property

    ''' <summary>
    ''' The path is filled only by browsing or by a caller; showing a preset image in LoadLogo
    ''' leaves it unchanged.
    ''' </summary>
    Public Property LogoPath() As String
        Get
            Return m_LogoPath
        End Get
        Set(ByVal Value As String)
            m_LogoPath = Value
        End Set
    End Property
    Public Property LangManager() As LanguagesManager
        Get
            Return Me._langManager
        End Get
        Set(ByVal Value As LanguagesManager)
            Me._langManager = Value
        End Set
    End Property
#Region "Events"

    ' Choose an image file and open it.
    Private Sub EventClick_btnBrowse(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        gcNomProc.Add("FrmLogo:EventClick_btnBrowse")
        On Error GoTo GestError
        ' Display the Open dialog. If the user clicked OK.
        ' Load the selected image.
        Dim dlg As New OpenFileDialog()
        With dlg
            .CheckFileExists = True
            .Filter = "Image files|*.bmp;*.jpg"
            .FilterIndex = 1
            If .ShowDialog() = DialogResult.OK Then
                ' AutoSize first makes the box take the image's own size, which ScaleImage then
                ' reads as its starting dimensions.
                picLogo.SizeMode = PictureBoxSizeMode.AutoSize
                picLogo.Image = System.Drawing.Image.FromFile(.FileName)

                ScaleImage()

                picLogo.Refresh()

                Me.m_LogoPath = .FileName
                Me.m_LogoImage = picLogo.Image
            End If
        End With


        GoTo ExitProc
GestError:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                GoTo ExitProc
        End Select

ExitProc:
        ' The dialog is disposed here so it is released on every exit path, including after an
        ' error.
        If dlg IsNot Nothing Then dlg.Dispose()
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    Private Sub EventLoad_frmLogo(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' This handler has no error trap, so LangManager must be assigned before the form is
        ' shown.
        LangManager.TranslateControls(Me.Name, Me)
        ChangeMessages()
        LoadLogo()
    End Sub

    Private Sub LoadLogo()
        gcNomProc.Add("frmLogo:LoadLogo")

        On Error GoTo GestError

        ' Without a preset image the picture box is left as it is.
        If Not (m_LogoImage Is Nothing) Then
            picLogo.Image = m_LogoImage
            ScaleImage()
            picLogo.Refresh()
        End If


        GoTo ExitProc
GestError:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                GoTo ExitProc
        End Select

ExitProc:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

#End Region


#Region "Procedures"

    Private Sub ScaleImage()
        gcNomProc.Add("frmLogo:ScaleImage")

        On Error GoTo GestError

        Dim nScaleFactor As Double
        Dim n1, n2 As Double

        ' S'estableix una factor d'zoom basat en el gran que sigui
        ' el projecte.
        picLogo.SizeMode = PictureBoxSizeMode.StretchImage
        ' Each ratio measures how far a side exceeds 600 pixels. The larger ratio, used only when
        ' above 1, shrinks both sides equally: 1200x900 gives 2 and 1.5, so the box becomes
        ' 600x450, and StretchImage fits the picture to it.
        n1 = picLogo.Width / 600
        n2 = picLogo.Height / 600

        If n1 > 1 Or n2 > 1 Then
            nScaleFactor = Math.Max(n1, n2)
        Else
            nScaleFactor = 1
        End If
        ' S'escala el logotip
        picLogo.Height = picLogo.Height / nScaleFactor
        picLogo.Width = picLogo.Width / nScaleFactor


        GoTo ExitProc
GestError:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                GoTo ExitProc
        End Select

ExitProc:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub


#End Region


#Region "Public methods"

    Private Sub ChangeMessages()

    End Sub

#End Region

End Class
End Namespace

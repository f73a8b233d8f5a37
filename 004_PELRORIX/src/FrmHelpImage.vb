' Shows up to four help images, one per tab, from paths set before the form loads. Load drops the
' tab for each empty path, loads each existing file into its picture box, and shows a not-found
' label otherwise.
Option Compare Text

Public Class FrmHelpImage
    ''' <summary>
    ''' Load reads these paths only once, so a later change does not reload images, though
    ''' Ctrl+double-click shows the current value.
    ''' </summary>
    Public Property Filename As String = String.Empty
    Public Property FilenameStcs As String = String.Empty
    Public Property FilenameStcsPlus As String = String.Empty
    Public Property FilenameStde As String = String.Empty

#Region "FrmHelpImage / Methods"

    Private Sub FrmHelpImage_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            g_fMain.Translations.TranslateControls(Name, Me)

            ' Tabs are removed from index 3 downward so each removal leaves the lower indices in
            ' place; e.g. with FilenameStcs and FilenameStde empty, index 3 then 1 go, leaving the
            ' default and StcsPlus tabs.
            If (String.IsNullOrEmpty(FilenameStde)) Then
                tcImages.TabPages.RemoveAt(3)
            End If

            If (String.IsNullOrEmpty(FilenameStcsPlus)) Then
                tcImages.TabPages.RemoveAt(2)
            End If

            If (String.IsNullOrEmpty(FilenameStcs)) Then
                tcImages.TabPages.RemoveAt(1)
            End If

            If (String.IsNullOrEmpty(Filename)) Then
                tcImages.TabPages.RemoveAt(0)
            End If

            ' A non-empty path to a missing file keeps its tab and shows the not-found label
            ' there.
            If (Not String.IsNullOrEmpty(Filename) AndAlso IO.File.Exists(Filename)) Then
                pctHelpImageDefault.Load(Filename)
            Else
                lblDefaultNotFound.Visible = True
            End If

            If (Not String.IsNullOrEmpty(FilenameStcs) AndAlso IO.File.Exists(FilenameStcs)) Then
                pctHelpImageStcs.Load(FilenameStcs)
            Else
                lblStcsNotFound.Visible = True
            End If

            If (Not String.IsNullOrEmpty(FilenameStcsPlus) AndAlso IO.File.Exists(FilenameStcsPlus)) Then
                pctHelpImageStcsPlus.Load(FilenameStcsPlus)
            Else
                lblStcsPlusNotFound.Visible = True
            End If

            If (Not String.IsNullOrEmpty(FilenameStde) AndAlso IO.File.Exists(FilenameStde)) Then
                pctHelpImageStde.Load(FilenameStde)
            Else
                lblStdeNotFound.Visible = True
            End If
        Catch ex As Exception
            ' A failure, such as an unreadable image, skips the remaining steps.
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    Private Sub pctHelpImageDefault_DoubleClick(sender As Object, e As EventArgs) Handles pctHelpImageDefault.DoubleClick
        On Error Resume Next

        ' All four handlers write to the same lblFilename, so it shows the path of the last image
        ' Ctrl+double-clicked.
        If (ModifierKeys.HasFlag(Keys.Control)) Then
            lblFilename.Text = Filename
        End If
    End Sub

    Private Sub pctHelpImageStcs_DoubleClick(sender As Object, e As EventArgs) Handles pctHelpImageStcs.DoubleClick
        On Error Resume Next

        If (ModifierKeys.HasFlag(Keys.Control)) Then
            lblFilename.Text = FilenameStcs
        End If
    End Sub

    Private Sub pctHelpImageStcsPlus_DoubleClick(sender As Object, e As EventArgs) Handles pctHelpImageStcsPlus.DoubleClick
        On Error Resume Next

        If (ModifierKeys.HasFlag(Keys.Control)) Then
            lblFilename.Text = FilenameStcsPlus
        End If
    End Sub

    Private Sub pctHelpImageStde_DoubleClick(sender As Object, e As EventArgs) Handles pctHelpImageStde.DoubleClick
        On Error Resume Next

        If (ModifierKeys.HasFlag(Keys.Control)) Then
            lblFilename.Text = FilenameStde
        End If
    End Sub

#End Region

End Class

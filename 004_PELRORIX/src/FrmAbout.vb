Option Explicit On 
Option Strict On

Imports System.Reflection
Imports System.Diagnostics

Public Class FrmAbout

#Region " Events "

    Private Sub EventLoad_FrmAbout(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            g_fMain.Translations.TranslateControls(Me.Name, Me)
            Dim CustomAttribute As Object
            ' Appended after translation so the translated name is kept.
            Me.lbApplication.Text &= "V. " & GetProgramVersion(Application.ProductVersion)

            Dim ExecutingAssembly As Assembly = [Assembly].GetExecutingAssembly()
            For Each CustomAttribute In ExecutingAssembly.GetCustomAttributes(True)
                If TypeOf CustomAttribute Is AssemblyCopyrightAttribute Then
                    Me.lbCopyRight.Text = CType(CustomAttribute, AssemblyCopyrightAttribute).Copyright
                End If
            Next
            ' Only characters 0 to 19 of the label are clickable; the click handler opens this
            ' LinkData URL, not the displayed text.
            lbWebSite.Links.Add(0, 20, "http://www.company.example")
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        Try
            Me.Close()
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    Private Sub lbWebSite_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lbWebSite.LinkClicked
        Try
            ' Process.Start with a plain string hands the URL to the shell, which opens it with
            ' the default handler.
            Process.Start(e.Link.LinkData.ToString())
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

#End Region

#Region " Procedures & Functions "

    Private Function GetProgramVersion(ByVal Version As String) As String
        Dim vers As String = String.Empty
        Try
            If Version.LastIndexOf(".") > 0 Then
                vers = Version.Substring(0, Version.LastIndexOf("."))
            Else
                vers = Version
            End If
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
        Return vers
    End Function

#End Region

End Class

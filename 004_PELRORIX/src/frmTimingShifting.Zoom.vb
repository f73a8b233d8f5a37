' Handles zooming and trackbar hover feedback for the three phase plots on the timing-shifting
' form. The zoom-type combo decides which of each plot's first two axes accept zooming. The reset
' button restores the axes only on plots where either axis still allows zoom. Both routines with
' error handling add their name to gcNomProc on entry and remove the last entry once they reach
' Weiter_. One shared enter handler and one shared leave handler serve all twelve trackbars,
' tinting and then restoring their background.
Option Compare Text

Partial Public Class frmTimingShifting
    Inherits System.Windows.Forms.Form

    Private Sub cmbPlotZoomType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbPlotZoomType.SelectedIndexChanged
        Const cnRoutName As String = "frmTimingShifting:cmbPlotZoomType_SelectedIndexChanged"
        gcNomProc.Add(cnRoutName)
        On Error GoTo Err_
        ' a drives axis 0 and b drives axis 1. Both start True, so an index outside 0–2, such as
        ' -1 with nothing selected, leaves zoom on for both axes.
        Dim a As Boolean = True
        Dim b As Boolean = True
        Select Case cmbPlotZoomType.SelectedIndex
            Case 0 'Zoom X
                a = True
                b = False
            ' Index 1 zooms axis 1 only, the counterpart of the X-only case 0.
            Case 1
                a = False
                b = True
            Case 2 'X/Y
                a = True
                b = True
        End Select
        ' The same pair is applied to every plot, so all three end up with one shared zoom mode.
        plotPhaseA.Model.Axes(0).IsZoomEnabled = a
        plotPhaseA.Model.Axes(1).IsZoomEnabled = b
        plotPhaseB.Model.Axes(0).IsZoomEnabled = a
        plotPhaseB.Model.Axes(1).IsZoomEnabled = b
        plotPhaseC.Model.Axes(0).IsZoomEnabled = a
        plotPhaseC.Model.Axes(1).IsZoomEnabled = b

        GoTo Weiter_
Err_:
        ' GestError's result picks the path: 1 and 2 fall through to Weiter_, and 0 leaves at
        ' once.
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                'Resume
            Case 2
                'Resume Next
            Case 0
                Exit Sub
        End Select
Weiter_:
        ' Removes the entry at position Count, the name added on entry.
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    Private Sub btnPlotResetZoom_Click(sender As Object, e As EventArgs) Handles btnPlotResetZoom.Click
        Const cnRoutName As String = "frmTimingShifting:btnPlotResetZoom_Click"
        gcNomProc.Add(cnRoutName)
        On Error GoTo Err_

        ' A plot with zoom disabled on both axes is left as it is and is not redrawn.
        If plotPhaseA.Model.Axes(0).IsZoomEnabled OrElse plotPhaseA.Model.Axes(1).IsZoomEnabled Then
            plotPhaseA.Model.ResetAllAxes()
            plotPhaseA.Refresh()
        End If

        If plotPhaseB.Model.Axes(0).IsZoomEnabled OrElse plotPhaseB.Model.Axes(1).IsZoomEnabled Then
            plotPhaseB.Model.ResetAllAxes()
            plotPhaseB.Refresh()
        End If

        If plotPhaseC.Model.Axes(0).IsZoomEnabled OrElse plotPhaseC.Model.Axes(1).IsZoomEnabled Then
            plotPhaseC.Model.ResetAllAxes()
            plotPhaseC.Refresh()
        End If

        GoTo Weiter_
Err_:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                'Resume
            Case 2
                'Resume Next
            Case 0
                Exit Sub
        End Select
Weiter_:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    Private Sub trbPhaseA_MouseEnter(sender As Object, e As EventArgs) Handles trbPhaseA_A.MouseEnter, trbPhaseA_B.MouseEnter, trbPhaseA_C1.MouseEnter, trbPhaseA_C2.MouseEnter, trbPhaseB_A.MouseEnter, trbPhaseB_B.MouseEnter, trbPhaseB_C1.MouseEnter, trbPhaseB_C2.MouseEnter, trbPhaseC_A.MouseEnter, trbPhaseC_B.MouseEnter, trbPhaseC_C1.MouseEnter, trbPhaseC_C2.MouseEnter
        Try
            ' The sender is converted implicitly, and the empty Catch ignores any failure,
            ' including a sender that is not a TrackBar.
            Dim trbThis As TrackBar = sender
            trbThis.BackColor = Color.AliceBlue
        Catch ex As Exception

        End Try
    End Sub

    Private Sub trbPhase_MouseLeave(sender As Object, e As EventArgs) Handles trbPhaseA_A.MouseLeave, trbPhaseA_B.MouseLeave, trbPhaseA_C1.MouseLeave, trbPhaseA_C2.MouseLeave, trbPhaseB_A.MouseLeave, trbPhaseB_B.MouseLeave, trbPhaseB_C1.MouseLeave, trbPhaseB_C2.MouseLeave, trbPhaseC_A.MouseLeave, trbPhaseC_B.MouseLeave, trbPhaseC_C1.MouseLeave, trbPhaseC_C2.MouseLeave
        Try
            Dim trbThis As TrackBar = sender
            ' Puts back the default control colour that the enter handler replaced.
            trbThis.BackColor = SystemColors.Control
        Catch ex As Exception

        End Try
    End Sub


End Class

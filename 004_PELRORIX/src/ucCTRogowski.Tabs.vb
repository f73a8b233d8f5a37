' Sets single or stability measurement mode when the measures tab changes, keeping the single
' tab's automatic choice, then refreshes the displayed values.
Imports System.Windows.Forms
Imports DPFormLibraryNS
Imports STSPrint.CommonEnums

Partial Public Class ucCTRogowski
    Inherits System.Windows.Forms.UserControl

    Private Sub tabMeasures_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabMeasures.SelectedIndexChanged
        gcNomProc.Add("ucRogowsky:tabMeasures_SelectedIndexChanged")
        On Error GoTo ErrorHandler

        If tabMeasures.SelectedIndex = 0 Then
            m_DummyData.MeasType = CTROGOWSKI_MEASTYPE.SINGLE_
            m_DummyData.AutomaticTest = m_SingleAutomaticTest
        Else
            ' Saves the single-mode checkbox state so selecting tab 0 restores it.
            m_SingleAutomaticTest = chkAuto.Checked
            m_DummyData.AutomaticTest = True
            m_DummyData.MeasType = CTROGOWSKI_MEASTYPE.STABILITY_
        End If

        FillControlValues()
        GoTo FineFunzione
ErrorHandler:

        nGestError = GestError(False)
        ' 1 retries the failing line, 2 skips it, 0 goes to cleanup.
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                'do nothing
        End Select

FineFunzione:
        ' Removes the entry this routine pushed at its start.
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

End Class

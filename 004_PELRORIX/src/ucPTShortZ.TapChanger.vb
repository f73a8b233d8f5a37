' Shows or hides this control's tap-changer inputs and writes edited tap-changer settings back
' into the data. One routine sets which inputs are visible from a record's automatic tap and phase
' settings. Another copies the tap changer held in the edit buffer onto each record of the last
' selected type.
Option Compare Text

Imports STSPrint
Imports STSPrint.MDDatabase

Partial Public Class ucPTShortZ
    Inherits System.Windows.Forms.UserControl

#Region " Variables "

#End Region

#Region " STCS "

    Private Sub SetSTCSOptionsVisibility(ByRef Item As structures.struct_PT_SHORTZ)
        Try

            ' With no automatic tap type, the actual-tap and pulse inputs are hidden as a pair.
            If Item.TapChanger.AutoTap = PT_TAPTYPE.NONE_ Then
                lblSTCSActualTap.Visible = False
                cmbSTCSActualTap.Visible = False

                lblSTCSPulse.Visible = False
                txtSTCSPulse.Visible = False
            Else
                lblSTCSActualTap.Visible = True
                cmbSTCSActualTap.Visible = True

                lblSTCSPulse.Visible = True
                txtSTCSPulse.Visible = True
            End If

            If Item.TapChanger.AutoPhase = PT_TAPPHASE.NONE_ Then
                cmbSTCSPhase.Visible = False
            Else
                cmbSTCSPhase.Visible = True

                ' The list is loaded before the stored phase is selected in it.
                Combos.LoadComboSTCSPhasesShortZ(cmbSTCSPhase)
                Combos.SetComboSTCSPhasesShortZ(cmbSTCSPhase, Item.TapChanger.Phase)

            End If

        Catch ex As Exception
            MDGlobal.g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    Private Sub SyncSTCS()
        Try
            For nCont As Object = 0 To m_MyData.PT_ShortZ.GetUpperBound(0)
                With m_MyData.PT_ShortZ(nCont)
                    ' Only records matching the last selected type are overwritten; all others
                    ' keep their own tap changer.
                    If .ShortZType = m_LastSelectedShortZType Then
                        .TapChanger = m_DummyData.TapChanger.Clone
                    End If
                End With
            Next
        Catch ex As Exception
            MDGlobal.g_fMain.ManageInternalError(ex)
        End Try
    End Sub

#End Region
End Class

' Picks and prepares the result-editing panel for one row of a test plan. CreateByCurrentPlan
' reads the row's test type and checks it against a fixed series of module IDs. For the first
' match it records the panel name, gives the matching user control its own clone of the form's
' database and the row index, and calls Init with the form. A few controls also receive the
' caller's ordinal key after Init. If no branch matches, nothing is set up.
Imports STSPrint
Imports STSPRO.MD_STSPRO
Imports STSPrint.MDDatabase
Imports STSPrint.structures
Imports NPOI.HPSF
Imports NPOI.SS.UserModel
Imports NPOI.HSSF.UserModel
Imports NPOI.XSSF.UserModel
Imports NLog


Partial Public Class FrmResult
    Inherits Form

#Region "ENUMS"
    ''' <summary>
    ''' Members take implicit values 0, 1 and 2 in declared order, so reordering or inserting
    ''' members changes the numbers that any stored or compared value relies on.
    ''' </summary>
    Enum FILE_TYPE
        NEW_
        OPEN_
        DOWNLOAD_
    End Enum

    ''' <summary>
    ''' Members number from 0 (CT) to 7 (RELE) in declared order. Any code that uses these as
    ''' positions or stored values depends on that order staying fixed.
    ''' </summary>
    Private Enum M_IMGICONS
        CT
        VT
        PT
        RES
        MANUAL
        MICROOHM
        SOILRES
        RELE
    End Enum

#End Region

#Region "Create by current plan"

    ''' <summary>
    ''' RowIdx selects the plan row and becomes the control's PlanTestIndex. OrdinalKey reaches only
    ''' the burden-secondary and excitation-curve controls through SetTest. Neither is reassigned
    ''' here despite ByRef. Branches are tested top to bottom and only the first match runs. For
    ''' example, a row whose testtype is VT_RATIO_ELECTRONICS misses every earlier test and lands in
    ''' its own branch.
    ''' </summary>
    Private Sub CreateByCurrentPlan(CurrentPlan() As struct_Testplan, ByRef RowIdx As Integer, ByRef OrdinalKey As Integer)

        Try
            ' Every branch follows the same order: set m_LastSelectedCtlName, assign PT_MyData,
            ' set PlanTestIndex, then call Init(Me). The two that use OrdinalKey call SetTest only
            ' after Init. A new test type should copy this sequence, so that the control holds its
            ' data and row before Init runs.
            If CurrentPlan(RowIdx).testtype = MODULE_ID.CT_MANUAL_MEASURE Then
                ' GetUCPnlNameFromModuleID maps the module ID to the name stored as the last
                ' selected control. Branches that share one user control still store different
                ' names, because each passes its own module ID.
                m_LastSelectedCtlName = GetUCPnlNameFromModuleID(structures.MODULE_ID.CT_MANUAL_MEASURE)
                ' UcManMeasures serves the CT, VT, PT, CB, GG and general manual-measure types.
                ' Only the stored panel name and PlanTestIndex tell these uses apart.
                UcManMeasures.PT_MyData = m_MyDatabase.Clone
                UcManMeasures.PlanTestIndex = RowIdx
                UcManMeasures.Init(Me)

            ElseIf CurrentPlan(RowIdx).testtype = MODULE_ID.CT_RATIO_POLARITY_CURRENT_MODE Then
                m_LastSelectedCtlName = GetUCPnlNameFromModuleID(structures.MODULE_ID.CT_RATIO_POLARITY_CURRENT_MODE)
                UcCTRatioI.PT_MyData = m_MyDatabase.Clone
                UcCTRatioI.PlanTestIndex = RowIdx
                UcCTRatioI.Init(Me)

            ElseIf CurrentPlan(RowIdx).testtype = MODULE_ID.CT_RATIO_POLARITY_IEC9 Then
                m_LastSelectedCtlName = GetUCPnlNameFromModuleID(structures.MODULE_ID.CT_RATIO_POLARITY_IEC9)
                UcCTRatioIEC9.PT_MyData = m_MyDatabase.Clone
                UcCTRatioIEC9.PlanTestIndex = RowIdx
                UcCTRatioIEC9.Init(Me)

            ElseIf CurrentPlan(RowIdx).testtype = MODULE_ID.CT_RATIO_POLARITY_VOLTAGE_MODE Then
                m_LastSelectedCtlName = GetUCPnlNameFromModuleID(structures.MODULE_ID.CT_RATIO_POLARITY_VOLTAGE_MODE)
                UcCTRatioV.PT_MyData = m_MyDatabase.Clone
                UcCTRatioV.PlanTestIndex = RowIdx
                UcCTRatioV.Init(Me)

            ElseIf CurrentPlan(RowIdx).testtype = MODULE_ID.CT_WINDING_OR_BURDEN_RESISTANCE Then
                m_LastSelectedCtlName = GetUCPnlNameFromModuleID(structures.MODULE_ID.CT_WINDING_OR_BURDEN_RESISTANCE)
                UcCTWinding.PT_MyData = m_MyDatabase.Clone
                ' The flag is True only when the form's result type is CURRENT_TRANSFORMER. A
                ' POWER_TRANSFORMER result, for example, gives False. It is set before Init, like
                ' the data and index.
                UcCTWinding.PT_IsCurrentTransf = m_ResultType = RESULT_TYPE.CURRENT_TRANSFORMER
                UcCTWinding.PlanTestIndex = RowIdx
                UcCTWinding.Init(Me)

            ElseIf CurrentPlan(RowIdx).testtype = MODULE_ID.CT_LOW_POWER_RATIO Then
                m_LastSelectedCtlName = GetUCPnlNameFromModuleID(structures.MODULE_ID.CT_LOW_POWER_RATIO)
                UcCTLowPower.PT_MyData = m_MyDatabase.Clone
                UcCTLowPower.PlanTestIndex = RowIdx
                UcCTLowPower.Init(Me)

            ElseIf CurrentPlan(RowIdx).testtype = MODULE_ID.CT_VOLTAGE_WITHSTAND Then
                m_LastSelectedCtlName = GetUCPnlNameFromModuleID(structures.MODULE_ID.CT_VOLTAGE_WITHSTAND)
                UcCTWithstand.PT_MyData = m_MyDatabase.Clone
                UcCTWithstand.PlanTestIndex = RowIdx
                UcCTWithstand.Init(Me)

            ElseIf CurrentPlan(RowIdx).testtype = MODULE_ID.CT_ROGOWSKY_RATIO Then
                m_LastSelectedCtlName = GetUCPnlNameFromModuleID(structures.MODULE_ID.CT_ROGOWSKY_RATIO)
                UcCTRogowski.PT_MyData = m_MyDatabase.Clone
                UcCTRogowski.PlanTestIndex = RowIdx
                UcCTRogowski.Init(Me)

            ElseIf CurrentPlan(RowIdx).testtype = MODULE_ID.CT_ALF Then
                m_LastSelectedCtlName = GetUCPnlNameFromModuleID(structures.MODULE_ID.CT_ALF)
                UcCTALF.PT_MyData = m_MyDatabase.Clone
                UcCTALF.PlanTestIndex = RowIdx
                UcCTALF.Init(Me)

            ElseIf CurrentPlan(RowIdx).testtype = MODULE_ID.CT_BURDEN_SECONDARY_SIDE Then
                m_LastSelectedCtlName = GetUCPnlNameFromModuleID(structures.MODULE_ID.CT_BURDEN_SECONDARY_SIDE)
                UcCTBurdenSS.PT_MyData = m_MyDatabase.Clone
                UcCTBurdenSS.PlanTestIndex = RowIdx
                UcCTBurdenSS.Init(Me)
                ' SetTest runs after Init and passes the caller's ordinal key, so the control is
                ' initialised before being pointed at a specific test.
                UcCTBurdenSS.SetTest(OrdinalKey)

            ElseIf CurrentPlan(RowIdx).testtype = MODULE_ID.CT_POLARITY_BY_IMPULSES Then
                m_LastSelectedCtlName = GetUCPnlNameFromModuleID(structures.MODULE_ID.CT_POLARITY_BY_IMPULSES)
                UcCTPolarity.PT_MyData = m_MyDatabase.Clone
                UcCTPolarity.PlanTestIndex = RowIdx
                UcCTPolarity.Init(Me)

            ElseIf CurrentPlan(RowIdx).testtype = MODULE_ID.CT_EXCITATION_CURVE Then
                m_LastSelectedCtlName = GetUCPnlNameFromModuleID(structures.MODULE_ID.CT_EXCITATION_CURVE)
                UcCTExcitation.PT_MyData = m_MyDatabase.Clone
                UcCTExcitation.PlanTestIndex = RowIdx
                UcCTExcitation.Init(Me)
                ' As with the burden-secondary control, the ordinal key is applied only after Init
                ' has run with the data and row index already set.
                UcCTExcitation.SetTest(OrdinalKey)

            ElseIf CurrentPlan(RowIdx).testtype = MODULE_ID.VT_MANUAL_MEASURE Then
                m_LastSelectedCtlName = GetUCPnlNameFromModuleID(structures.MODULE_ID.VT_MANUAL_MEASURE)
                UcManMeasures.PT_MyData = m_MyDatabase.Clone
                UcManMeasures.PlanTestIndex = RowIdx
                UcManMeasures.Init(Me)

            ElseIf CurrentPlan(RowIdx).testtype = MODULE_ID.VT_VOLTAGE_WITHSTAND Then
                m_LastSelectedCtlName = GetUCPnlNameFromModuleID(structures.MODULE_ID.VT_VOLTAGE_WITHSTAND)
                UcVTWithstand.PT_MyData = m_MyDatabase.Clone
                UcVTWithstand.PlanTestIndex = RowIdx
                UcVTWithstand.Init(Me)

            ElseIf CurrentPlan(RowIdx).testtype = MODULE_ID.VT_RATIO Then
                m_LastSelectedCtlName = GetUCPnlNameFromModuleID(structures.MODULE_ID.VT_RATIO)
                UcVTRatio.PT_MyData = m_MyDatabase.Clone
                UcVTRatio.PlanTestIndex = RowIdx
                UcVTRatio.Init(Me)

            ElseIf CurrentPlan(RowIdx).testtype = MODULE_ID.VT_RATIO_ELECTRONICS Then
                m_LastSelectedCtlName = GetUCPnlNameFromModuleID(structures.MODULE_ID.VT_RATIO_ELECTRONICS)
                ' VT_RATIO_ELECTRONICS reuses UcVTRatio with the same three steps as VT_RATIO. The
                ' two differ here only in the panel name that is recorded.
                UcVTRatio.PT_MyData = m_MyDatabase.Clone
                UcVTRatio.PlanTestIndex = RowIdx
                UcVTRatio.Init(Me)

            ElseIf CurrentPlan(RowIdx).testtype = MODULE_ID.VT_RATIO_POLARITY_IEC9 Then
                m_LastSelectedCtlName = GetUCPnlNameFromModuleID(structures.MODULE_ID.VT_RATIO_POLARITY_IEC9)
                UcVTRatioIEC9.PT_MyData = m_MyDatabase.Clone
                UcVTRatioIEC9.PlanTestIndex = RowIdx
                UcVTRatioIEC9.Init(Me)

            ElseIf CurrentPlan(RowIdx).testtype = MODULE_ID.VT_POLARITY_BY_IMPULSES Then
                m_LastSelectedCtlName = GetUCPnlNameFromModuleID(structures.MODULE_ID.VT_POLARITY_BY_IMPULSES)
                ' VT polarity by impulses reuses the CT polarity control. The stored panel name
                ' comes from the VT module ID, while the control, data and row index are handled
                ' exactly as for CT.
                UcCTPolarity.PT_MyData = m_MyDatabase.Clone
                UcCTPolarity.PlanTestIndex = RowIdx
                UcCTPolarity.Init(Me)

            ElseIf CurrentPlan(RowIdx).testtype = MODULE_ID.CT_POLARITY_BY_IMPULSES Then
                m_LastSelectedCtlName = GetUCPnlNameFromModuleID(structures.MODULE_ID.CT_POLARITY_BY_IMPULSES)
                UcCTPolarity.PT_MyData = m_MyDatabase.Clone
                UcCTPolarity.PlanTestIndex = RowIdx
                UcCTPolarity.Init(Me)

            ElseIf CurrentPlan(RowIdx).testtype = MODULE_ID.VT_BURDEN Then
                m_LastSelectedCtlName = GetUCPnlNameFromModuleID(structures.MODULE_ID.VT_BURDEN)
                UcVTBurden.PT_MyData = m_MyDatabase.Clone
                UcVTBurden.PlanTestIndex = RowIdx
                UcVTBurden.Init(Me)

            ElseIf CurrentPlan(RowIdx).testtype = MODULE_ID.PT_VOLTAGE_WITHSTAND Then
                m_LastSelectedCtlName = GetUCPnlNameFromModuleID(structures.MODULE_ID.PT_VOLTAGE_WITHSTAND)
                ' Power-transformer withstand reuses the VT withstand control. The only difference
                ' is the recorded panel name, which comes from PT_VOLTAGE_WITHSTAND.
                UcVTWithstand.PT_MyData = m_MyDatabase.Clone
                UcVTWithstand.PlanTestIndex = RowIdx
                UcVTWithstand.Init(Me)

            ElseIf CurrentPlan(RowIdx).testtype = MODULE_ID.PT_WINDING_RESISTANCE Then
                m_LastSelectedCtlName = GetUCPnlNameFromModuleID(structures.MODULE_ID.PT_WINDING_RESISTANCE)
                UcPTWinding.PT_MyData = m_MyDatabase.Clone
                UcPTWinding.PlanTestIndex = RowIdx
                UcPTWinding.Init(Me)

            ElseIf CurrentPlan(RowIdx).testtype = MODULE_ID.PT_MANUAL_MEASURE Then
                m_LastSelectedCtlName = GetUCPnlNameFromModuleID(structures.MODULE_ID.PT_MANUAL_MEASURE)
                UcManMeasures.PT_MyData = m_MyDatabase.Clone
                UcManMeasures.PlanTestIndex = RowIdx
                UcManMeasures.Init(Me)

            ElseIf CurrentPlan(RowIdx).testtype = MODULE_ID.PT_RATIO Then
                m_LastSelectedCtlName = GetUCPnlNameFromModuleID(structures.MODULE_ID.PT_RATIO)
                UcPTRatioTap.PT_MyData = m_MyDatabase.Clone
                UcPTRatioTap.PlanTestIndex = RowIdx
                UcPTRatioTap.Init(Me)

            ElseIf CurrentPlan(RowIdx).testtype = MODULE_ID.PT_WINDING_RESISTANCE_AUTO Then
                m_LastSelectedCtlName = GetUCPnlNameFromModuleID(structures.MODULE_ID.PT_WINDING_RESISTANCE_AUTO)
                UcPTWindingAuto.PT_MyData = m_MyDatabase.Clone
                UcPTWindingAuto.PlanTestIndex = RowIdx
                UcPTWindingAuto.Init(Me)

            ElseIf CurrentPlan(RowIdx).testtype = MODULE_ID.PT_SHORT_CIRCUIT_IMPEDANCE Then
                m_LastSelectedCtlName = GetUCPnlNameFromModuleID(structures.MODULE_ID.PT_SHORT_CIRCUIT_IMPEDANCE)
                UcPTShortZ.PT_MyData = m_MyDatabase.Clone
                UcPTShortZ.PlanTestIndex = RowIdx
                UcPTShortZ.Init(Me)

            ElseIf CurrentPlan(RowIdx).testtype = MODULE_ID.PT_NO_LOAD_CURRENT Then
                m_LastSelectedCtlName = GetUCPnlNameFromModuleID(structures.MODULE_ID.PT_NO_LOAD_CURRENT)
                UcPTNoLoadI.PT_MyData = m_MyDatabase.Clone
                UcPTNoLoadI.PlanTestIndex = RowIdx
                UcPTNoLoadI.Init(Me)

            ElseIf CurrentPlan(RowIdx).testtype = MODULE_ID.PT_DEMAGNETIZER Then
                m_LastSelectedCtlName = GetUCPnlNameFromModuleID(structures.MODULE_ID.PT_DEMAGNETIZER)
                ucPTDemagnetizer.PT_MyData = m_MyDatabase.Clone
                ucPTDemagnetizer.PlanTestIndex = RowIdx
                ucPTDemagnetizer.Init(Me)

            ElseIf CurrentPlan(RowIdx).testtype = MODULE_ID.PT_VECTORGROUP Then
                m_LastSelectedCtlName = GetUCPnlNameFromModuleID(structures.MODULE_ID.PT_VECTORGROUP)
                UcPTVectorGroup.PT_MyData = m_MyDatabase.Clone
                UcPTVectorGroup.PlanTestIndex = RowIdx
                UcPTVectorGroup.Init(Me)

            ElseIf CurrentPlan(RowIdx).testtype = MODULE_ID.PT_MAGNETICUNBALANCE Then
                m_LastSelectedCtlName = GetUCPnlNameFromModuleID(structures.MODULE_ID.PT_MAGNETICUNBALANCE)
                UcPTMagneticUnbalance.PT_MyData = m_MyDatabase.Clone
                UcPTMagneticUnbalance.PlanTestIndex = RowIdx
                UcPTMagneticUnbalance.Init(Me)

                'manual measurement for all plan is added
            ElseIf CurrentPlan(RowIdx).testtype = MODULE_ID.MANUAL_MEASURE Then
                ' The general MANUAL_MEASURE type is routed to the same UcManMeasures control as
                ' the equipment-specific manual types.
                m_LastSelectedCtlName = GetUCPnlNameFromModuleID(structures.MODULE_ID.MANUAL_MEASURE)
                UcManMeasures.PT_MyData = m_MyDatabase.Clone
                UcManMeasures.PlanTestIndex = RowIdx
                UcManMeasures.Init(Me)

            ElseIf CurrentPlan(RowIdx).testtype = MODULE_ID.CB_MANUAL_MEASURE Then
                m_LastSelectedCtlName = GetUCPnlNameFromModuleID(structures.MODULE_ID.CB_MANUAL_MEASURE)
                UcManMeasures.PT_MyData = m_MyDatabase.Clone
                UcManMeasures.PlanTestIndex = RowIdx
                UcManMeasures.Init(Me)

            ElseIf CurrentPlan(RowIdx).testtype = MODULE_ID.CB_RESISTANCE Then
                m_LastSelectedCtlName = GetUCPnlNameFromModuleID(structures.MODULE_ID.CB_RESISTANCE)
                ' UcResistance is shared by CB_RESISTANCE and GG_RESISTANCE. Each branch records
                ' its own panel name before the control is given the data and row.
                UcResistance.PT_MyData = m_MyDatabase.Clone
                UcResistance.PlanTestIndex = RowIdx
                UcResistance.Init(Me)

            ElseIf CurrentPlan(RowIdx).testtype = MODULE_ID.GG_MANUAL_MEASURE Then
                m_LastSelectedCtlName = GetUCPnlNameFromModuleID(structures.MODULE_ID.GG_MANUAL_MEASURE)
                UcManMeasures.PT_MyData = m_MyDatabase.Clone
                UcManMeasures.PlanTestIndex = RowIdx
                UcManMeasures.Init(Me)

            ElseIf CurrentPlan(RowIdx).testtype = MODULE_ID.GG_RESISTANCE Then
                m_LastSelectedCtlName = GetUCPnlNameFromModuleID(structures.MODULE_ID.GG_RESISTANCE)
                UcResistance.PT_MyData = m_MyDatabase.Clone
                UcResistance.PlanTestIndex = RowIdx
                UcResistance.Init(Me)

            ElseIf CurrentPlan(RowIdx).testtype = MODULE_ID.GG_SOILRESISTIVITY Then
                m_LastSelectedCtlName = GetUCPnlNameFromModuleID(structures.MODULE_ID.GG_SOILRESISTIVITY)
                UcGGSoilResistivity.PT_MyData = m_MyDatabase.Clone
                UcGGSoilResistivity.PlanTestIndex = RowIdx
                UcGGSoilResistivity.Init(Me)

            ElseIf CurrentPlan(RowIdx).testtype = MODULE_ID.GG_EARTHRESISTANCE Then
                m_LastSelectedCtlName = GetUCPnlNameFromModuleID(structures.MODULE_ID.GG_EARTHRESISTANCE)
                UcGGEarthResistance.PT_MyData = m_MyDatabase.Clone
                UcGGEarthResistance.PlanTestIndex = RowIdx
                UcGGEarthResistance.Init(Me)

            ElseIf CurrentPlan(RowIdx).testtype = MODULE_ID.STEP_AND_TOUCH Then
                m_LastSelectedCtlName = GetUCPnlNameFromModuleID(structures.MODULE_ID.STEP_AND_TOUCH)
                UcGGStepAndTouch.PT_MyData = m_MyDatabase.Clone
                UcGGStepAndTouch.PlanTestIndex = RowIdx
                UcGGStepAndTouch.Init(Me)

            ElseIf CurrentPlan(RowIdx).testtype = MODULE_ID.LINE_IMPEDANCE Then
                ' Line impedance is the last branch chosen by testtype. Anything not matched up to
                ' here falls to the type check below or leaves the form unchanged.
                m_LastSelectedCtlName = GetUCPnlNameFromModuleID(structures.MODULE_ID.LINE_IMPEDANCE)
                ucGGLineImpedance.PT_MyData = m_MyDatabase.Clone
                ucGGLineImpedance.PlanTestIndex = RowIdx
                ucGGLineImpedance.Init(Me)

            ElseIf m_TestPlanList(RowIdx).GetType Is TanDeltaAuto.GetType Then
                ' One UcTANDeltaAuto control serves four equipment kinds. The form's result type
                ' decides which module ID, and so which panel name, is recorded.
                Select Case m_ResultType

                    Case MD_STSPRO.RESULT_TYPE.VOLTAGE_TRANSFORMER
                        m_LastSelectedCtlName = GetUCPnlNameFromModuleID(structures.MODULE_ID.VT_TANGENT_DELTAAUTO)

                    Case MD_STSPRO.RESULT_TYPE.CURRENT_TRANSFORMER
                        m_LastSelectedCtlName = GetUCPnlNameFromModuleID(structures.MODULE_ID.CT_TANGENT_DELTAAUTO)

                    Case MD_STSPRO.RESULT_TYPE.POWER_TRANSFORMER
                        m_LastSelectedCtlName = GetUCPnlNameFromModuleID(structures.MODULE_ID.PT_TANGENT_DELTAAUTO)

                    Case MD_STSPRO.RESULT_TYPE.CIRCUIT_BREAKER
                        m_LastSelectedCtlName = GetUCPnlNameFromModuleID(structures.MODULE_ID.CB_TANGENT_DELTAAUTO)

                    ' For any other result type the method returns before touching UcTANDeltaAuto.
                    ' In that case both the control and m_LastSelectedCtlName keep their earlier
                    ' values.
                    Case Else : Exit Sub
                End Select
                ' These steps run only after a panel name has been chosen above, and they follow
                ' the same data, index, then Init order as every other branch.
                UcTANDeltaAuto.PT_MyData = m_MyDatabase.Clone
                UcTANDeltaAuto.PlanTestIndex = RowIdx
                UcTANDeltaAuto.Init(Me)
            End If

        Catch ex As Exception

        End Try
    End Sub

#End Region

End Class

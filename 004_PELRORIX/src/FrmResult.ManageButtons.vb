' Opens the result panel for a test module when one of the form's test buttons is clicked. Each
' click handler passes a module ID and result type to ManageButtonsClick. That method saves the
' current work, checks the header, adds a test plan to m_MyDatabase, and gives the matching user
' control a cloned copy of that database plus a plan index. It then brings that control to the
' front. Several module IDs share one panel and differ only in which plan array sets the index,
' and any error goes to MDGlobal.g_fMain.ManageInternalError instead of reaching the caller.
Option Compare Text
Option Strict Off
Option Explicit On

Imports NLog
Imports DPFormLibrary
Imports STSPrint
Imports STSPrint.MDLibrairy
Imports STSPrint.MDResources
Imports STSPrint.MDStrings
Imports ICSharpCode.SharpZipLib.Zip
Imports System.Data.SqlClient
Imports System.IO.Ports
Imports STSPrint.form
Imports STSPrint.reporting
Imports STSPrint.reporting.reports
Imports STSPrint.reporting.dto
Imports STSPrint.tests
Imports NPOI.Util
Imports NPOI.SS.Formula.Functions

Partial Public Class FrmResult
    Inherits System.Windows.Forms.Form

    ' Manage buttons click in tree view ex: CT RATIO I
    Private Sub ManageButtonsClick(ByVal moduleId As STSPrint.structures.MODULE_ID, ByVal resultType As MD_STSPRO.RESULT_TYPE)
        ' The steps must run in this order. SaveBeforeSwitch runs before the header or database
        ' changes, UpdateHeader must succeed before a plan is added, and AddTestPlan must finish
        ' before any UBound below so the index is read from the array after the addition. An
        ' exception skips every remaining step, so a failure in AddTestPlan, for example, leaves
        ' the previous panel in front.
        Try
            SaveBeforeSwitch()

            ' update le type en database avec ce qui a ete renseigne (type d'appareil transfo, mutual...) 
            If Not UpdateHeader() Then
                ' A False from UpdateHeader ends the click with no test plan added and the current
                ' panel unchanged, but SaveBeforeSwitch has already run by this point.
                Return  'cancel operation
            End If

            CheckEmptyTestPlans()

            ' moduleId and resultType arrive here unchanged from the click handler, and the plan
            ' arrays PT_, CT_, VT_, CB_ and GG_TestPlan are read below only after this call
            ' returns.
            m_MyDatabase.AddTestPlan(moduleId, resultType) ' rajoute une unit en database pour le result 

            'Sauvegarde de l'UC en cours pour repasse dessus apres gereration du report
            m_LastSelectedCtlName = MD_STSPRO.GetUCPnlNameFromModuleID(moduleId)

            ' Affiche le UC associ sur le modle 
            Select Case moduleId
                ' Every branch does the same three things: it gives the panel the result of
                ' m_MyDatabase.Clone rather than the form's own object, sets PlanTestIndex to the
                ' last index of that family's plan array, then calls Init with the form. UBound
                ' returns the highest index, not the count, so with five entries in PT_TestPlan
                ' the index is 4. A moduleId with no Case here skips initialization, but the panel
                ' lookup and bring-to-front below still run.
                Case STSPrint.structures.MODULE_ID.PT_MANUAL_MEASURE
                    UcManMeasures.PT_MyData = m_MyDatabase.Clone    ' deep copy
                    UcManMeasures.PlanTestIndex = UBound(m_MyDatabase.PT_TestPlan)
                    UcManMeasures.Init(Me)

                ' The PT_* modules and PT_VOLTAGE_WITHSTAND read their index from PT_TestPlan.
                Case STSPrint.structures.MODULE_ID.PT_WINDING_RESISTANCE_AUTO
                    UcPTWindingAuto.PT_MyData = m_MyDatabase.Clone    ' deep copy
                    UcPTWindingAuto.PlanTestIndex = UBound(m_MyDatabase.PT_TestPlan)
                    UcPTWindingAuto.Init(Me)

                Case STSPrint.structures.MODULE_ID.PT_WINDING_RESISTANCE
                    UcPTWinding.PT_MyData = m_MyDatabase.Clone    ' deep copy
                    UcPTWinding.PlanTestIndex = UBound(m_MyDatabase.PT_TestPlan)
                    UcPTWinding.Init(Me)

                Case STSPrint.structures.MODULE_ID.PT_VOLTAGE_WITHSTAND
                    ' UcVTWithstand also serves VT_VOLTAGE_WITHSTAND further down, and in this
                    ' branch its index comes from PT_TestPlan.
                    UcVTWithstand.PT_MyData = m_MyDatabase.Clone    ' deep copy
                    UcVTWithstand.PlanTestIndex = UBound(m_MyDatabase.PT_TestPlan)
                    UcVTWithstand.Init(Me)

                Case STSPrint.structures.MODULE_ID.PT_NO_LOAD_CURRENT
                    UcPTNoLoadI.PT_MyData = m_MyDatabase.Clone    ' deep copy
                    UcPTNoLoadI.PlanTestIndex = UBound(m_MyDatabase.PT_TestPlan)
                    UcPTNoLoadI.Init(Me)

                Case STSPrint.structures.MODULE_ID.PT_RATIO
                    UcPTRatioTap.PT_MyData = m_MyDatabase.Clone   ' deep copy
                    UcPTRatioTap.PlanTestIndex = UBound(m_MyDatabase.PT_TestPlan)
                    UcPTRatioTap.Init(Me)

                Case STSPrint.structures.MODULE_ID.PT_SHORT_CIRCUIT_IMPEDANCE
                    UcPTShortZ.PT_MyData = m_MyDatabase.Clone   ' deep copy
                    UcPTShortZ.PlanTestIndex = UBound(m_MyDatabase.PT_TestPlan)
                    UcPTShortZ.Init(Me)

                ' UcTANDeltaAuto is shared by the PT, CT, VT and CB tan delta modules and plain
                ' TANGENT_DELTAAUTO; only the plan array used for the index differs.
                Case STSPrint.structures.MODULE_ID.PT_TANGENT_DELTAAUTO
                    ' Several modules reuse UcTANDeltaAuto, so its PT_MyData and PlanTestIndex are
                    ' reassigned each time any of them is opened, and the most recent module
                    ' decides which plan it points at.
                    UcTANDeltaAuto.PT_MyData = m_MyDatabase.Clone    ' deep copy
                    UcTANDeltaAuto.PlanTestIndex = UBound(m_MyDatabase.PT_TestPlan)
                    UcTANDeltaAuto.Init(Me)

                Case STSPrint.structures.MODULE_ID.PT_DEMAGNETIZER
                    ucPTDemagnetizer.PT_MyData = m_MyDatabase.Clone    ' deep copy
                    ucPTDemagnetizer.PlanTestIndex = UBound(m_MyDatabase.PT_TestPlan)
                    ucPTDemagnetizer.Init(Me)

                Case STSPrint.structures.MODULE_ID.PT_VECTORGROUP
                    UcPTVectorGroup.PT_MyData = m_MyDatabase.Clone    ' deep copy
                    UcPTVectorGroup.PlanTestIndex = UBound(m_MyDatabase.PT_TestPlan)
                    UcPTVectorGroup.Init(Me)

                Case STSPrint.structures.MODULE_ID.PT_MAGNETICUNBALANCE
                    UcPTMagneticUnbalance.PT_MyData = m_MyDatabase.Clone   ' deep copy
                    UcPTMagneticUnbalance.PlanTestIndex = UBound(m_MyDatabase.PT_TestPlan)
                    UcPTMagneticUnbalance.Init(Me)

                ' UcManMeasures handles every *MANUAL_MEASURE module.
                Case STSPrint.structures.MODULE_ID.CT_MANUAL_MEASURE
                    UcManMeasures.PT_MyData = m_MyDatabase.Clone    ' deep copy
                    ' The manual-measure panel is the same control as in the PT branch, but here
                    ' its index comes from the CT plan array.
                    UcManMeasures.PlanTestIndex = UBound(m_MyDatabase.CT_TestPlan)
                    UcManMeasures.Init(Me)

                Case STSPrint.structures.MODULE_ID.CT_BURDEN_SECONDARY_SIDE
                    UcCTBurdenSS.PT_MyData = m_MyDatabase.Clone    ' deep copy
                    UcCTBurdenSS.PlanTestIndex = UBound(m_MyDatabase.CT_TestPlan)
                    UcCTBurdenSS.Init(Me)

                Case STSPrint.structures.MODULE_ID.CT_RATIO_POLARITY_CURRENT_MODE
                    UcCTRatioI.PT_MyData = m_MyDatabase.Clone    ' deep copy
                    UcCTRatioI.PlanTestIndex = UBound(m_MyDatabase.CT_TestPlan)
                    UcCTRatioI.Init(Me)

                Case STSPrint.structures.MODULE_ID.CT_RATIO_POLARITY_IEC9
                    UcCTRatioIEC9.PT_MyData = m_MyDatabase.Clone    ' deep copy
                    UcCTRatioIEC9.PlanTestIndex = UBound(m_MyDatabase.CT_TestPlan)
                    UcCTRatioIEC9.Init(Me)

                Case STSPrint.structures.MODULE_ID.CT_RATIO_POLARITY_VOLTAGE_MODE
                    UcCTRatioV.PT_MyData = m_MyDatabase.Clone    ' deep copy
                    UcCTRatioV.PlanTestIndex = UBound(m_MyDatabase.CT_TestPlan)
                    UcCTRatioV.Init(Me)

                Case STSPrint.structures.MODULE_ID.CT_WINDING_OR_BURDEN_RESISTANCE
                    UcCTWinding.PT_MyData = m_MyDatabase.Clone    ' deep copy
                    UcCTWinding.PlanTestIndex = UBound(m_MyDatabase.CT_TestPlan)
                    UcCTWinding.Init(Me)

                Case STSPrint.structures.MODULE_ID.CT_LOW_POWER_RATIO
                    UcCTLowPower.PT_MyData = m_MyDatabase.Clone    ' deep copy
                    UcCTLowPower.PlanTestIndex = UBound(m_MyDatabase.CT_TestPlan)
                    UcCTLowPower.Init(Me)

                Case STSPrint.structures.MODULE_ID.CT_VOLTAGE_WITHSTAND
                    UcCTWithstand.PT_MyData = m_MyDatabase.Clone    ' deep copy
                    UcCTWithstand.PlanTestIndex = UBound(m_MyDatabase.CT_TestPlan)
                    UcCTWithstand.Init(Me)

                Case STSPrint.structures.MODULE_ID.CT_ROGOWSKY_RATIO
                    UcCTRogowski.PT_MyData = m_MyDatabase.Clone    ' deep copy
                    UcCTRogowski.PlanTestIndex = UBound(m_MyDatabase.CT_TestPlan)
                    UcCTRogowski.Init(Me)

                Case STSPrint.structures.MODULE_ID.CT_ALF
                    UcCTALF.PT_MyData = m_MyDatabase.Clone    ' deep copy
                    UcCTALF.PlanTestIndex = UBound(m_MyDatabase.CT_TestPlan)
                    UcCTALF.Init(Me)

                Case STSPrint.structures.MODULE_ID.CT_POLARITY_BY_IMPULSES
                    UcCTPolarity.PT_MyData = m_MyDatabase.Clone    ' deep copy
                    UcCTPolarity.PlanTestIndex = UBound(m_MyDatabase.CT_TestPlan)
                    UcCTPolarity.Init(Me)

                Case STSPrint.structures.MODULE_ID.CT_EXCITATION_CURVE
                    UcCTExcitation.PT_MyData = m_MyDatabase.Clone    ' deep copy
                    UcCTExcitation.PlanTestIndex = UBound(m_MyDatabase.CT_TestPlan)
                    UcCTExcitation.Init(Me)

                Case STSPrint.structures.MODULE_ID.CT_TANGENT_DELTAAUTO
                    UcTANDeltaAuto.PT_MyData = m_MyDatabase.Clone    ' deep copy
                    UcTANDeltaAuto.PlanTestIndex = UBound(m_MyDatabase.CT_TestPlan)
                    UcTANDeltaAuto.Init(Me)

                Case STSPrint.structures.MODULE_ID.VT_MANUAL_MEASURE
                    UcManMeasures.PT_MyData = m_MyDatabase.Clone    ' deep copy
                    UcManMeasures.PlanTestIndex = UBound(m_MyDatabase.VT_TestPlan)
                    UcManMeasures.Init(Me)

                Case STSPrint.structures.MODULE_ID.VT_RATIO
                    UcVTRatio.PT_MyData = m_MyDatabase.Clone    ' deep copy
                    UcVTRatio.PlanTestIndex = UBound(m_MyDatabase.VT_TestPlan)
                    UcVTRatio.Init(Me)

                Case STSPrint.structures.MODULE_ID.VT_RATIO_POLARITY_IEC9
                    UcVTRatioIEC9.PT_MyData = m_MyDatabase.Clone    ' deep copy
                    UcVTRatioIEC9.PlanTestIndex = UBound(m_MyDatabase.VT_TestPlan)
                    UcVTRatioIEC9.Init(Me)

                ' VT_RATIO_ELECTRONICS uses the same panel as VT_RATIO.
                Case STSPrint.structures.MODULE_ID.VT_RATIO_ELECTRONICS
                    UcVTRatio.PT_MyData = m_MyDatabase.Clone    ' deep copy
                    UcVTRatio.PlanTestIndex = UBound(m_MyDatabase.VT_TestPlan)
                    UcVTRatio.Init(Me)

                Case STSPrint.structures.MODULE_ID.VT_BURDEN
                    UcVTBurden.PT_MyData = m_MyDatabase.Clone    ' deep copy
                    UcVTBurden.PlanTestIndex = UBound(m_MyDatabase.VT_TestPlan)
                    UcVTBurden.Init(Me)

                Case STSPrint.structures.MODULE_ID.VT_VOLTAGE_WITHSTAND
                    ' This is the same control as the PT_VOLTAGE_WITHSTAND branch, now given an
                    ' index from VT_TestPlan instead of PT_TestPlan.
                    UcVTWithstand.PT_MyData = m_MyDatabase.Clone    ' deep copy
                    UcVTWithstand.PlanTestIndex = UBound(m_MyDatabase.VT_TestPlan)
                    UcVTWithstand.Init(Me)

                Case STSPrint.structures.MODULE_ID.VT_POLARITY_BY_IMPULSES
                    ' VT polarity reuses the CT polarity panel, with an index taken from
                    ' VT_TestPlan.
                    UcCTPolarity.PT_MyData = m_MyDatabase.Clone    ' deep copy
                    UcCTPolarity.PlanTestIndex = UBound(m_MyDatabase.VT_TestPlan)
                    UcCTPolarity.Init(Me)

                Case STSPrint.structures.MODULE_ID.VT_TANGENT_DELTAAUTO
                    UcTANDeltaAuto.PT_MyData = m_MyDatabase.Clone    ' deep copy
                    UcTANDeltaAuto.PlanTestIndex = UBound(m_MyDatabase.VT_TestPlan)
                    UcTANDeltaAuto.Init(Me)

                Case STSPrint.structures.MODULE_ID.CB_MANUAL_MEASURE
                    UcManMeasures.PT_MyData = m_MyDatabase.Clone    ' deep copy
                    UcManMeasures.PlanTestIndex = UBound(m_MyDatabase.CB_TestPlan)
                    UcManMeasures.Init(Me)

                Case STSPrint.structures.MODULE_ID.CB_RESISTANCE
                    ' UcResistance is also used by GG_RESISTANCE, and in this branch the index
                    ' comes from CB_TestPlan.
                    UcResistance.PT_MyData = m_MyDatabase.Clone    ' deep copy
                    UcResistance.PlanTestIndex = UBound(m_MyDatabase.CB_TestPlan)
                    UcResistance.Init(Me)

                Case STSPrint.structures.MODULE_ID.CB_TANGENT_DELTAAUTO
                    UcTANDeltaAuto.PT_MyData = m_MyDatabase.Clone    ' deep copy
                    UcTANDeltaAuto.PlanTestIndex = UBound(m_MyDatabase.CB_TestPlan)
                    UcTANDeltaAuto.Init(Me)

                Case STSPrint.structures.MODULE_ID.MANUAL_MEASURE
                    UcManMeasures.PT_MyData = m_MyDatabase.Clone    ' deep copy
                    ' Plain MANUAL_MEASURE is the only branch with a fixed index. It always points
                    ' the panel at entry 0, however many entries the plan arrays hold after
                    ' AddTestPlan.
                    UcManMeasures.PlanTestIndex = 0
                    UcManMeasures.Init(Me)

                Case STSPrint.structures.MODULE_ID.GG_EARTHRESISTANCE
                    ' The ground-grid modules all index into GG_TestPlan: earth resistance, manual
                    ' measure, resistance, soil resistivity, step-and-touch and line impedance.
                    UcGGEarthResistance.PT_MyData = m_MyDatabase.Clone    ' deep copy
                    UcGGEarthResistance.PlanTestIndex = UBound(m_MyDatabase.GG_TestPlan)
                    UcGGEarthResistance.Init(Me)

                Case STSPrint.structures.MODULE_ID.GG_MANUAL_MEASURE
                    UcManMeasures.PT_MyData = m_MyDatabase.Clone    ' deep copy
                    UcManMeasures.PlanTestIndex = UBound(m_MyDatabase.GG_TestPlan)
                    UcManMeasures.Init(Me)

                Case STSPrint.structures.MODULE_ID.GG_RESISTANCE
                    UcResistance.PT_MyData = m_MyDatabase.Clone    ' deep copy
                    UcResistance.PlanTestIndex = UBound(m_MyDatabase.GG_TestPlan)
                    UcResistance.Init(Me)

                Case STSPrint.structures.MODULE_ID.GG_SOILRESISTIVITY
                    UcGGSoilResistivity.PT_MyData = m_MyDatabase.Clone    ' deep copy
                    UcGGSoilResistivity.PlanTestIndex = UBound(m_MyDatabase.GG_TestPlan)
                    UcGGSoilResistivity.Init(Me)

                Case STSPrint.structures.MODULE_ID.STEP_AND_TOUCH
                    ' STEP_AND_TOUCH has no GG_ prefix, yet it takes its index from GG_TestPlan,
                    ' and so does LINE_IMPEDANCE below.
                    UcGGStepAndTouch.PT_MyData = m_MyDatabase.Clone    ' deep copy
                    UcGGStepAndTouch.PlanTestIndex = UBound(m_MyDatabase.GG_TestPlan)
                    UcGGStepAndTouch.Init(Me)

                Case STSPrint.structures.MODULE_ID.LINE_IMPEDANCE
                    ucGGLineImpedance.PT_MyData = m_MyDatabase.Clone    ' deep copy
                    ucGGLineImpedance.PlanTestIndex = UBound(m_MyDatabase.GG_TestPlan)
                    ucGGLineImpedance.Init(Me)

                ' TANGENT_DELTAAUTO takes its index from CB_TestPlan.
                Case STSPrint.structures.MODULE_ID.TANGENT_DELTAAUTO
                    UcTANDeltaAuto.PT_MyData = m_MyDatabase.Clone    ' deep copy
                    UcTANDeltaAuto.PlanTestIndex = UBound(m_MyDatabase.CB_TestPlan)
                    UcTANDeltaAuto.Init(Me)
            End Select

            ' This uses the same panel name already stored in m_LastSelectedCtlName, so for the
            ' mapped modules the control brought forward is the one just initialized.
            BringControlToFront(MD_STSPRO.GetUCPnlNameFromModuleID(moduleId))
            ' InitOpenedUserControl and RefreshUserControlActive run only after the panel is in
            ' front, and only if no earlier step threw.
            InitOpenedUserControl()
            RefreshUserControlActive()

        Catch ex As Exception
            ' The exception goes to the main form's handler instead of escaping to the button
            ' event. Nothing is undone here, so a plan added before the failure stays in
            ' m_MyDatabase.
            MDGlobal.g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Each handler below only maps its button to a module ID and result type, and the real work
    ''' and its own error handling happen in ManageButtonsClick. This one opens the CT
    ''' secondary-side burden panel as a current-transformer result.
    ''' </summary>
    Private Sub Burden_Click(eventSender As Object, eventArgs As EventArgs) Handles btnBurden.Click
        Try
            Call ManageButtonsClick(STSPrint.structures.MODULE_ID.CT_BURDEN_SECONDARY_SIDE, MD_STSPRO.RESULT_TYPE.CURRENT_TRANSFORMER)
        Catch ex As Exception
            MDGlobal.g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    'Appel LA collection de résultats et surtout Charge la structure qui va bien qui contient les courbes de CT
    Private Sub RatioI_Click(eventSender As Object, eventArgs As EventArgs) Handles btnRatioI.Click
        Try
            ' This maps to current-mode ratio and polarity, while RatioV below maps to the
            ' voltage-mode variant, both as current-transformer results.
            Call ManageButtonsClick(STSPrint.structures.MODULE_ID.CT_RATIO_POLARITY_CURRENT_MODE, MD_STSPRO.RESULT_TYPE.CURRENT_TRANSFORMER)
        Catch ex As Exception
            MDGlobal.g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' This is the IEC9 ratio for current transformers. VTRatioIEC9 below is its
    ''' voltage-transformer counterpart, with its own module ID and panel.
    ''' </summary>
    Private Sub RatioIEC9_Click(eventSender As Object, eventArgs As EventArgs) Handles btnRatioIEC9.Click
        Try
            Call ManageButtonsClick(STSPrint.structures.MODULE_ID.CT_RATIO_POLARITY_IEC9, MD_STSPRO.RESULT_TYPE.CURRENT_TRANSFORMER)
        Catch ex As Exception
            MDGlobal.g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' This is the only handler in this group that passes VOLTAGE_TRANSFORMER, and every other one
    ''' passes CURRENT_TRANSFORMER. It opens UcVTRatioIEC9 with an index from VT_TestPlan.
    ''' </summary>
    Private Sub VTRatioIEC9_Click(eventSender As Object, eventArgs As EventArgs) Handles btnVTRatioIEC9.Click
        Try
            Call ManageButtonsClick(STSPrint.structures.MODULE_ID.VT_RATIO_POLARITY_IEC9, MD_STSPRO.RESULT_TYPE.VOLTAGE_TRANSFORMER)
        Catch ex As Exception
            MDGlobal.g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    Private Sub RatioV_Click(eventSender As Object, eventArgs As EventArgs) Handles btnRatioV.Click
        Try
            ' This opens UcCTRatioV, with PlanTestIndex taken as the last index of CT_TestPlan
            ' after the new plan is added.
            Call ManageButtonsClick(STSPrint.structures.MODULE_ID.CT_RATIO_POLARITY_VOLTAGE_MODE, MD_STSPRO.RESULT_TYPE.CURRENT_TRANSFORMER)
        Catch ex As Exception
            MDGlobal.g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    Private Sub Winding_Click(eventSender As Object, eventArgs As EventArgs) Handles btnWinding.Click
        Try
            ' Winding and burden resistance share one module ID, so this button opens UcCTWinding
            ' with an index from CT_TestPlan.
            Call ManageButtonsClick(STSPrint.structures.MODULE_ID.CT_WINDING_OR_BURDEN_RESISTANCE, MD_STSPRO.RESULT_TYPE.CURRENT_TRANSFORMER)
        Catch ex As Exception
            MDGlobal.g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    Private Sub LowPower_Click(eventSender As Object, eventArgs As EventArgs) Handles btnLowPower.Click
        Try
            ' This opens UcCTLowPower, indexed from CT_TestPlan like the other current-transformer
            ' buttons.
            Call ManageButtonsClick(STSPrint.structures.MODULE_ID.CT_LOW_POWER_RATIO, MD_STSPRO.RESULT_TYPE.CURRENT_TRANSFORMER)
        Catch ex As Exception
            MDGlobal.g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    Private Sub Withstand_Click(eventSender As Object, eventArgs As EventArgs) Handles btnWithstand.Click
        Try
            ' This passes CT_VOLTAGE_WITHSTAND, which opens UcCTWithstand rather than the
            ' UcVTWithstand panel shared by the PT and VT withstand modules.
            Call ManageButtonsClick(STSPrint.structures.MODULE_ID.CT_VOLTAGE_WITHSTAND, MD_STSPRO.RESULT_TYPE.CURRENT_TRANSFORMER)
        Catch ex As Exception
            MDGlobal.g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    Private Sub Rogowski_Click(eventSender As Object, eventArgs As EventArgs) Handles btnRogowski.Click
        Try
            ' This opens UcCTRogowski with an index from CT_TestPlan, as a current-transformer
            ' result.
            Call ManageButtonsClick(STSPrint.structures.MODULE_ID.CT_ROGOWSKY_RATIO, MD_STSPRO.RESULT_TYPE.CURRENT_TRANSFORMER)
        Catch ex As Exception
            MDGlobal.g_fMain.ManageInternalError(ex)
        End Try
    End Sub

End Class

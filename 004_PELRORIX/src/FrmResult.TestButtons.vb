' Opens a measurement module on the result form for each test button and keeps the form's close
' and selection state in step with the main form. Each click handler pairs its button with one
' MODULE_ID and one RESULT_TYPE and passes both to ManageButtonsClick. Any exception is handed to
' g_fMain.ManageInternalError, so a failing module switch never leaves the event handler.
' RefreshUserControlActive works out the module from the current control's name and asks the
' matching user control to refresh itself; several modules share one user control. The FormClosing
' handler and btnHeader_Click update the flags and the row index that this part of the class
' keeps.
Imports STSPro.MD_STSPRO
Imports STSPro.MD_STSPRO.TestProcedure
Imports STSPro.STSPROUtils.MeasuresFilterForm
Imports STSPrint
Imports STSPrint.DatabaseCommons
Imports STSPrint.SqLiteInterface
Imports STSPrint.SqLiteInterface.STS_DB
Imports STSPrint.SqLiteInterface.STS_DB.SQLite
Imports STSPrint.structures
Imports STSPro.STSPROUtils
Imports STSPro.STSPROUtils.TestPlanOperations
Imports STSPrint.Templates.SelFieldForm
Imports STSPro.STSPROUtils.STSPROExtensions
Imports NLog
Imports Resco.Zip
Imports ICSharpCode.SharpZipLib.Core
Imports ICSharpCode.SharpZipLib.Zip


Partial Public Class FrmResult
    Inherits System.Windows.Forms.Form

#Region "Private Enumerators"
#End Region
#Region "Controls"

#End Region
#Region "Private Constants"

#End Region
#Region "Public Attributes"
    ''' <summary>
    ''' Set to True by the FormClosing handler once the close goes ahead, after
    ''' g_fMain.UpdateNavigationBarItems is called; nothing in this part of the class sets it back
    ''' to False.
    ''' </summary>
    Public m_FormIsClosing As Boolean = False
#End Region
#Region "Private Attributes"
    Private _sourceFilename As String = String.Empty
    Private _isButtonsPanelExpanded As Boolean = False
    Private m_TestPlanList As New List(Of Object)
#End Region


#Region "Buttons Click"
    ''' <summary>
    ''' Every single-button handler below follows this same shape: one fixed module and result type
    ''' go to ManageButtonsClick, and any exception goes to the main form's error handler.
    ''' </summary>
    Private Sub Polarity_Click(sender As Object, e As EventArgs) Handles btnPolarity.Click
        Try
            ManageButtonsClick(structures.MODULE_ID.CT_POLARITY_BY_IMPULSES, RESULT_TYPE.CURRENT_TRANSFORMER)
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub
    Private Sub Excitation_Click(sender As Object, e As EventArgs) Handles btnExcitation.Click
        Try
            ManageButtonsClick(structures.MODULE_ID.CT_EXCITATION_CURVE, RESULT_TYPE.CURRENT_TRANSFORMER)
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub
    ''' <summary>
    ''' One handler serves four buttons and tells them apart by reference identity of sender; for
    ''' example, btnPTTanDelta gives PT_TANGENT_DELTAAUTO with POWER_TRANSFORMER. A sender that
    ''' matches none of the four does nothing.
    ''' </summary>
    Private Sub CTTanDelta_Click(sender As Object, e As EventArgs) Handles btnTanDelta.Click, btnPTTanDelta.Click, btnTanDeltaVT.Click, btnCBTanDelta.Click
        Try
            If sender Is btnTanDelta Then
                ManageButtonsClick(structures.MODULE_ID.CT_TANGENT_DELTAAUTO, RESULT_TYPE.CURRENT_TRANSFORMER)
            ElseIf sender Is btnTanDeltaVT Then
                ManageButtonsClick(structures.MODULE_ID.VT_TANGENT_DELTAAUTO, RESULT_TYPE.VOLTAGE_TRANSFORMER)
            ElseIf sender Is btnCBTanDelta Then
                ManageButtonsClick(structures.MODULE_ID.CB_TANGENT_DELTAAUTO, RESULT_TYPE.CIRCUIT_BREAKER)
            ElseIf sender Is btnPTTanDelta Then
                ManageButtonsClick(structures.MODULE_ID.PT_TANGENT_DELTAAUTO, RESULT_TYPE.POWER_TRANSFORMER)
            End If
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' A single button whose module depends on the current value of rtTestType, which is also
    ''' passed on unchanged as the result type. For example, GROUND_GRID selects GG_MANUAL_MEASURE.
    ''' Any other rtTestType value matches no Case, and the click does nothing.
    ''' </summary>
    Private Sub ManualMeasure_Click(sender As Object, e As EventArgs) Handles btnManualMeasure.Click
        Try
            Select Case rtTestType
                Case RESULT_TYPE.CURRENT_TRANSFORMER
                    ManageButtonsClick(structures.MODULE_ID.CT_MANUAL_MEASURE, rtTestType)
                Case RESULT_TYPE.VOLTAGE_TRANSFORMER
                    ManageButtonsClick(structures.MODULE_ID.VT_MANUAL_MEASURE, rtTestType)
                Case RESULT_TYPE.POWER_TRANSFORMER
                    ManageButtonsClick(structures.MODULE_ID.PT_MANUAL_MEASURE, rtTestType)
                Case RESULT_TYPE.CIRCUIT_BREAKER
                    ManageButtonsClick(structures.MODULE_ID.CB_MANUAL_MEASURE, rtTestType)
                Case RESULT_TYPE.GROUND_GRID
                    ManageButtonsClick(structures.MODULE_ID.GG_MANUAL_MEASURE, rtTestType)
                Case RESULT_TYPE.MANUAL_MEASURES
                    ManageButtonsClick(structures.MODULE_ID.MANUAL_MEASURE, rtTestType)
            End Select
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The ground-grid handlers below (earth resistance, resistance, soil resistivity, step and
    ''' touch) all pass RESULT_TYPE.GROUND_GRID.
    ''' </summary>
    Private Sub EarthResistance_Click(sender As Object, e As EventArgs) Handles btnGGEarthResistance.Click
        Try
            ManageButtonsClick(structures.MODULE_ID.GG_EARTHRESISTANCE, RESULT_TYPE.GROUND_GRID)
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub
    Private Sub GGResistance_Click(sender As Object, e As EventArgs) Handles btnGGResistance.Click
        Try
            ManageButtonsClick(structures.MODULE_ID.GG_RESISTANCE, RESULT_TYPE.GROUND_GRID)
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub
    Private Sub GGSoilResistivity_Click(sender As Object, e As EventArgs) Handles btnGGSoilResistivity.Click
        Try
            ManageButtonsClick(structures.MODULE_ID.GG_SOILRESISTIVITY, RESULT_TYPE.GROUND_GRID)
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub
    ''' <summary>
    ''' STEP_AND_TOUCH has no GG_ prefix, yet it is still paired with the ground-grid result type.
    ''' </summary>
    Private Sub GGStepAndTouch_Click(sender As Object, e As EventArgs) Handles btnGGStepAndTouch.Click
        Try
            ManageButtonsClick(structures.MODULE_ID.STEP_AND_TOUCH, RESULT_TYPE.GROUND_GRID)
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub
    ''' <summary>
    ''' The voltage-transformer handlers below all pass RESULT_TYPE.VOLTAGE_TRANSFORMER.
    ''' </summary>
    Private Sub VT_Withstand_Click(sender As Object, e As EventArgs) Handles btnVTWithstand.Click
        Try
            ManageButtonsClick(structures.MODULE_ID.VT_VOLTAGE_WITHSTAND, RESULT_TYPE.VOLTAGE_TRANSFORMER)
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub
    Private Sub VT_Burden_Click(sender As Object, e As EventArgs) Handles btnVTBurden.Click
        Try
            ManageButtonsClick(structures.MODULE_ID.VT_BURDEN, RESULT_TYPE.VOLTAGE_TRANSFORMER)
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub
    Private Sub VT_Ratio_Click(sender As Object, e As EventArgs) Handles btnVTRRatio.Click
        Try
            ManageButtonsClick(structures.MODULE_ID.VT_RATIO, RESULT_TYPE.VOLTAGE_TRANSFORMER)
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub
    Private Sub VT_RationElec_Click(sender As Object, e As EventArgs) Handles btnVTRationElec.Click
        Try
            ManageButtonsClick(structures.MODULE_ID.VT_RATIO_ELECTRONICS, RESULT_TYPE.VOLTAGE_TRANSFORMER)
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub
    ''' <summary>
    ''' When this module is active, RefreshUserControlActive refreshes it through UcCTPolarity, the
    ''' same control as the CT polarity module.
    ''' </summary>
    Private Sub VT_Polarity_Click(sender As Object, e As EventArgs) Handles btnVTPolarity.Click
        Try
            ManageButtonsClick(structures.MODULE_ID.VT_POLARITY_BY_IMPULSES, RESULT_TYPE.VOLTAGE_TRANSFORMER)
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub
#Region "PT For Moveing Station"

    ''' <summary>
    ''' Every handler in this region pairs its module with RESULT_TYPE.POWER_TRANSFORMER.
    ''' </summary>
    Private Sub PTWindingAuto_Click(sender As Object, e As EventArgs) Handles btnPTWindingAuto.Click
        Try
            ManageButtonsClick(structures.MODULE_ID.PT_WINDING_RESISTANCE_AUTO, RESULT_TYPE.POWER_TRANSFORMER)
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The manual and automatic winding-resistance modules have separate IDs and are refreshed
    ''' through separate controls, UcPTWinding and UcPTWindingAuto.
    ''' </summary>
    Private Sub PTWinding_Click(sender As Object, e As EventArgs) Handles btnPTWinding.Click
        Try
            ManageButtonsClick(structures.MODULE_ID.PT_WINDING_RESISTANCE, RESULT_TYPE.POWER_TRANSFORMER)
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub
    ''' <summary>
    ''' When this module is active it is refreshed through UcVTWithstand, which it shares with
    ''' VT_VOLTAGE_WITHSTAND.
    ''' </summary>
    Private Sub PTWithStand_Click(sender As Object, e As EventArgs) Handles btnPTWithStand.Click
        Try
            ManageButtonsClick(structures.MODULE_ID.PT_VOLTAGE_WITHSTAND, RESULT_TYPE.POWER_TRANSFORMER)
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub
    Private Sub PT_NoLoadI_Click(sender As Object, e As EventArgs) Handles btnPTNoLoadI.Click
        Try

            ManageButtonsClick(structures.MODULE_ID.PT_NO_LOAD_CURRENT, RESULT_TYPE.POWER_TRANSFORMER)
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub
    Private Sub PTRatio_Click(sender As Object, e As EventArgs) Handles btnPTRatio.Click
        Try
            ManageButtonsClick(structures.MODULE_ID.PT_RATIO, RESULT_TYPE.POWER_TRANSFORMER)
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    Private Sub PTShort_Click(sender As Object, e As EventArgs) Handles btnPTShort.Click
        Try
            ManageButtonsClick(structures.MODULE_ID.PT_SHORT_CIRCUIT_IMPEDANCE, RESULT_TYPE.POWER_TRANSFORMER)
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub
    Private Sub PTVectogRoup_Click(sender As Object, e As EventArgs) Handles btnPTVectorGroup.Click
        Try
            ManageButtonsClick(structures.MODULE_ID.PT_VECTORGROUP, RESULT_TYPE.POWER_TRANSFORMER)
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub
    Private Sub PTDemagnetizer_Click(sender As Object, e As EventArgs) Handles btnPTDemagnetizer.Click
        Try
            ManageButtonsClick(structures.MODULE_ID.PT_DEMAGNETIZER, RESULT_TYPE.POWER_TRANSFORMER)
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub
    Private Sub PTMagneticUnbalance_Click(sender As Object, e As EventArgs) Handles btnPTMagneticUnbalance.Click
        Try
            ManageButtonsClick(structures.MODULE_ID.PT_MAGNETICUNBALANCE, RESULT_TYPE.POWER_TRANSFORMER)
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' When this module is active it is refreshed through UcResistance, which it shares with
    ''' GG_RESISTANCE and RESISTANCE.
    ''' </summary>
    Private Sub CB_Resistance_Click(sender As Object, e As EventArgs) Handles btnCBResistance.Click
        Try
            ManageButtonsClick(structures.MODULE_ID.CB_RESISTANCE, RESULT_TYPE.CIRCUIT_BREAKER)
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub
#End Region
#Region "Events"

    ''' <summary>
    ''' Decides whether the close can go ahead. There are three cases: the main form closes children
    ''' without asking, the user is asked to confirm, or the main form is already closing.
    ''' </summary>
    Private Overloads Sub EventFormClosing_FrmMain(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' When the main form closes its children without asking, this form closes with no prompt
        ' and the navigation bar is updated.
        If g_fMain.CloseMDIChildrenWithoutAsk Then
            m_FormIsClosing = True
            g_fMain.UpdateNavigationBarItems()
        ElseIf g_fMain.m_FormIsClosing = False Then
            ' The message text comes from the translation table under the key "messageBox(18)".
            If MessageBox.Show(g_fMain.Translations.GetString("messageBox(18)", ""), "PADS", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                ' Answering No cancels the close and leaves m_FormIsClosing False.
                e.Cancel = True
            Else
                m_FormIsClosing = True
                g_fMain.UpdateNavigationBarItems()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Gives each instance a new GUID string as its tag, limits the test plan grid to single
    ''' selection, and clears the saving flag.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        tag = System.Guid.NewGuid.ToString
        ' With single selection, btnHeader_Click's loop can find at most one selected row to
        ' remember.
        griTestPlan.MultiSelect = False
        m_IsSaving = False
    End Sub

    ''' <summary>
    ''' Refreshes only the user control that is currently shown. The module is found from the
    ''' control's name through GetModuleIDFromUCPnlName. A module ID not listed here is ignored.
    ''' </summary>
    Private Sub RefreshUserControlActive()
        Try
            ' GetCurrentControl is called again on the next line, so this early exit is what keeps
            ' that second call from being made when no control is shown.
            If GetCurrentControl() Is Nothing Then
                Exit Sub
            End If

            Dim strName As String = GetCurrentControl().Name
            Select Case GetModuleIDFromUCPnlName(strName)
                Case structures.MODULE_ID.CT_RATIO_POLARITY_CURRENT_MODE
                    UcCTRatioI.RefreshControlsByProtocol()
                Case structures.MODULE_ID.CT_RATIO_POLARITY_IEC9
                    UcCTRatioIEC9.RefreshControlsByProtocol()
                Case structures.MODULE_ID.CT_POLARITY_BY_IMPULSES
                    UcCTPolarity.RefreshControlsByProtocol()
                Case structures.MODULE_ID.CT_RATIO_POLARITY_VOLTAGE_MODE
                    UcCTRatioV.RefreshControlsByProtocol()
                Case structures.MODULE_ID.CT_EXCITATION_CURVE
                    UcCTExcitation.RefreshControlsByProtocol()
                Case structures.MODULE_ID.CT_ROGOWSKY_RATIO
                    UcCTRogowski.RefreshControlsByProtocol()
                Case structures.MODULE_ID.CT_ALF
                    UcCTALF.RefreshControlsByProtocol()
                Case structures.MODULE_ID.CT_BURDEN_SECONDARY_SIDE
                    UcCTBurdenSS.RefreshControlsByProtocol()
                Case structures.MODULE_ID.CT_LOW_POWER_RATIO
                    UcCTLowPower.RefreshControlsByProtocol()
                Case structures.MODULE_ID.CT_WINDING_OR_BURDEN_RESISTANCE
                    UcCTWinding.RefreshControlsByProtocol()
                ' CT, VT, PT and the generic tangent-delta modules all refresh through the same
                ' UcTANDeltaAuto control.
                Case structures.MODULE_ID.CT_TANGENT_DELTAAUTO
                    UcTANDeltaAuto.RefreshControlsByProtocol()
                Case structures.MODULE_ID.CT_VOLTAGE_WITHSTAND
                    UcCTWithstand.RefreshControlsByProtocol()
                ' UcManMeasures serves the generic manual measure and the CT, VT, PT, CB and GG
                ' manual measures alike.
                Case structures.MODULE_ID.MANUAL_MEASURE
                    UcManMeasures.RefreshControlsByProtocol()
                Case structures.MODULE_ID.TANGENT_DELTAAUTO
                    UcTANDeltaAuto.RefreshControlsByProtocol()
                Case structures.MODULE_ID.VT_BURDEN
                    UcVTBurden.RefreshControlsByProtocol()
                Case structures.MODULE_ID.VT_MANUAL_MEASURE
                    UcManMeasures.RefreshControlsByProtocol()
                Case structures.MODULE_ID.VT_POLARITY_BY_IMPULSES
                    UcCTPolarity.RefreshControlsByProtocol()

                Case structures.MODULE_ID.VT_RATIO
                    UcVTRatio.RefreshControlsByProtocol()
                Case structures.MODULE_ID.VT_RATIO_ELECTRONICS
                    UcVTRatioElec.RefreshControlsByProtocol()
                Case structures.MODULE_ID.VT_RATIO_POLARITY_IEC9
                    UcVTRatioIEC9.RefreshControlsByProtocol()
                Case structures.MODULE_ID.VT_TANGENT_DELTAAUTO
                    UcTANDeltaAuto.RefreshControlsByProtocol()
                Case structures.MODULE_ID.VT_VOLTAGE_WITHSTAND
                    UcVTWithstand.RefreshControlsByProtocol()
                Case structures.MODULE_ID.PT_VOLTAGE_WITHSTAND
                    UcVTWithstand.RefreshControlsByProtocol()
                Case structures.MODULE_ID.PT_WINDING_RESISTANCE
                    UcPTWinding.RefreshControlsByProtocol()
                Case structures.MODULE_ID.PT_MANUAL_MEASURE
                    UcManMeasures.RefreshControlsByProtocol()
                Case structures.MODULE_ID.PT_NO_LOAD_CURRENT
                    UcPTNoLoadI.RefreshControlsByProtocol()
                Case structures.MODULE_ID.PT_RATIO
                    UcPTRatioTap.RefreshControlsByProtocol()
                Case structures.MODULE_ID.PT_SHORT_CIRCUIT_IMPEDANCE
                    UcPTShortZ.RefreshControlsByProtocol()
                Case structures.MODULE_ID.PT_TANGENT_DELTAAUTO
                    UcTANDeltaAuto.RefreshControlsByProtocol()
                Case structures.MODULE_ID.PT_WINDING_RESISTANCE_AUTO
                    UcPTWindingAuto.RefreshControlsByProtocol()
                Case structures.MODULE_ID.PT_DEMAGNETIZER
                    ucPTDemagnetizer.RefreshControlsByProtocol()
                Case structures.MODULE_ID.PT_VECTORGROUP
                    UcPTVectorGroup.RefreshControlsByProtocol()
                Case structures.MODULE_ID.PT_MAGNETICUNBALANCE
                    UcPTMagneticUnbalance.RefreshControlsByProtocol()
                Case structures.MODULE_ID.CB_RESISTANCE
                    UcResistance.RefreshControlsByProtocol()
                Case structures.MODULE_ID.CB_MANUAL_MEASURE
                    UcManMeasures.RefreshControlsByProtocol()
                Case structures.MODULE_ID.GG_MANUAL_MEASURE
                    UcManMeasures.RefreshControlsByProtocol()
                Case structures.MODULE_ID.GG_RESISTANCE
                    UcResistance.RefreshControlsByProtocol()
                Case structures.MODULE_ID.GG_SOILRESISTIVITY
                    UcGGSoilResistivity.RefreshControlsByProtocol()
                Case structures.MODULE_ID.GG_EARTHRESISTANCE
                    UcGGEarthResistance.RefreshControlsByProtocol()
                Case structures.MODULE_ID.STEP_AND_TOUCH
                    UcGGStepAndTouch.RefreshControlsByProtocol()
                ' LINE_IMPEDANCE and RESISTANCE can be refreshed here even though no click handler
                ' in this part of the class opens them.
                Case structures.MODULE_ID.LINE_IMPEDANCE
                    ucGGLineImpedance.RefreshControlsByProtocol()
                Case structures.MODULE_ID.RESISTANCE
                    UcResistance.RefreshControlsByProtocol()
            End Select
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Clears the grid selection first, so no test plan row stays highlighted when the control is
    ''' refreshed.
    ''' </summary>
    Private Sub InitOpenedUserControl()
        Try
            griTestPlan.ClearSelection()
            RefreshUserControlActive()
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the header and clears every grid row's selection. Before a row is cleared, its index
    ''' is saved if it was selected. For example, with five rows and row 2 selected,
    ''' m_LastSelectedRow becomes 2 and all five rows end up unselected. If no row is selected, the
    ''' earlier value is kept.
    ''' </summary>
    Private Sub btnHeader_Click(sender As Object, e As EventArgs)
        ShowHeader(False)
        Dim i As Integer
        For i = 0 To griTestPlan.Rows.Count - 1
            If griTestPlan.Rows(i).Selected Then
                m_LastSelectedRow = i
            End If
            griTestPlan.Rows(i).Selected = False
        Next
        ' Passes the HW_ExtTD5000 value from the database's hardware info to SetPFNaming_Value
        ' after the selection has been cleared.
        SetPFNaming_Value(m_MyDatabase.HwInfo.HW_ExtTD5000)
    End Sub

    ''' <summary>
    ''' Index of the grid row that was selected when btnHeader_Click last ran; -1 means no row has
    ''' been recorded yet.
    ''' </summary>
    Private m_LastSelectedRow As Integer = -1
#End Region

End Class

#Region "Classes and Structures"

#End Region

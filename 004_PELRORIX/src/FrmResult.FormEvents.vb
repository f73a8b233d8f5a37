' Routes saves, form loading and header-control events for the result form, all around the form's
' own copy of the data in m_MyDatabase. SaveBeforeSwitch tells whichever module control was last
' shown to save its pending change. Save and SaveOnlyCurrentChange replace m_MyDatabase with a
' clone of the data passed in, and Save also rebuilds the layout. Load picks the title and icon
' from the result type, lays out the form and wires the header controls. After that, validated
' header data is cloned back into m_MyDatabase and a transformer-type change enables or disables
' the test buttons. Option Compare Text makes every string "=" and "<>" here case-insensitive,
' which includes the control-name checks.
Option Compare Text

Imports System.Drawing.Printing
Imports ext_Controls
Imports STSPrint.MDDatabase
Imports STSPrint.MD_STSPRO
Imports STSPrint.STSPrint
Imports STSPrint.structures

Partial Public Class FrmResult
    Inherits Form

    ''' <summary>
    ''' Finds the control to save by comparing m_LastSelectedCtlName with the panel name
    ''' GetUCPnlNameFromModuleID gives for each module, in order; only the first match is saved. One
    ''' control can serve many modules, for example UcManMeasures for the CT, PT, CB, GG and general
    ''' manual measures, and UcTANDeltaAuto for every tan delta module. If no name matches, nothing
    ''' is saved.
    ''' </summary>
    Public Sub SaveBeforeSwitch()
        Try
            ' Save sets m_IsSaving while it swaps the data and rebuilds the layout, so a switch
            ' triggered during that rebuild saves nothing.
            If m_IsSaving Then Exit Sub
            If m_LastSelectedCtlName = GetUCPnlNameFromModuleID(MODULE_ID.CT_MANUAL_MEASURE) Then
                UcManMeasures.SaveOnlyCurrentChange()
            ElseIf m_LastSelectedCtlName = GetUCPnlNameFromModuleID(MODULE_ID.CT_BURDEN_SECONDARY_SIDE) Then
                UcCTBurdenSS.SaveOnlyCurrentChange()
            ElseIf m_LastSelectedCtlName = GetUCPnlNameFromModuleID(MODULE_ID.CT_RATIO_POLARITY_CURRENT_MODE) Then
                UcCTRatioI.SaveOnlyCurrentChange()
            ElseIf m_LastSelectedCtlName = GetUCPnlNameFromModuleID(MODULE_ID.CT_RATIO_POLARITY_IEC9) Then
                UcCTRatioIEC9.SaveOnlyCurrentChange()
            ElseIf m_LastSelectedCtlName = GetUCPnlNameFromModuleID(MODULE_ID.CT_RATIO_POLARITY_VOLTAGE_MODE) Then
                UcCTRatioV.SaveOnlyCurrentChange()
            ElseIf m_LastSelectedCtlName = GetUCPnlNameFromModuleID(MODULE_ID.CT_WINDING_OR_BURDEN_RESISTANCE) Then
                UcCTWinding.SaveOnlyCurrentChange()
            ElseIf m_LastSelectedCtlName = GetUCPnlNameFromModuleID(MODULE_ID.CT_LOW_POWER_RATIO) Then
                UcCTLowPower.SaveOnlyCurrentChange()
            ElseIf m_LastSelectedCtlName = GetUCPnlNameFromModuleID(MODULE_ID.CT_VOLTAGE_WITHSTAND) Then
                UcCTWithstand.SaveOnlyCurrentChange()
            ElseIf m_LastSelectedCtlName = GetUCPnlNameFromModuleID(MODULE_ID.CT_ROGOWSKY_RATIO) Then
                UcCTRogowski.SaveOnlyCurrentChange()
            ElseIf m_LastSelectedCtlName = GetUCPnlNameFromModuleID(MODULE_ID.CT_ALF) Then
                UcCTALF.SaveOnlyCurrentChange()
            ElseIf m_LastSelectedCtlName = GetUCPnlNameFromModuleID(MODULE_ID.CT_POLARITY_BY_IMPULSES) Then
                UcCTPolarity.SaveOnlyCurrentChange()
            ElseIf m_LastSelectedCtlName = GetUCPnlNameFromModuleID(MODULE_ID.CT_EXCITATION_CURVE) Then
                UcCTExcitation.SaveOnlyCurrentChange()
            ElseIf m_LastSelectedCtlName = GetUCPnlNameFromModuleID(MODULE_ID.CT_TANGENT_DELTAAUTO) Then
                UcTANDeltaAuto.SaveOnlyCurrentChange()
            ElseIf m_LastSelectedCtlName = GetUCPnlNameFromModuleID(MODULE_ID.CT_MANUAL_MEASURE) Then
                UcManMeasures.SaveOnlyCurrentChange()
            ElseIf m_LastSelectedCtlName = GetUCPnlNameFromModuleID(MODULE_ID.VT_VOLTAGE_WITHSTAND) Then
                UcVTWithstand.SaveOnlyCurrentChange()
            ElseIf m_LastSelectedCtlName = GetUCPnlNameFromModuleID(MODULE_ID.VT_BURDEN) Then
                UcVTBurden.SaveOnlyCurrentChange()
            ElseIf m_LastSelectedCtlName = GetUCPnlNameFromModuleID(MODULE_ID.VT_RATIO) Then
                UcVTRatio.SaveOnlyCurrentChange()
            ElseIf m_LastSelectedCtlName = GetUCPnlNameFromModuleID(MODULE_ID.VT_RATIO_ELECTRONICS) Then
                UcVTRatioElec.SaveOnlyCurrentChange()
            ElseIf m_LastSelectedCtlName = GetUCPnlNameFromModuleID(MODULE_ID.VT_RATIO_POLARITY_IEC9) Then
                UcVTRatioIEC9.SaveOnlyCurrentChange()
            ElseIf m_LastSelectedCtlName = GetUCPnlNameFromModuleID(MODULE_ID.VT_POLARITY_BY_IMPULSES) Then
                UcCTPolarity.SaveOnlyCurrentChange()
            ElseIf m_LastSelectedCtlName = GetUCPnlNameFromModuleID(MODULE_ID.VT_TANGENT_DELTAAUTO) Then
                UcTANDeltaAuto.SaveOnlyCurrentChange()
            ElseIf m_LastSelectedCtlName = GetUCPnlNameFromModuleID(MODULE_ID.PT_MANUAL_MEASURE) Then
                UcManMeasures.SaveOnlyCurrentChange()
            ElseIf m_LastSelectedCtlName = GetUCPnlNameFromModuleID(MODULE_ID.PT_VOLTAGE_WITHSTAND) Then
                UcVTWithstand.SaveOnlyCurrentChange()
            ElseIf m_LastSelectedCtlName = GetUCPnlNameFromModuleID(MODULE_ID.PT_WINDING_RESISTANCE) Then
                UcPTWinding.SaveOnlyCurrentChange()
            ElseIf m_LastSelectedCtlName = GetUCPnlNameFromModuleID(MODULE_ID.PT_NO_LOAD_CURRENT) Then
                UcPTNoLoadI.SaveOnlyCurrentChange()
            ElseIf m_LastSelectedCtlName = GetUCPnlNameFromModuleID(MODULE_ID.PT_TANGENT_DELTAAUTO) Then
                UcTANDeltaAuto.SaveOnlyCurrentChange()
            ElseIf m_LastSelectedCtlName = GetUCPnlNameFromModuleID(MODULE_ID.PT_WINDING_RESISTANCE_AUTO) Then
                UcPTWindingAuto.SaveOnlyCurrentChange()
            ElseIf m_LastSelectedCtlName = GetUCPnlNameFromModuleID(MODULE_ID.PT_SHORT_CIRCUIT_IMPEDANCE) Then
                UcPTShortZ.SaveOnlyCurrentChange()
            ElseIf m_LastSelectedCtlName = GetUCPnlNameFromModuleID(MODULE_ID.PT_RATIO) Then
                UcPTRatioTap.SaveOnlyCurrentChange()
            ElseIf m_LastSelectedCtlName = GetUCPnlNameFromModuleID(MODULE_ID.PT_DEMAGNETIZER) Then
                ucPTDemagnetizer.SaveOnlyCurrentChange()
            ElseIf m_LastSelectedCtlName = GetUCPnlNameFromModuleID(MODULE_ID.PT_VECTORGROUP) Then
                UcPTVectorGroup.SaveOnlyCurrentChange()
            ElseIf m_LastSelectedCtlName = GetUCPnlNameFromModuleID(MODULE_ID.PT_MAGNETICUNBALANCE) Then
                UcPTMagneticUnbalance.SaveOnlyCurrentChange()
            ElseIf m_LastSelectedCtlName = GetUCPnlNameFromModuleID(MODULE_ID.CB_MANUAL_MEASURE) Then
                UcManMeasures.SaveOnlyCurrentChange()
            ElseIf m_LastSelectedCtlName = GetUCPnlNameFromModuleID(MODULE_ID.CB_RESISTANCE) Then
                UcResistance.SaveOnlyCurrentChange()
            ElseIf m_LastSelectedCtlName = GetUCPnlNameFromModuleID(MODULE_ID.CB_TANGENT_DELTAAUTO) Then
                UcTANDeltaAuto.SaveOnlyCurrentChange()
            ElseIf m_LastSelectedCtlName = GetUCPnlNameFromModuleID(MODULE_ID.MANUAL_MEASURE) Then
                UcManMeasures.SaveOnlyCurrentChange()
            ElseIf m_LastSelectedCtlName = GetUCPnlNameFromModuleID(MODULE_ID.TANGENT_DELTAAUTO) Then
                UcTANDeltaAuto.SaveOnlyCurrentChange()
            ElseIf m_LastSelectedCtlName = GetUCPnlNameFromModuleID(MODULE_ID.GG_MANUAL_MEASURE) Then
                UcManMeasures.SaveOnlyCurrentChange()
            ElseIf m_LastSelectedCtlName = GetUCPnlNameFromModuleID(MODULE_ID.GG_RESISTANCE) Then
                UcResistance.SaveOnlyCurrentChange()
            ElseIf m_LastSelectedCtlName = GetUCPnlNameFromModuleID(MODULE_ID.GG_SOILRESISTIVITY) Then
                UcGGSoilResistivity.SaveOnlyCurrentChange()
            ElseIf m_LastSelectedCtlName = GetUCPnlNameFromModuleID(MODULE_ID.GG_EARTHRESISTANCE) Then
                UcGGEarthResistance.SaveOnlyCurrentChange()
            ElseIf m_LastSelectedCtlName = GetUCPnlNameFromModuleID(MODULE_ID.STEP_AND_TOUCH) Then
                UcGGStepAndTouch.SaveOnlyCurrentChange()
            ElseIf m_LastSelectedCtlName = GetUCPnlNameFromModuleID(MODULE_ID.LINE_IMPEDANCE) Then
                ucGGLineImpedance.SaveOnlyCurrentChange()
            End If
        Catch ex As Exception
            ' Any exception goes to the main form's handler and is not rethrown, so the caller
            ' goes on as if the save had worked.
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the form's data with a clone of UCData and redraws the layout from it; m_IsSaving
    ''' is True only between these steps, which stops SaveBeforeSwitch from running against the data
    ''' being replaced. UCData is read but never reassigned.
    ''' </summary>
    Public Sub Save(ByRef UCData As structDatabase)
        m_IsSaving = True

        Dim iRowCnt As Integer
        If griTestPlan.Rows IsNot Nothing Then
            iRowCnt = griTestPlan.RowCount
        End If

        ' Stores the object returned by Clone rather than UCData itself; DirectCast throws
        ' InvalidCastException if Clone gives anything but a structDatabase.
        m_MyDatabase = DirectCast(UCData.Clone(), structDatabase)

        ' The layout is rebuilt only after the new data is in place, so it reflects the saved
        ' state.
        SetFormLayout()

        m_IsSaving = False
    End Sub

    ''' <summary>
    ''' Same data swap as Save but with no layout rebuild and no m_IsSaving flag, for a save that
    ''' must not redraw the form.
    ''' </summary>
    Public Sub SaveOnlyCurrentChange(ByRef UCData As structDatabase)
        m_MyDatabase = DirectCast(UCData.Clone(), structDatabase)
    End Sub

    Private Sub EventLoad_FrmResult(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim iImgIndex As Integer
        gcNomProc.Add("FrmResult:EventLoad_FrmResult")
        ' Error pattern used by the handlers here: gcNomProc gets the procedure name at entry and
        ' loses its last entry at ExitProc. On error, GestError returning 1 retries the failing
        ' line, 2 resumes at the next line, and any other value falls through to ExitProc.
        On Error GoTo ErrorHandler

        ' m_IsLoaded becomes True only at the end, after every handler is wired; an error that
        ' falls through to ExitProc leaves it False.
        m_IsLoaded = False

        g_fMain.Translations.TranslateControls(Name, Me)

        Dim sFormTitle As String = ""
        ' The result type picks both the translated title and the image index; NOT_VALID exits at
        ' once, leaving the title, icon, layout and header handlers unset.
        m_ResultType = GetResultType(m_MyDatabase)

        Select Case m_ResultType

            Case RESULT_TYPE.CURRENT_TRANSFORMER
                sFormTitle = g_fMain.Translations.GetString("FrmResult.MyTitle", "")
                iImgIndex = 0

            Case RESULT_TYPE.VOLTAGE_TRANSFORMER
                sFormTitle = g_fMain.Translations.GetString("FrmResult.MyTitle1", "")
                iImgIndex = 1

            Case RESULT_TYPE.POWER_TRANSFORMER
                sFormTitle = g_fMain.Translations.GetString("FrmResult.MyTitle2", "")
                iImgIndex = 2

            Case RESULT_TYPE.CIRCUIT_BREAKER
                sFormTitle = g_fMain.Translations.GetString("FrmResult.MyTitle3", "")
                ' Circuit breaker, manual measures, tan delta and reactor all share image 4; the
                ' last two take their title from GetTDDesc using the stored PF naming setting
                ' instead of a translation key.
                iImgIndex = 4

            Case RESULT_TYPE.GROUND_GRID
                sFormTitle = g_fMain.Translations.GetString("FrmResult.MyTitle4", "")
                iImgIndex = 6

            Case RESULT_TYPE.MANUAL_MEASURES
                sFormTitle = g_fMain.Translations.GetString("FrmResult.MyTitle5", "")
                iImgIndex = 4

            Case RESULT_TYPE.TANDELTA
                sFormTitle = GetTDDesc(m_MyDatabase.SwInfo.SW_PFNaming)
                iImgIndex = 4

            Case RESULT_TYPE.REACTOR
                sFormTitle = GetTDDesc(m_MyDatabase.SwInfo.SW_PFNaming)
                iImgIndex = 4

            Case RESULT_TYPE.NOT_VALID
                GoTo ExitProc
        End Select

        ' A title "T" with file name "A" and a date becomes "T: A - " followed by the date in
        ' short date format; blank parts are skipped.
        If Trim(m_MyDatabase.FileHeader.FileName) <> "" Then sFormTitle = sFormTitle & ": " & m_MyDatabase.FileHeader.FileName
        If Trim(m_MyDatabase.FileHeader.FileDate) <> "" Then sFormTitle = sFormTitle & " - " & Format(m_MyDatabase.FileHeader.FileDate, "Short date")
        Text = sFormTitle
        ' An index past the image list's end leaves the form's current icon. Otherwise the bitmap
        ' becomes an HICON, and a clone of it is assigned so the form keeps its icon once icoTemp
        ' and bmpTemp are disposed.
        If iImgIndex < imgIcons.Images.Count Then
            Dim bmpTemp As New Bitmap(imgIcons.Images(iImgIndex))
            Dim icoTemp As Icon = Icon.FromHandle(bmpTemp.GetHicon)
            Me.Icon = CType(icoTemp.Clone(), Icon)
            icoTemp.Dispose()
            bmpTemp.Dispose()
        End If
        SetFormLayout()

        ChangeFormMessages()

        ' Each header control may be Nothing for a given result type; every one present sends its
        ' validation event to EventValidateUserControl, which writes its header back into
        ' m_MyDatabase.
        If UcCBHeader IsNot Nothing Then
            AddHandler UcCBHeader.EventUserControlValidated, AddressOf EventValidateUserControl
        End If

        If UcCTHeader IsNot Nothing Then
            AddHandler UcCTHeader.EventUserControlValidated, AddressOf EventValidateUserControl
            AddHandler UcCTHeader.EventUserChangedTransformType, AddressOf EventChangedTransformType
            ' Called once by hand, with no event args, so the CT buttons match the loaded
            ' transformer type before the user changes anything.
            EventChangedTransformType(UcCTHeader, Nothing)
        End If
        If UcVTHeader IsNot Nothing Then
            AddHandler UcVTHeader.EventUserControlValidated, AddressOf EventValidateUserControl
            AddHandler UcVTHeader.EventUserChangedTransformType, AddressOf EventChangedTransformType
            ' Runs after the CT call, so when both headers exist, the VT type decides
            ' btnManualMeasure, which both branches set.
            EventChangedTransformType(UcVTHeader, Nothing)
        End If
        If UcPTHeader IsNot Nothing Then
            AddHandler UcPTHeader.EventUserControlValidated, AddressOf EventValidateUserControl
        End If
        If UcGGHeader IsNot Nothing Then
            AddHandler UcGGHeader.EventUserControlValidated, AddressOf EventValidateUserControl
        End If
        If UcResistance IsNot Nothing Then
            AddHandler UcResistance.EventUserControlValidated, AddressOf EventValidateUserControl
        End If

        m_IsLoaded = True

        GoTo ExitProc
ErrorHandler:
        nGestError = GestError(False)
        If nGestError = 1 Then Resume
        If nGestError = 2 Then Resume Next
ExitProc:
        ' Pops the name pushed at entry; every path, the NOT_VALID exit included, ends here.
        gcNomProc.Remove(gcNomProc.Count)

    End Sub

    ''' <summary>
    ''' Holds only the tracing and error scaffold; a click does no work.
    ''' </summary>
    Private Sub EventClick_btnTstrip(sender As Object, e As EventArgs)
        gcNomProc.Add("FrmResult:EventClick_btnTstrip")
        On Error GoTo ErrorHandler

        GoTo ExitProc
ErrorHandler:
        nGestError = GestError(False)
        If nGestError = 1 Then Resume
        If nGestError = 2 Then Resume Next
ExitProc:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    Private Sub frmResult_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        gcNomProc.Add("FrmResult:frmResult_SizeChanged")
        On Error GoTo ErrorHandler

        ' Keeps the grid as tall as its panel while keeping its width, after every form resize.
        griTestPlan.Size = New Size(griTestPlan.Size.Width, PnlTestplan.Size.Height)
        GoTo ExitProc
ErrorHandler:
        nGestError = GestError(False)
        If nGestError = 1 Then Resume
        If nGestError = 2 Then Resume Next
ExitProc:
        gcNomProc.Remove(gcNomProc.Count)

    End Sub

    Private Sub griTestPlan_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles griTestPlan.CellContentClick
    End Sub

    ''' <summary>
    ''' The clicked row goes both to m_LastSelectedRow and to ShowUC; a click on the column header
    ''' row passes e.RowIndex -1 unchanged.
    ''' </summary>
    Private Sub CellMouseClick_griTestPlan(sender As Object, e As DataGridViewCellMouseEventArgs) Handles griTestPlan.CellMouseClick
        m_LastSelectedRow = e.RowIndex
        ShowUC(e.RowIndex, -1, False)
    End Sub

    Private Sub EventLostFocus_FrmResult(sender As Object, e As EventArgs) Handles Me.LostFocus
    End Sub

    Private Sub EventClick_mnuItemPFNaming(sender As Object, e As EventArgs)
        gcNomProc.Add("FrmResult:EventClick_mnuItemPFNaming")
        On Error GoTo ErrorHandler

        ' Acts only when the tan delta control was last selected or the header is showing; thanks
        ' to Option Compare Text the name matches whatever its case. If the header is showing, it
        ' is hidden first, then SetPFNaming_Value(True) runs.
        If m_LastSelectedCtlName <> "ucTANDeltaAuto" And Not m_IsShowingHeader Then GoTo ExitProc
        If m_IsShowingHeader Then
            ShowHeader(False)
        ElseIf m_LastSelectedCtlName = "ucTANDeltaAuto" Then

        End If

        SetPFNaming_Value(True)

        GoTo ExitProc
ErrorHandler:
        nGestError = GestError(False)
        If nGestError = 1 Then Resume
        If nGestError = 2 Then Resume Next
ExitProc:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    ''' <summary>
    ''' Runs the same checks and the same SetPFNaming_Value(True) call as the PF naming item, so the
    ''' two menu items behave the same here.
    ''' </summary>
    Private Sub EventClick_mnuItemPFValue(sender As Object, e As EventArgs)
        gcNomProc.Add("FrmResult:EventClick_mnuItemPFValue")
        On Error GoTo ErrorHandler

        If m_LastSelectedCtlName <> "ucTANDeltaAuto" And Not m_IsShowingHeader Then GoTo ExitProc
        If m_IsShowingHeader Then
            ShowHeader(False)
        ElseIf m_LastSelectedCtlName = "ucTANDeltaAuto" Then

        End If

        SetPFNaming_Value(True)

        GoTo ExitProc
ErrorHandler:
        nGestError = GestError(False)
        If nGestError = 1 Then Resume
        If nGestError = 2 Then Resume Next
ExitProc:
        gcNomProc.Remove(gcNomProc.Count)

    End Sub

    ''' <summary>
    ''' Shows and hides the test buttons to fit the transformer type of the header that sent the
    ''' event. Only ucVTHeader and ucCTHeader senders change anything, and any other sender falls
    ''' through to ExitProc.
    ''' </summary>
    Private Sub EventChangedTransformType(sender As Object, e As EventArgs)

        Dim bFlag As Boolean

        gcNomProc.Add("FrmResult:EventChangedTransformType")
        On Error GoTo ErrorHandler

        If TypeOf sender Is ucVTHeader Then

            With CType(sender, ucVTHeader)

                ' IIf returns Object, hence the CType. bFlag is False only for an IEC 61850-9
                ' transformer. In that case the IEC9 ratio button is shown and the other ratio
                ' and test buttons are disabled. Any other type gives the reverse.
                bFlag = CType(IIf(.PT_VT_HEADER.TrasfoType = enum_TRASFOTYPE.IEC61850_9_, False, True), Boolean)
                ' For an IEC 61850-9 type, manual measure, standard ratio, electronic ratio,
                ' burden and polarity are disabled. The standard ratio button is also hidden, and
                ' only the IEC9 ratio button is shown.
                btnManualMeasure.Enabled = bFlag
                btnVTRRatio.Enabled = bFlag
                btnVTRRatio.Visible = bFlag
                btnVTRatioIEC9.Enabled = Not bFlag
                btnVTRatioIEC9.Visible = Not bFlag
                btnVTRationElec.Enabled = bFlag
                btnVTBurden.Enabled = bFlag
                btnVTPolarity.Enabled = bFlag
            End With

            GoTo ExitProc

        End If
        If TypeOf sender Is ucCTHeader Then

            With CType(sender, ucCTHeader)

                ' Same rule as the VT branch: an IEC 61850-9 CT shows only the IEC9 ratio button
                ' and disables the other CT tests, manual measure included; any other type gives
                ' the reverse.
                bFlag = CType(IIf(.PT_CT_HEADER.TrasfoType = enum_TRASFOTYPE.IEC61850_9_, False, True), Boolean)
                btnRatioI.Enabled = bFlag
                btnRatioI.Visible = bFlag
                btnRatioIEC9.Enabled = Not bFlag
                btnRatioIEC9.Visible = Not bFlag
                btnBurden.Enabled = bFlag
                btnExcitation.Enabled = bFlag
                btnWinding.Enabled = bFlag
                btnPolarity.Enabled = bFlag
                btnRatioV.Enabled = bFlag
                btnRogowski.Enabled = bFlag
                btnLowPower.Enabled = bFlag
                ' btnManualMeasure is also set by the VT branch, so whichever header raised the
                ' event last decides its state.
                btnManualMeasure.Enabled = bFlag
            End With

            GoTo ExitProc

        End If

        GoTo ExitProc
ErrorHandler:
        nGestError = GestError(False)
        If nGestError = 1 Then Resume
        If nGestError = 2 Then Resume Next
ExitProc:
        gcNomProc.Remove(gcNomProc.Count)

    End Sub

    ''' <summary>
    ''' Copies the validated header into m_MyDatabase as the only element of the matching header
    ''' array, using a clone of the control's header structure. ucHeader and other senders leave the
    ''' data unchanged.
    ''' </summary>
    Private Sub EventValidateUserControl(sender As Object, e As EventArgs)
        gcNomProc.Add("FrmResult:EventValidateUserControl")
        On Error GoTo ErrorHandler

        If TypeOf sender Is ucCBHeader Then
            ' ReDim without Preserve drops every earlier element; a database holding three CB
            ' headers keeps only this one afterwards. The same holds for each branch below.
            ReDim m_MyDatabase.CB_Header(0)
            m_MyDatabase.CB_Header(0) = CType(DirectCast(sender, ucCBHeader).PT_CB_Header.Clone(), structures.struct_CB_HEADER)
        ElseIf TypeOf sender Is ucVTHeader Then
            ReDim m_MyDatabase.VT_Header(0)
            m_MyDatabase.VT_Header(0) = CType(DirectCast(sender, ucVTHeader).PT_VT_HEADER.Clone(), struct_VT_HEADER)
        ElseIf TypeOf sender Is ucCTHeader Then
            ReDim m_MyDatabase.CT_Header(0)
            m_MyDatabase.CT_Header(0) = CType(DirectCast(sender, ucCTHeader).PT_CT_HEADER.Clone(), struct_CT_HEADER)
        ElseIf TypeOf sender Is ucPTHeader Then
            ReDim m_MyDatabase.PT_Header(0)
            m_MyDatabase.PT_Header(0) = CType(DirectCast(sender, ucPTHeader).PT_PT_HEADER.Clone(), struct_PT_HEADER)
        ElseIf TypeOf sender Is ucGGHeader Then
            ReDim m_MyDatabase.GG_Header(0)
            m_MyDatabase.GG_Header(0) = CType(DirectCast(sender, ucGGHeader).PT_GG_Header.Clone(), struct_GG_HEADER)
        ElseIf TypeOf sender Is ucHeader Then

        Else

        End If
        ' Skips the error handler on the normal path and goes straight to the tracing pop.
        GoTo ExitProc
ErrorHandler:
        nGestError = GestError(False)
        If nGestError = 1 Then Resume
        If nGestError = 2 Then Resume Next
ExitProc:
        gcNomProc.Remove(gcNomProc.Count)

    End Sub

End Class

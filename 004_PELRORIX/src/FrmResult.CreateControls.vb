' Builds and tears down the per-test user controls shown inside PnlTestType on the result form,
' and handles the test-plan context menu that edits the plans behind them.
' CreateUserControlIfNotExist builds at most one docked instance per cached field, keyed by a
' control name, and ReStyleColor whitens the new control's descendants. Deleting a step or
' clearing the plan changes the plan arrays on m_MyDatabase, then calls ResetUC. ResetUC nulls
' every cached field and disposes the panel's children, so the next CreateUserControlIfNotExist
' call builds fresh controls. Option Compare Text makes every "=" and Select Case string
' comparison in this file case-insensitive.
Option Compare Text

Imports System.ComponentModel
Imports STSPrint

Partial Public Class FrmResult
    Inherits System.Windows.Forms.Form


#Region "Create UserControlIfNotExist"


    ''' <summary>
    ''' Picks a control type by CtlName, compared case-insensitively, so "UcCTALF", "ucctalf" and
    ''' "UCCTALF" all reach the same branch. A name that matches no branch creates nothing, and oCtl
    ''' stays Nothing. Any exception is swallowed, so a constructor that fails leaves the panel
    ''' unchanged and the caller is not told.
    ''' </summary>
    Private Sub CreateUserControlIfNotExist(ByVal CtlName As String)
        Try

            Dim oCtl As Control
            Dim bAdd As Boolean
            bAdd = False
            ' bAdd becomes True when the panel already holds a child with that Name, so True means
            ' "skip creation", not "add".
            For Each oCtl In PnlTestType.Controls
                If oCtl.Name.ToUpper = CtlName.ToUpper Then
                    bAdd = True
                End If
            Next
            ' The For Each loop leaves oCtl pointing at the last child it visited. Without this
            ' reset, the recoloring at the end would run on an existing control even when nothing
            ' new was built.
            oCtl = Nothing
            If bAdd = False Then
                ' Each branch also checks its cached field. If the field is already set but no
                ' panel child carries that Name, nothing is added and nothing is recolored. The
                ' Name scan only matches if the created control's Name equals CtlName, which this
                ' method never assigns; for a second instance of the same key, the Nothing test on
                ' the field is the guard.
                If CtlName.ToUpper = "UCCTHEADER" Then
                    If UcCTHeader Is Nothing Then
                        UcCTHeader = New ucCTHeader
                        ' DockStyle.Fill makes every created control cover the whole panel. Which
                        ' one the user sees then depends on z-order, not on layout.
                        UcCTHeader.Dock = DockStyle.Fill
                        PnlTestType.Controls.Add(UcCTHeader)
                        oCtl = UcCTHeader
                    End If
                ElseIf CtlName.ToUpper = "UCHEADER" Then
                    If UcHeader Is Nothing Then
                        UcHeader = New ucHeader
                        UcHeader.Dock = DockStyle.Fill
                        PnlTestType.Controls.Add(UcHeader)
                        oCtl = UcHeader
                    End If
                ElseIf CtlName.ToUpper = "UcVTRatio".ToUpper Then
                    If UcVTRatio Is Nothing Then
                        UcVTRatio = New ucVTRatio
                        UcVTRatio.Dock = DockStyle.Fill
                        PnlTestType.Controls.Add(UcVTRatio)
                        oCtl = UcVTRatio
                    End If
                ElseIf CtlName.ToUpper = "UcVTRatioElec".ToUpper Then
                    If UcVTRatioElec Is Nothing Then
                        ' UcVTRatioElec is a second, separate instance of the same ucVTRatio type
                        ' used for UcVTRatio. Only the key string and the backing field tell the
                        ' two apart.
                        UcVTRatioElec = New ucVTRatio
                        UcVTRatioElec.Dock = DockStyle.Fill
                        PnlTestType.Controls.Add(UcVTRatioElec)
                        oCtl = UcVTRatioElec
                    End If
                ElseIf CtlName.ToUpper = "UcVTHeader".ToUpper Then
                    If UcVTHeader Is Nothing Then
                        UcVTHeader = New ucVTHeader
                        UcVTHeader.Dock = DockStyle.Fill
                        PnlTestType.Controls.Add(UcVTHeader)
                        oCtl = UcVTHeader
                    End If
                ElseIf CtlName.ToUpper = "UcVTBurden".ToUpper Then
                    If UcVTBurden Is Nothing Then
                        UcVTBurden = New ucVTBurden
                        UcVTBurden.Dock = DockStyle.Fill
                        PnlTestType.Controls.Add(UcVTBurden)
                        oCtl = UcVTBurden
                    End If
                ElseIf CtlName.ToUpper = "UcVTWithstand".ToUpper Then
                    If UcVTWithstand Is Nothing Then
                        UcVTWithstand = New ucVTWithstand
                        UcVTWithstand.Dock = DockStyle.Fill
                        PnlTestType.Controls.Add(UcVTWithstand)
                        oCtl = UcVTWithstand
                    End If
                ElseIf CtlName.ToUpper = "UcCTWithstand".ToUpper Then
                    If UcCTWithstand Is Nothing Then
                        UcCTWithstand = New ucCTWithstand
                        UcCTWithstand.Dock = DockStyle.Fill
                        PnlTestType.Controls.Add(UcCTWithstand)
                        oCtl = UcCTWithstand
                    End If
                ElseIf CtlName.ToUpper = "UcCTWinding".ToUpper Then
                    If UcCTWinding Is Nothing Then
                        UcCTWinding = New ucCTWinding
                        UcCTWinding.Dock = DockStyle.Fill
                        PnlTestType.Controls.Add(UcCTWinding)
                        oCtl = UcCTWinding
                    End If
                ElseIf CtlName.ToUpper = "UcCTRogowski".ToUpper Then
                    If UcCTRogowski Is Nothing Then
                        UcCTRogowski = New ucCTRogowski
                        UcCTRogowski.Dock = DockStyle.Fill
                        PnlTestType.Controls.Add(UcCTRogowski)
                        oCtl = UcCTRogowski
                    End If
                ElseIf CtlName.ToUpper = "UcCTALF".ToUpper Then
                    If UcCTALF Is Nothing Then
                        UcCTALF = New ucCTALF
                        UcCTALF.Dock = DockStyle.Fill
                        PnlTestType.Controls.Add(UcCTALF)
                        oCtl = UcCTALF
                    End If
                ElseIf CtlName.ToUpper = "UcCTRatioV".ToUpper Then
                    If UcCTRatioV Is Nothing Then
                        UcCTRatioV = New ucCTRatioV
                        UcCTRatioV.Dock = DockStyle.Fill
                        PnlTestType.Controls.Add(UcCTRatioV)
                        oCtl = UcCTRatioV
                    End If
                ElseIf CtlName.ToUpper = "UcCTRatioI".ToUpper Then
                    If UcCTRatioI Is Nothing Then
                        UcCTRatioI = New ucCTRatioI
                        UcCTRatioI.Dock = DockStyle.Fill
                        PnlTestType.Controls.Add(UcCTRatioI)
                        oCtl = UcCTRatioI
                    End If
                ElseIf CtlName.ToUpper = "UcCTRatioIEC9".ToUpper Then
                    ' Keys and fields come in pairs with CT and VT forms (UcCTRatioIEC9 here,
                    ' UcVTRatioIEC9 below). A new test type needs its own branch here and a
                    ' matching reset line in ResetUC.
                    If UcCTRatioIEC9 Is Nothing Then
                        UcCTRatioIEC9 = New ucCTRatioIEC9
                        UcCTRatioIEC9.Dock = DockStyle.Fill
                        PnlTestType.Controls.Add(UcCTRatioIEC9)
                        oCtl = UcCTRatioIEC9
                    End If

                ElseIf CtlName.ToUpper = "UcVTRatioIEC9".ToUpper Then
                    If UcVTRatioIEC9 Is Nothing Then
                        UcVTRatioIEC9 = New ucVTRatioIEC9
                        UcVTRatioIEC9.Dock = DockStyle.Fill
                        PnlTestType.Controls.Add(UcVTRatioIEC9)
                        oCtl = UcVTRatioIEC9
                    End If
                ElseIf CtlName.ToUpper = "UcCTPolarity".ToUpper Then
                    If UcCTPolarity Is Nothing Then
                        UcCTPolarity = New ucCTPolarity
                        UcCTPolarity.Dock = DockStyle.Fill
                        PnlTestType.Controls.Add(UcCTPolarity)
                        oCtl = UcCTPolarity
                    End If
                ElseIf CtlName.ToUpper = "UcCTLowPower".ToUpper Then
                    If UcCTLowPower Is Nothing Then
                        UcCTLowPower = New ucCTLowPower
                        UcCTLowPower.Dock = DockStyle.Fill
                        PnlTestType.Controls.Add(UcCTLowPower)
                        oCtl = UcCTLowPower
                    End If
                ElseIf CtlName.ToUpper = "UcCTBurdenSS".ToUpper Then
                    If UcCTBurdenSS Is Nothing Then
                        UcCTBurdenSS = New ucCTBurdenSS
                        UcCTBurdenSS.Dock = DockStyle.Fill
                        PnlTestType.Controls.Add(UcCTBurdenSS)
                        oCtl = UcCTBurdenSS
                    End If
                ElseIf CtlName.ToUpper = "UcCTExcitation".ToUpper Then
                    If UcCTExcitation Is Nothing Then
                        UcCTExcitation = New ucCTExcitation
                        UcCTExcitation.Dock = DockStyle.Fill
                        PnlTestType.Controls.Add(UcCTExcitation)
                        oCtl = UcCTExcitation
                    End If

                    '*** CB
                ElseIf CtlName.ToUpper = "UcCBHeader".ToUpper Then
                    If UcCBHeader Is Nothing Then
                        UcCBHeader = New ucCBHeader
                        UcCBHeader.Dock = DockStyle.Fill
                        PnlTestType.Controls.Add(UcCBHeader)
                        oCtl = UcCBHeader
                    End If

                ElseIf CtlName.ToUpper = "UcPTHeader".ToUpper Then
                    If UcPTHeader Is Nothing Then
                        UcPTHeader = New ucPTHeader
                        UcPTHeader.Dock = DockStyle.Fill
                        PnlTestType.Controls.Add(UcPTHeader)
                        oCtl = UcPTHeader
                    End If

                ElseIf CtlName.ToUpper = "UcPTWinding".ToUpper Then
                    If UcPTWinding Is Nothing Then
                        UcPTWinding = New ucPTWinding
                        UcPTWinding.Dock = DockStyle.Fill
                        PnlTestType.Controls.Add(UcPTWinding)
                        oCtl = UcPTWinding

                    End If
                ElseIf CtlName.ToUpper = "UcPTShortZ".ToUpper Then
                    If UcPTShortZ Is Nothing Then
                        UcPTShortZ = New ucPTShortZ
                        UcPTShortZ.Dock = DockStyle.Fill
                        PnlTestType.Controls.Add(UcPTShortZ)
                        oCtl = UcPTShortZ
                    End If
                ElseIf CtlName.ToUpper = "UcPTRatioTap".ToUpper Then
                    If UcPTRatioTap Is Nothing Then
                        UcPTRatioTap = New ucPTRatioTap
                        UcPTRatioTap.Dock = DockStyle.Fill
                        PnlTestType.Controls.Add(UcPTRatioTap)
                        oCtl = UcPTRatioTap
                    End If
                ElseIf CtlName.ToUpper = "UcPTNoLoadI".ToUpper Then
                    If UcPTNoLoadI Is Nothing Then
                        UcPTNoLoadI = New ucPTNoLoadI
                        UcPTNoLoadI.Dock = DockStyle.Fill
                        PnlTestType.Controls.Add(UcPTNoLoadI)
                        oCtl = UcPTNoLoadI
                    End If

                    '*******************************************   PT
                ElseIf CtlName.ToUpper = "UcPTWindingAuto".ToUpper Then
                    If UcPTWindingAuto Is Nothing Then
                        UcPTWindingAuto = New ucPTWindingAuto
                        UcPTWindingAuto.Dock = DockStyle.Fill
                        PnlTestType.Controls.Add(UcPTWindingAuto)
                        oCtl = UcPTWindingAuto
                    End If
                    '*********************************** Degaussing
                ElseIf CtlName.ToUpper = "ucPTDemagnetizer".ToUpper Then
                    ' The field has the same name as its type, so Me. marks the field; the New
                    ' expression names the type.
                    If Me.ucPTDemagnetizer Is Nothing Then
                        Me.ucPTDemagnetizer = New ucPTDemagnetizer
                        Me.ucPTDemagnetizer.Dock = DockStyle.Fill
                        PnlTestType.Controls.Add(Me.ucPTDemagnetizer)
                        oCtl = Me.ucPTDemagnetizer
                    End If
                ElseIf CtlName.ToUpper = "UcPTVectorGroup".ToUpper Then
                    If UcPTVectorGroup Is Nothing Then
                        UcPTVectorGroup = New ucPTVectorGroup
                        UcPTVectorGroup.Dock = DockStyle.Fill
                        PnlTestType.Controls.Add(UcPTVectorGroup)
                        oCtl = UcPTVectorGroup
                    End If
                ElseIf CtlName.ToUpper = "UcPTMagneticUnbalance".ToUpper Then
                    If UcPTMagneticUnbalance Is Nothing Then
                        UcPTMagneticUnbalance = New ucPTMagneticUnbalance
                        UcPTMagneticUnbalance.Dock = DockStyle.Fill
                        PnlTestType.Controls.Add(UcPTMagneticUnbalance)
                        oCtl = UcPTMagneticUnbalance
                    End If
                ElseIf CtlName.ToUpper = "UcManMeasures".ToUpper Then
                    If UcManMeasures Is Nothing Then
                        UcManMeasures = New ucManMeasures
                        UcManMeasures.Dock = DockStyle.Fill
                        PnlTestType.Controls.Add(UcManMeasures)
                        oCtl = UcManMeasures
                    End If
                ElseIf CtlName.ToUpper = "UcResistance".ToUpper Then
                    If UcResistance Is Nothing Then
                        UcResistance = New ucResistance
                        UcResistance.Dock = DockStyle.Fill
                        PnlTestType.Controls.Add(UcResistance)
                        oCtl = UcResistance
                    End If
                ElseIf CtlName.ToUpper = "UcTANDeltaAuto".ToUpper Then
                    If UcTANDeltaAuto Is Nothing Then
                        UcTANDeltaAuto = New ucTANDeltaAuto
                        UcTANDeltaAuto.Dock = DockStyle.Fill
                        PnlTestType.Controls.Add(UcTANDeltaAuto)
                        oCtl = UcTANDeltaAuto
                    End If
                ElseIf CtlName.ToUpper = "UcGGHeader".ToUpper Then
                    If UcGGHeader Is Nothing Then
                        UcGGHeader = New ucGGHeader
                        UcGGHeader.Dock = DockStyle.Fill
                        PnlTestType.Controls.Add(UcGGHeader)
                        oCtl = UcGGHeader
                    End If

                ElseIf CtlName.ToUpper = "UcGGSoilResistivity".ToUpper Then
                    If UcGGSoilResistivity Is Nothing Then
                        UcGGSoilResistivity = New ucGGSoilResistivity
                        UcGGSoilResistivity.Dock = DockStyle.Fill
                        PnlTestType.Controls.Add(UcGGSoilResistivity)
                        oCtl = UcGGSoilResistivity
                    End If
                ElseIf CtlName.ToUpper = "UcGGEarthResistance".ToUpper Then
                    If UcGGEarthResistance Is Nothing Then
                        UcGGEarthResistance = New ucGGEarthResistance
                        UcGGEarthResistance.Dock = DockStyle.Fill
                        PnlTestType.Controls.Add(UcGGEarthResistance)
                        oCtl = UcGGEarthResistance
                    End If

                ElseIf CtlName.ToUpper = "ucStepAndTouch".ToUpper Then
                    ' The key "ucStepAndTouch" differs from the field it fills, UcGGStepAndTouch.
                    ' Callers must pass the key, not the field name.
                    If UcGGStepAndTouch Is Nothing Then
                        UcGGStepAndTouch = New ucStepAndTouch
                        UcGGStepAndTouch.Dock = DockStyle.Fill
                        PnlTestType.Controls.Add(UcGGStepAndTouch)
                        oCtl = UcGGStepAndTouch
                    End If
                ElseIf CtlName.ToUpper = "ucGGLineImpedance".ToUpper Then
                    ' Same field-versus-type naming as ucPTDemagnetizer: Me. selects the field.
                    If Me.ucGGLineImpedance Is Nothing Then
                        Me.ucGGLineImpedance = New ucGGLineImpedance
                        Me.ucGGLineImpedance.Dock = DockStyle.Fill
                        PnlTestType.Controls.Add(Me.ucGGLineImpedance)
                        oCtl = Me.ucGGLineImpedance
                    End If
                End If
            End If
            ' Only a control built in this call is recolored. A control that was already present
            ' keeps whatever colors it has.
            If oCtl IsNot Nothing Then
                ' ReStyleColor handles only descendants, never the control passed in, so the new
                ' control's own background is set here.
                oCtl.BackColor = Color.White
                ReStyleColor(oCtl)
            End If
        Catch ex As Exception

        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Walks the whole child tree depth-first, recoloring each child after its own descendants. The
    ''' match uses the exact runtime type name from GetType.ToString, so a class derived from
    ''' UserControl or Button reports its own full name and is left alone. For example, a nested
    ''' ucCTALF instance is not whitened by the "System.Windows.Forms.UserControl" case, but its
    ''' plain Panel and Button children are.
    ''' </summary>
    Private Sub ReStyleColor(ByVal Ctl As Control)
        Try
            For Each oCtl As Control In Ctl.Controls
                ReStyleColor(oCtl)
                ' Select Case is case-insensitive here because of Option Compare Text. Types not
                ' listed fall to the empty Case Else and keep their colors.
                Select Case oCtl.GetType.ToString
                    Case "System.Windows.Forms.UserControl"
                        oCtl.BackColor = Color.White
                    Case "DPFormLibraryNS.FlatComboBox"
                        oCtl.BackColor = Color.White
                    Case "System.Windows.Forms.Button"
                        oCtl.BackColor = Color.White
                    Case "System.Windows.Forms.Panel"
                        oCtl.BackColor = Color.White
                    Case "System.Windows.Forms.TabItem"
                        oCtl.BackColor = Color.White
                    Case Else

                End Select

            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Deletes the step at m_LastSelectedRow from the plan array that matches m_ResultType, then
    ''' rebuilds the panel and removes the same grid row. Both removals use the same index, which
    ''' keeps grid rows and plan entries aligned one-to-one. For example, deleting row 2 of a
    ''' four-step plan clears entry 2, keeps entries 0, 1 and 3 as the new array, and removes grid
    ''' row 2.
    ''' </summary>
    Private Sub ToolStripMenuItemDeleteStep_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItemDeleteStep.Click
        Try
            ' Answering No leaves the plan, the panel and the grid untouched.
            If MessageBox.Show(MDGlobal.g_fMain.Translations.GetString("messageBox(19)", ""), "PADS", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
                Return
            End If
            ' UpdateHeader runs before any plan array changes, while the selected step and its
            ' controls still exist.
            UpdateHeader()
            Select Case m_ResultType
                Case MD_STSPRO.RESULT_TYPE.CURRENT_TRANSFORMER
                    ' ClearTestPlan gets the element before the array is replaced; after
                    ' replacement, that index would point at the next step or past the end.
                    m_MyDatabase.ClearTestPlan(m_MyDatabase.CT_TestPlan(m_LastSelectedRow))
                    m_MyDatabase.CT_TestPlan = AllTestPlanExceptThis(m_MyDatabase.CT_TestPlan, m_LastSelectedRow)
                Case MD_STSPRO.RESULT_TYPE.VOLTAGE_TRANSFORMER
                    m_MyDatabase.ClearTestPlan(m_MyDatabase.VT_TestPlan(m_LastSelectedRow))
                    m_MyDatabase.VT_TestPlan = AllTestPlanExceptThis(m_MyDatabase.VT_TestPlan, m_LastSelectedRow)
                Case MD_STSPRO.RESULT_TYPE.POWER_TRANSFORMER
                    m_MyDatabase.ClearTestPlan(m_MyDatabase.PT_TestPlan(m_LastSelectedRow))
                    m_MyDatabase.PT_TestPlan = AllTestPlanExceptThis(m_MyDatabase.PT_TestPlan, m_LastSelectedRow)
                Case MD_STSPRO.RESULT_TYPE.CIRCUIT_BREAKER
                    m_MyDatabase.ClearTestPlan(m_MyDatabase.CB_TestPlan(m_LastSelectedRow))
                    m_MyDatabase.CB_TestPlan = AllTestPlanExceptThis(m_MyDatabase.CB_TestPlan, m_LastSelectedRow)
                Case MD_STSPRO.RESULT_TYPE.GROUND_GRID
                    m_MyDatabase.ClearTestPlan(m_MyDatabase.GG_TestPlan(m_LastSelectedRow))
                    m_MyDatabase.GG_TestPlan = AllTestPlanExceptThis(m_MyDatabase.GG_TestPlan, m_LastSelectedRow)
                ' For an unrecognized result type, the method returns after UpdateHeader without
                ' calling ResetUC or changing the grid.
                Case Else
                    Return
            End Select
            ' ResetUC discards and disposes every test control after the plan changes. None of
            ' them survives the edit, and the next CreateUserControlIfNotExist call starts from
            ' Nothing fields.
            ResetUC()
            ' RemoveAt runs after the data change and ResetUC; the index must still be valid in
            ' the grid, which assumes the grid had the same row count as the plan.
            griTestPlan.Rows.RemoveAt(m_LastSelectedRow)
            griTestPlan.ClearSelection()
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Clears every plan kind (CT, VT, CB, PT and GG) regardless of m_ResultType, after one
    ''' confirmation, then empties the panel and the grid.
    ''' </summary>
    Private Sub ToolStripMenuItemClear_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItemClear.Click
        Try
            If MessageBox.Show(MDGlobal.g_fMain.Translations.GetString("messageBox(20)", ""), "PADS", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
                Return
            End If
            UpdateHeader()
            ' The plan arrays are set to Nothing, not to empty arrays, so later code reading these
            ' properties sees Nothing after a clear.
            m_MyDatabase.CT_TestPlan = Nothing
            m_MyDatabase.VT_TestPlan = Nothing
            m_MyDatabase.CB_TestPlan = Nothing
            m_MyDatabase.PT_TestPlan = Nothing
            m_MyDatabase.GG_TestPlan = Nothing
            ResetUC()
            griTestPlan.Rows.Clear()
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub


    ''' <summary>
    ''' Returns the panel to its initial state. Every cached control field and m_LastSelectedCtlName
    ''' become Nothing, so the Nothing guards in CreateUserControlIfNotExist pass again. The
    ''' children are then removed from the panel and disposed, and the header is shown. Errors are
    ''' swallowed, so a failure partway leaves some fields reset and others not.
    ''' </summary>
    Private Sub ResetUC()
        Try
            ' The field list must mirror the branches in CreateUserControlIfNotExist. A field left
            ' out here would keep pointing at a disposed control, and its branch would then never
            ' rebuild it.
            UcHeader = Nothing
            UcCTExcitation = Nothing
            UcCTHeader = Nothing
            UcCTBurdenSS = Nothing
            UcCBHeader = Nothing
            UcVTRatio = Nothing
            UcVTRatioElec = Nothing
            UcVTRatioIEC9 = Nothing
            UcVTHeader = Nothing
            UcVTBurden = Nothing
            UcTANDeltaAuto = Nothing
            UcPTWinding = Nothing
            UcPTHeader = Nothing
            UcPTRatioTap = Nothing
            UcPTShortZ = Nothing
            UcPTNoLoadI = Nothing
            Me.ucPTDemagnetizer = Nothing
            UcPTVectorGroup = Nothing
            UcPTMagneticUnbalance = Nothing
            UcCTWithstand = Nothing
            UcVTWithstand = Nothing
            UcCTWinding = Nothing
            UcCTRogowski = Nothing
            UcCTALF = Nothing
            UcCTRatioV = Nothing
            UcCTRatioI = Nothing
            UcCTRatioIEC9 = Nothing
            UcCTPolarity = Nothing
            UcCTLowPower = Nothing
            UcManMeasures = Nothing
            UcResistance = Nothing
            UcPTWindingAuto = Nothing
            UcGGHeader = Nothing
            UcGGSoilResistivity = Nothing
            UcGGEarthResistance = Nothing
            UcGGStepAndTouch = Nothing
            Me.ucGGLineImpedance = Nothing
            m_LastSelectedCtlName = Nothing
            ' The children are copied out before Clear so that disposing them does not change the
            ' collection being iterated. With an empty panel, Count - 1 is -1, which declares a
            ' zero-length array, and both loops do nothing.
            Dim oOldCtls(PnlTestType.Controls.Count - 1) As Control
            For i As Integer = 0 To PnlTestType.Controls.Count - 1
                oOldCtls(i) = PnlTestType.Controls(i)
            Next
            ' Clear only detaches the controls; the loop below disposes them to release their
            ' handles.
            PnlTestType.Controls.Clear()
            For Each oOldCtl As Control In oOldCtls
                oOldCtl.Dispose()
            Next
            ' ShowHeader(True) runs last, after the panel is empty.
            ShowHeader(True)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Once the form is loaded, every band change is cancelled, so the navigation bar never
    ''' switches bands itself. The handler redirects instead: the data band shows the header view
    ''' with ShowHeader(False), and any other band brings the last visible test control forward, if
    ''' there is one. Before m_IsLoaded is set, band changes proceed normally.
    ''' </summary>
    Private Sub NavigationTests_ActiveBandChanging(ByVal sender As Object, ByVal e As DPNavigationBar.NaviBandEventArgs) Handles NavigationTests.ActiveBandChanging
        If m_IsLoaded = False Then
            Return
        End If
        e.Canceled = True
        If e.NewActiveBand.Name = NaviBandData.Name Then
            ShowHeader(False)
        ElseIf LastCtrlVisible IsNot Nothing Then
            BringControlToFront(LastCtrlVisible.Name)
        End If
    End Sub

    ''' <summary>
    ''' Sets the menu items' state each time the menu opens. Clear needs a grid RowCount of at least
    ''' two rows, and Delete step needs at least one selected row.
    ''' </summary>
    Private Sub ctxMenuStripTestPlan_Opening(ByVal sender As Object, ByVal e As CancelEventArgs) Handles ctxMenuStripTestPlan.Opening
        ToolStripMenuItemClear.Enabled = griTestPlan.RowCount > 1
        ToolStripMenuItemDeleteStep.Enabled = griTestPlan.SelectedRows.Count > 0
    End Sub

End Class

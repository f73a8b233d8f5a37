' Builds the header of a per-tap ratio report sheet with NPOI, opens a help image chosen from the
' current vector group and tap changer, and picks which winding's tap name to show for a ratio
' row. WriteSheetHeader lays out labels and column titles through SetSheetCell, which gets or
' creates the row with GetSheetRow and then creates a cell at the given column. The routines that
' handle errors push their name onto gcNomProc on entry and remove the last entry at EndProc, so
' gcNomProc acts as a stack. Runtime errors jump to GestError, whose return code picks retry, skip
' or exit.
Imports STSPrint.MDDatabase

Partial Public Class ucPTRatioTap
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Write the file header at sheet level
    ''' </summary>
    ''' <param name="sheet">The sheet to write</param>
    ''' <param name="transformerSide">The transformer side as string</param>
    ''' <param name="vectorGroup">The vector group as string</param>
    ''' <param name="styleConnA">The style for the A connector</param>
    ''' <param name="styleConnB">The style for the B connector</param>
    ''' <param name="styleConnC">The style for the C connector</param>
    Private Sub WriteSheetHeader(ByVal sheet As NPOI.SS.UserModel.ISheet,
                                 ByVal transformerSide As String,
                                 ByVal vectorGroup As String,
                                 ByVal styleConnA As NPOI.SS.UserModel.ICellStyle,
                                 ByVal styleConnB As NPOI.SS.UserModel.ICellStyle,
                                 ByVal styleConnC As NPOI.SS.UserModel.ICellStyle)

        ' The name pushed here is removed at EndProc, which every exit path reaches, so the stack
        ' stays balanced.
        gcNomProc.Add("ucPTRatioTap:WriteSheetHeader")
        On Error GoTo GestError

        ' Rows 0 and 1 hold the side and vector group captions, rows 2 and 3 stay empty, row 4
        ' holds the connector titles and row 5 holds the column titles.
        Dim row As Integer = 0
        SetSheetCell(sheet, row, 0, String.Format("{0}: {1}", MDMessages.ReportMessages(801), transformerSide), False)
        row += 1
        SetSheetCell(sheet, row, 0, String.Format("{0}: {1}", MDMessages.ReportMessages(802), vectorGroup), False)

        row = 4
        ' Connector titles sit at columns 4, 12 and 20, eight apart, matching the eight column
        ' titles the loop writes per connector, so A spans 4 to 11, B 12 to 19 and C 20 to 27.
        SetSheetCell(sheet, row, 4, String.Format("{0} A", MDMessages.ReportMessages(803)), False, styleConnA)
        SetSheetCell(sheet, row, 12, String.Format("{0} B", MDMessages.ReportMessages(803)), False, styleConnB)
        SetSheetCell(sheet, row, 20, String.Format("{0} C", MDMessages.ReportMessages(803)), False, styleConnC)

        row += 1
        SetSheetCell(sheet, row, 0, MDMessages.ReportMessages(804))
        SetSheetCell(sheet, row, 1, MDMessages.ReportMessages(805))
        SetSheetCell(sheet, row, 2, MDMessages.ReportMessages(806))
        SetSheetCell(sheet, row, 3, MDMessages.ReportMessages(807))
        ' NPOI column width is measured in 1/256 of a character, so 80 * 64 = 5120 is about 20
        ' characters.
        sheet.SetColumnWidth(3, 80 * 64)

        ' column is not reset inside the loop, so each pass continues where the previous connector
        ' ended and moves eight columns to the right.
        Dim column As Integer = 4
        Dim sideIndex As Integer = 0
        For sideIndex = 0 To 2

            Dim tmpStyle As NPOI.SS.UserModel.ICellStyle = Nothing

            ' Index 0, 1 and 2 map to connectors A, B and C, so each connector's titles carry the
            ' same style as its title in row 4.
            Select Case sideIndex
                Case 0 : tmpStyle = styleConnA
                Case 1 : tmpStyle = styleConnB
                Case 2 : tmpStyle = styleConnC
            End Select

            SetSheetCell(sheet, row, column, MDMessages.ReportMessages(808), False, tmpStyle)
            column += 1
            SetSheetCell(sheet, row, column, MDMessages.ReportMessages(809), False, tmpStyle)
            column += 1
            SetSheetCell(sheet, row, column, MDMessages.ReportMessages(810), False, tmpStyle)
            column += 1
            SetSheetCell(sheet, row, column, MDMessages.ReportMessages(811), False, tmpStyle)
            column += 1
            SetSheetCell(sheet, row, column, MDMessages.ReportMessages(812), False, tmpStyle)
            column += 1
            SetSheetCell(sheet, row, column, MDMessages.ReportMessages(813), False, tmpStyle)
            ' This widens the sixth column of each group: with column starting at 4, message 813
            ' lands on column 9, then on 17 and 25 in the next passes.
            sheet.SetColumnWidth(column, 80 * 64)
            column += 1
            SetSheetCell(sheet, row, column, MDMessages.ReportMessages(814), False, tmpStyle)
            column += 1
            SetSheetCell(sheet, row, column, MDMessages.ReportMessages(815), False, tmpStyle)
            column += 1
        Next

        GoTo EndProc
GestError:
        ' A return code of 1 re-runs the failing statement, 2 continues after it, and 0 falls
        ' through to EndProc.
        nGestError = GestError(False)
        Select Case nGestError
            Case 1 : Resume
            Case 2 : Resume Next
            Case 0
        End Select
EndProc:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    ''' <summary>
    ''' Return the specified row or, if doesn't exists, a new row
    ''' </summary>
    ''' <param name="sheet">The managed sheet</param>
    ''' <param name="row">The row to retrieve</param>
    Private Function GetSheetRow(ByVal sheet As NPOI.SS.UserModel.ISheet,
                                 ByVal row As Integer) As NPOI.SS.UserModel.IRow
        Dim mRow As NPOI.SS.UserModel.IRow = Nothing

        ' With no sheet, Nothing is returned and no row is created.
        If IsNothing(sheet) Then Return mRow

        mRow = sheet.GetRow(row)
        ' An existing row is reused so that several cells written to the same row, such as the
        ' header row, stay together on it.
        If IsNothing(mRow) Then mRow = sheet.CreateRow(row)
        Return mRow

    End Function

    ''' <summary>
    ''' Write data on cell and return a reference to it
    ''' </summary>
    ''' <param name="sheet">The sheet to write data on</param>
    ''' <param name="row">The row offset</param>
    ''' <param name="col">The col offset</param>
    ''' <param name="value">The value to write</param>
    ''' <returns>A reference to the created cell</returns>
    Public Function SetSheetCell(ByVal sheet As NPOI.SS.UserModel.ISheet,
                        ByVal row As Integer,
                        ByVal col As Integer,
                        ByVal value As String,
                        Optional ByVal isNumber As Boolean = False,
                        Optional ByVal cellStyle As NPOI.SS.UserModel.ICellStyle = Nothing) As NPOI.SS.UserModel.ICell

        Dim mRow As NPOI.SS.UserModel.IRow = GetSheetRow(sheet, row)

        ' A new cell is created at col on every call, whether or not one was written there before.
        Dim mCell As NPOI.SS.UserModel.ICell = mRow.CreateCell(col)

        ' The style is set only when one is passed, otherwise the cell keeps its default style.
        If Not IsNothing(cellStyle) Then mCell.CellStyle = cellStyle

        If isNumber Then
            ' Both '.' and ',' are turned into the current culture's decimal separator before
            ' CDbl, so "1.5" and "1,5" both give 1.5. In a culture using ',', "1.5" becomes "1,5"
            ' first.
            Dim num As Double = CDbl(value.Replace(".", Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator).Replace(",", Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator))
            mCell.SetCellValue(num)
        Else
            ' Text values go into the cell unchanged.
            mCell.SetCellValue(value)
        End If

        Return mCell
    End Function


    ''' <summary>
    ''' Builds up to three image file names from the last selected ratio type and the tap changer
    ''' settings and shows them in a modal FrmHelpImage.
    ''' </summary>
    Private Sub btnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHelp.Click

        gcNomProc.Add("ucPTRatioTap:btnHelp_Click")
        On Error GoTo GestError

        ' The group name and ".jpg" are appended below. For a ratio type other than HV_LV_ or
        ' HV_T_ the group part stays empty and only the prefix plus ".jpg" remains.
        Dim strImgFilename As String = "PT - Ratio per tap "
        Dim strImageSTCS As String = String.Empty
        Dim strImageSTCSP As String = String.Empty
        Dim strGroupFilename As String = String.Empty
        Dim strStcsFilename As String = String.Empty
        Dim strStcsPlusFilename As String = String.Empty

        'retrieve the correct image file by the selected vector groups
        Select Case m_LastSelectedRatioType
            ' HV_LV_ joins the primary descriptor, the secondary descriptor and the secondary
            ' clock number. HV_T_ uses the tertiary ones instead. Underscores are stripped from
            ' the enum text of the number.
            Case CommonEnums.PT_RATIOTYPE.HV_LV_ : strGroupFilename = String.Format("{0}{1}{2}",
                                                           GetGroupPrimaryDesc(m_DummyData.ptConfiguration.VectorGroup.Primary),
                                                           GetGroupSecondaryDesc(m_DummyData.ptConfiguration.PTType, m_DummyData.ptConfiguration.VectorGroup.Primary, m_DummyData.ptConfiguration.VectorGroup.Secondary),
                                                           m_DummyData.ptConfiguration.VectorGroup.NumberSecondary.ToString().Replace("_", String.Empty))
            Case CommonEnums.PT_RATIOTYPE.HV_T_ : strGroupFilename = String.Format("{0}{1}{2}",
                                                           GetGroupPrimaryDesc(m_DummyData.ptConfiguration.VectorGroup.Primary),
                                                           GetGroupTertiaryDesc(m_DummyData.ptConfiguration.VectorGroup.Primary, m_DummyData.ptConfiguration.VectorGroup.Tertiary),
                                                           m_DummyData.ptConfiguration.VectorGroup.NumberTertiary.ToString().Replace("_", String.Empty))
        End Select

        ' The STCS images are named only when the tap changer has STCS. Otherwise both names are
        ' built from empty strings before going through g_fMain.
        If m_DummyData.TapChanger.STCS Then
            strImageSTCS = "PT - Ratio per tap "
            strImageSTCSP = "PT - Ratio per tap "

            Select Case m_LastSelectedRatioType
                Case CommonEnums.PT_RATIOTYPE.HV_LV_
                    strStcsFilename = "con STCS.jpg"
                    strStcsPlusFilename = "con STCSP_HV-LV.jpg"
                Case CommonEnums.PT_RATIOTYPE.HV_T_
                    strStcsFilename = "con STCS_HV-T.jpg"
                    strStcsPlusFilename = "con STCSP_HV-T.jpg"
            End Select

        End If

        strImgFilename += strGroupFilename
        strImgFilename += ".jpg"

        strImageSTCS += strStcsFilename
        strImageSTCSP += strStcsPlusFilename

        strImgFilename = MDGlobal.g_fMain(strImgFilename)
        strImageSTCS = MDGlobal.g_fMain(strImageSTCS)
        strImageSTCSP = MDGlobal.g_fMain(strImageSTCSP)

        Dim frm As FrmHelpImage = New FrmHelpImage
        frm.Filename = strImgFilename
        frm.FilenameStcs = strImageSTCS
        frm.FilenameStcsPlus = strImageSTCSP
        ' ShowDialog blocks until the form closes. A modal form is not disposed when it closes, so
        ' Dispose is called here.
        frm.ShowDialog()
        frm.Dispose()


        GoTo EndProc
GestError:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1 : Resume
            Case 2 : Resume Next
            Case 0
        End Select
EndProc:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    ''' <summary>
    '''     Retrieve the actual tap of the specified ratio, based on the current configuration
    ''' </summary>
    ''' <param name="item">The item to check</param>
    Private Function GetTapFromWinding(ByVal item As STSPrint.structures.struct_PT_RATIO) As String

        gcNomProc.Add("ucPTRatioTap:GetTapFromWinding")
        On Error GoTo GestError


        ' Stays empty when none of the three cases below applies.
        Dim strTapValue As String = String.Empty
        Dim showTapPrimary As Boolean = False
        Dim showTapSecondary As Boolean = False
        Dim showPrimarySecondary As Boolean
        Dim showSecondaryTertiary As Boolean
        Dim showPrimaryTertiary As Boolean

        'check detc
        If m_MyData.PT_Header(0).DETCpresent Then
            ' Only the first header is checked. A DETC or OLTC on HV enables the primary tap, and
            ' one on LV enables the secondary tap, so both flags can end up set.
            If m_MyData.PT_Header(0).DETCside = STSPrint.structures.PT_WINDING_SIDE.HV_ Then
                showTapPrimary = True
            ElseIf m_MyData.PT_Header(0).DETCside = STSPrint.structures.PT_WINDING_SIDE.LV_ Then
                showTapSecondary = True
            End If
        End If

        'check oltc
        If m_MyData.PT_Header(0).OLTCpresent Then
            If m_MyData.PT_Header(0).OLTCside = STSPrint.structures.PT_WINDING_SIDE.HV_ Then
                showTapPrimary = True
            ElseIf m_MyData.PT_Header(0).OLTCside = STSPrint.structures.PT_WINDING_SIDE.LV_ Then
                showTapSecondary = True
            End If
        End If

        ' When the primary tap is enabled, both HV_LV_ and HV_T_ rows show the primary tap. The
        ' secondary tap applies only to HV_LV_ rows, and the tertiary tap to every HV_T_ row
        ' regardless of the tap changers.
        showPrimarySecondary = showTapPrimary And (item.RatioType = STSPrint.CommonEnums.PT_RATIOTYPE.HV_LV_ Or
                                                   item.RatioType = STSPrint.CommonEnums.PT_RATIOTYPE.HV_T_)
        showSecondaryTertiary = showTapSecondary And item.RatioType = STSPrint.CommonEnums.PT_RATIOTYPE.HV_LV_
        showPrimaryTertiary = item.RatioType = STSPrint.CommonEnums.PT_RATIOTYPE.HV_T_

        Dim tapName As String = String.Empty

        ' The ElseIf order sets the priority primary, then secondary, then tertiary. For example,
        ' with only an LV OLTC, an HV_T_ row fails the first two tests and shows the tertiary tap,
        ' while an HV_LV_ row shows the secondary tap.
        If showPrimarySecondary Then
            ' The stored tap number is turned into its display name for the given side, using the
            ' header list.
            strTapValue = Combos.GetTapNameFromNumber(item.TapPrimary, STSPrint.structures.PT_WINDING_SIDE.HV_, m_MyData.PT_Header)
        ElseIf showSecondaryTertiary Then
            strTapValue = Combos.GetTapNameFromNumber(item.TapSecondary, STSPrint.structures.PT_WINDING_SIDE.LV_, m_MyData.PT_Header)
        ElseIf showPrimaryTertiary Then
            strTapValue = Combos.GetTapNameFromNumber(item.TapTertiary, STSPrint.structures.PT_WINDING_SIDE.T_, m_MyData.PT_Header)
        End If

        GoTo EndProc
GestError:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1 : Resume
            Case 2 : Resume Next
            Case 0
        End Select
EndProc:
        gcNomProc.Remove(gcNomProc.Count)

        ' This runs after EndProc, so the cursor is reset on normal and error exits alike.
        Me.Cursor = Cursors.Arrow

        Return strTapValue
    End Function

    Private Sub gboNominals_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles gboNominals.Enter

    End Sub

End Class

' Builds and shows a new result window for one test type, seeded with an in-memory result record
' filled with default values. In normal mode it creates a FrmResult as a child of the main MDI
' window and fills the record section for the chosen type. It then stamps hardware and software
' info into the record, assigns the record to the form and shows the form maximized. In debug mode
' it hands off to LoadFormDemoMode instead, and both paths end by refreshing the navigation bar.
' Runtime errors go to GestError, whose answer decides between retrying, skipping the failing
' statement or leaving.
Imports STSPrint
Imports DPFormLibrary
Imports STSPRO.MenuStripEx
Imports System.Data.SqlClient
Imports STSPRO.MDDatabase.structDatabase
Imports System.Drawing.Printing
Imports STSPRO.CustomMessageBox

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    '-----------------------------------------------------------------------------
    ' Procedure   : LoadForm
    ' DateTime    : 12/11/2008
    ' Description : Da richiamare per la creazione della scheda per l'esecuzione
    '               della prova
    ' Parameters  : ResultType
    Private Sub LoadForm(ByVal ResultType As MD_STSPRO.RESULT_TYPE)
        Dim NewResultForm As FrmResult
        Dim TimeNow As Date
        Dim tmpMyDatabase As STSPrint.MDDatabase.structDatabase
        Dim i As Integer
        Const ProcName = "FrmMenu:LoadForm"

        ' The procedure name stays on gcNomProc for the whole call, and the exit label removes it.
        ' This push comes before On Error, so a failure here is not caught by this handler.
        gcNomProc.Add(ProcName)

        On Error GoTo Err_Renamed
        ' With DebugMode False a real result form is built here; otherwise the demo-mode loader
        ' builds it.
        If g_EnvironmentPref.DebugMode = False Then
            NewResultForm = New FrmResult
            NewResultForm.TestType = ResultType
            ' Now is read once, so the file date and SW_DateTime in the same record carry the same
            ' instant.
            TimeNow = Now
            ' Starts from a cleared record: only the arrays that the chosen case ReDims get an
            ' element, and fields a case does not assign keep the cleared value.
            tmpMyDatabase = Nothing
            With NewResultForm
                ' Makes the new form a child of the main window held in g_fMain, so it opens
                ' inside that window.
                .MdiParent = g_fMain

                Select Case ResultType
                    ' Reactor and tan delta tests share one layout: a one-element TAN_DELTAAUTO
                    ' array holding the value returned by Clone on the shared default, cast back
                    ' to the structure type.
                    Case MD_STSPRO.RESULT_TYPE.REACTOR
                        ReDim tmpMyDatabase.TAN_DELTAAUTO(0)
                        tmpMyDatabase.TAN_DELTAAUTO(0) = CType(defaults.def_TANDELTAAUTO.Clone, STSPrint.structures.struct_TANDELTAAUTO)
                    Case MD_STSPRO.RESULT_TYPE.TANDELTA
                        ReDim tmpMyDatabase.TAN_DELTAAUTO(0)
                        tmpMyDatabase.TAN_DELTAAUTO(0) = CType(defaults.def_TANDELTAAUTO.Clone, STSPrint.structures.struct_TANDELTAAUTO)

                    Case MD_STSPRO.RESULT_TYPE.MANUAL_MEASURES
                        ' ReDim with upper bound 0 gives a one-element array, and slot 0 takes the
                        ' cloned manual-measure defaults.
                        ReDim tmpMyDatabase.Man_Measure(0)
                        tmpMyDatabase.Man_Measure(0) = CType(defaults.def_MANMEASURE.Clone, STSPrint.structures.struct_MANMEASURE)

                        '*************************************************************************************************************************************
                        '*************************************************************************************************************************************
                        '********************** CURRENT TRANSFORMER **************************************************************************************************
                        '*************************************************************************************************************************************
                        '*************************************************************************************************************************************
                    Case MD_STSPRO.RESULT_TYPE.CURRENT_TRANSFORMER
                        ' _fileIdx is a class-level counter shared by the CT, VT, PT, CB and GG
                        ' cases, each adding one before use. If it is 3, this record gets FileIdx
                        ' 4 and FileName "CT_4"; a following VT would get "VT_5".
                        _fileIdx += 1
                        tmpMyDatabase.FileHeader.FileVersion = MDDatabase.RSLT_DB_VER
                        tmpMyDatabase.FileHeader.FileIdx = _fileIdx
                        ' The pattern "yyyy-MM-dd" gives a four-digit year and two-digit month and
                        ' day joined by dashes. FileLength starts at 0 and FileSelected at False
                        ' for a record not yet saved.
                        tmpMyDatabase.FileHeader.FileDate = Format(TimeNow, "yyyy-MM-dd")
                        tmpMyDatabase.FileHeader.FileName = "CT_" & _fileIdx
                        tmpMyDatabase.FileHeader.FileLength = 0
                        tmpMyDatabase.FileHeader.FileSelected = False

                        ' One CT header is created, with its identifying fields copied from the
                        ' user's header preferences and the phase fixed to A.
                        ReDim tmpMyDatabase.CT_Header(0)
                        With tmpMyDatabase.CT_Header(0)
                            .Substation = g_EnvironmentPref.HeaderSubstation
                            .Feeder = g_EnvironmentPref.HeaderFeeder
                            .Phase = structures.CT_PHASE_.PHASE_A
                            .Location = g_EnvironmentPref.HeaderLocation
                            .Operator_ = g_EnvironmentPref.HeaderOperator
                            .Manufacturer = g_EnvironmentPref.HeaderManufacturer
                            .Model = g_EnvironmentPref.HeaderModel
                            .SerialNumber = g_EnvironmentPref.HeaderSerialNumber
                            .isLoaded = True

                            ' The rating, burden and reference values below are fixed literals for
                            ' a new CT record and are not read from preferences.
                            .SecondaryCurrent = 1
                            .Standard = 2
                            .CTType = 0
                            .Class_ = 0
                            .Burden = 20
                            .Factor = 20
                            .PowerFactor = 1
                            .Cn1 = 2.0E-10
                            .Td1 = 0.0005
                            .Cn2 = 2.0E-10
                            .Td2 = 0.0005
                            ' Every check flag is switched on, but only some checks get a
                            ' tolerance value here. KneeV, KneeI, Resistance and BurdenVA keep the
                            ' cleared record's tolerance value.
                            .Tolerances.ChkAll = True
                            .Tolerances.ChkRatio = True
                            .Tolerances.TolRatio = 1
                            .Tolerances.ChkBurdenVA = True
                            .Tolerances.ChkBurdenCosFi = True
                            .Tolerances.TolBurdenCosFi = 0.5
                            .Tolerances.ChkClamp = True
                            .Tolerances.TolClamp = 2
                            .Tolerances.ChkPolarity = True
                            .Tolerances.TolPolarity = 15
                            .Tolerances.ChkKneeV = True
                            .Tolerances.ChkKneeI = True
                            .Tolerances.ChkResistance = True
                            .Tolerances.ChkCapacitance = True
                            .Tolerances.TolCapacitance = 10
                            .Tolerances.ChkDF = True
                            .Tolerances.TolDF = 1

                            ' Starts with one tap, number 1. Its name is the translated string for
                            ' key "Messages(129)" followed by a space and "1".
                            ReDim .Taps(0)
                            .Taps(0).Number = 1
                            .Taps(0).Name = Translations.GetString("Messages(129)", "") & " " & "1"
                            .Taps(0).PrimaryCurrent = 800
                            .Taps(0).VoltageKnee = 400
                            .Taps(0).CurrentKnee = 0.05
                        End With
                        '*************************************************************************************************************************************
                        '*************************************************************************************************************************************
                        '********************** VOLTAGE TRANSFORMER **************************************************************************************************
                        '*************************************************************************************************************************************
                        '*************************************************************************************************************************************
                    Case MD_STSPRO.RESULT_TYPE.VOLTAGE_TRANSFORMER
                        ' Same file-header pattern as the CT case, with the "VT_" prefix and the
                        ' next counter value.
                        _fileIdx += 1
                        tmpMyDatabase.FileHeader.FileVersion = MDDatabase.RSLT_DB_VER
                        tmpMyDatabase.FileHeader.FileIdx = _fileIdx
                        tmpMyDatabase.FileHeader.FileDate = Format(TimeNow, "yyyy-MM-dd")
                        tmpMyDatabase.FileHeader.FileName = "VT_" & _fileIdx
                        tmpMyDatabase.FileHeader.FileLength = 0
                        tmpMyDatabase.FileHeader.FileSelected = False

                        ' The VT header takes the same preference fields and phase A as the CT
                        ' header, plus fixed primary and secondary voltage defaults.
                        ReDim tmpMyDatabase.VT_Header(0)
                        With tmpMyDatabase.VT_Header(0)
                            .Substation = g_EnvironmentPref.HeaderSubstation
                            .Feeder = g_EnvironmentPref.HeaderFeeder
                            .Phase = structures.CT_PHASE_.PHASE_A
                            .Location = g_EnvironmentPref.HeaderLocation
                            .Operator_ = g_EnvironmentPref.HeaderOperator
                            .Manufacturer = g_EnvironmentPref.HeaderManufacturer
                            .Model = g_EnvironmentPref.HeaderModel
                            .SerialNumber = g_EnvironmentPref.HeaderSerialNumber
                            .isLoaded = True

                            .PrimaryVoltage = 2000
                            .VPrimType = 0
                            .SecondaryVoltage = 200
                            .VSecType = 0
                            .Cn1 = 2.0E-10
                            .Td1 = 0.0005
                            ' The VT tolerances turn on ratio, polarity, burden, clamp,
                            ' capacitance and DF checks with the same tolerance values as the CT
                            ' case. There are no knee or resistance entries.
                            .Tolerances.ChkAll = True
                            .Tolerances.ChkRatio = True
                            .Tolerances.TolRatio = 1
                            .Tolerances.ChkPolarity = True
                            .Tolerances.TolPolarity = 15
                            .Tolerances.ChkBurdenVA = True
                            .Tolerances.ChkBurdenCosFi = True
                            .Tolerances.TolBurdenCosFi = 0.5
                            .Tolerances.ChkClamp = True
                            .Tolerances.TolClamp = 2
                            .Tolerances.ChkCapacitance = True
                            .Tolerances.TolCapacitance = 10
                            .Tolerances.ChkDF = True
                            .Tolerances.TolDF = 1
                        End With
                        '*************************************************************************************************************************************
                        '*************************************************************************************************************************************
                        '********************** POWER TRANSFORMER ****************************************************************************************************
                        '*************************************************************************************************************************************
                        '*************************************************************************************************************************************
                    Case MD_STSPRO.RESULT_TYPE.POWER_TRANSFORMER
                        ' Same file-header pattern again, with the "PT_" prefix.
                        _fileIdx += 1
                        tmpMyDatabase.FileHeader.FileVersion = MDDatabase.RSLT_DB_VER
                        tmpMyDatabase.FileHeader.FileIdx = _fileIdx
                        tmpMyDatabase.FileHeader.FileDate = Format(TimeNow, "yyyy-MM-dd")
                        tmpMyDatabase.FileHeader.FileName = "PT_" & _fileIdx
                        tmpMyDatabase.FileHeader.FileLength = 0
                        tmpMyDatabase.FileHeader.FileSelected = False

                        ' The PT header sets no Phase field; phase and winding layout are instead
                        ' described by PtConfiguration below.
                        ReDim tmpMyDatabase.PT_Header(0)
                        With tmpMyDatabase.PT_Header(0)
                            .Substation = g_EnvironmentPref.HeaderSubstation
                            .Feeder = g_EnvironmentPref.HeaderFeeder
                            .Location = g_EnvironmentPref.HeaderLocation
                            .Operator_ = g_EnvironmentPref.HeaderOperator
                            .Manufacturer = g_EnvironmentPref.HeaderManufacturer
                            .Model = g_EnvironmentPref.HeaderModel
                            .SerialNumber = g_EnvironmentPref.HeaderSerialNumber
                            .isLoaded = True

                            ' The default configuration is a three-phase two-winding unit with
                            ' fixed power and voltage literals. The vector group is set from the
                            ' Combos enums, with 0 for both group numbers.
                            .PtConfiguration.PTPhase = structures.PT_PHASES.THREE_
                            .PtConfiguration.PTType = structures.PT_TYPES.TWOWINDING_
                            .PtConfiguration.PTOnePhase = 0
                            .PtConfiguration.NominalPower = 250000000.0
                            .PtConfiguration.PrimaryVoltage = 400000.0
                            .PtConfiguration.SecondaryVoltage = 135000.0
                            .PtConfiguration.TertiaryVoltage = 10000.0
                            .PtConfiguration.VectorGroup.Primary = Combos.GROUP_PRIMARY_.YN_
                            .PtConfiguration.VectorGroup.Secondary = Combos.GROUP_SECONDARY_.y_
                            .PtConfiguration.VectorGroup.Tertiary = Combos.GROUP_TERTIARY_.d_
                            .PtConfiguration.VectorGroup.NumberSecondary = 0
                            .PtConfiguration.VectorGroup.NumberTertiary = 0
                            ' Each Cn/TDn pair gets the same two default literals that the CT, VT
                            ' and CB reference fields use.
                            .CnHvLv = 2.0E-10
                            .TDnHvLv = 0.0005
                            .CnLvT = 2.0E-10
                            .TDnLvT = 0.0005
                            .CnHvT = 2.0E-10
                            .TDnHvT = 0.0005
                            .CnHvGnd = 2.0E-10
                            .TDnHvGnd = 0.0005
                            .CnLvGnd = 2.0E-10
                            .TDnLvGnd = 0.0005
                            .CnTGnd = 2.0E-10
                            .TDnTGnd = 0.0005
                            .ZeroSeqPrim = 10
                            .ZeroSeqSec = 10
                            .ZeroSeqTert = 0
                            .RWindHV = 1
                            .RWindLV = 2
                            .RWindT = 3
                            .Zpu3ph = 5
                            .WLoss3ph = 10
                            .Zpu1ph = 5
                            .WLoss1ph = 10

                            ' Each bushing array is resized to 12 elements (indexes 0 to 11), and
                            ' its loop fills every slot. Serial numbers are empty strings and the
                            ' C and Td arrays get the shared default literals.
                            ReDim .BushSN(11)
                            For i = 0 To 11
                                .BushSN(i) = ""
                            Next
                            ReDim .BushC1n(11)
                            For i = 0 To 11
                                .BushC1n(i) = 2.0E-10
                            Next
                            ReDim .BushTd1n(11)
                            For i = 0 To 11
                                .BushTd1n(i) = 0.0005
                            Next
                            ReDim .BushC2n(11)
                            For i = 0 To 11
                                .BushC2n(i) = 2.0E-10
                            Next
                            ReDim .BushTd2n(11)
                            For i = 0 To 11
                                .BushTd2n(i) = 0.0005
                            Next

                            ' No on-load tap changer by default: the present flag is False, text
                            ' fields are empty and the tap list is Nothing. Side and switch time
                            ' still get values in case the flag is later turned on.
                            .OLTCpresent = False
                            .OLTCside = structures.PT_WINDING_SIDE.LV_
                            .OLTCSerialNUmber = ""
                            .OLTCManufacturer = ""
                            .OLTCModel = ""
                            .OLTCSwitchTime = 10
                            .OLTCtaps = Nothing

                            ' The de-energized tap changer uses the same pattern as the OLTC
                            ' block: absent, with empty text, no tap list, LV side and a switch
                            ' time of 10.
                            .DETCpresent = False
                            .DETCside = structures.PT_WINDING_SIDE.LV_
                            .DETCSerialNUmber = ""
                            .DETCManufacturer = ""
                            .DETCModel = ""
                            .DETCSwitchTime = 10
                            .DETCtaps = Nothing

                            ' Oil type and BDV are empty strings, and the oil reference pair uses
                            ' the shared Cn/Tdn defaults.
                            .OilType = ""
                            .OilBDV = ""
                            .OilCn = 2.0E-10
                            .OilTdn = 0.0005

                            ' The PT tolerances cover ratio, resistance, capacitance and DF only.
                            .Tolerances.ChkAll = True
                            .Tolerances.ChkRatio = True
                            .Tolerances.TolRatio = 1
                            .Tolerances.ChkResistance = True
                            .Tolerances.TolResistance = 5
                            .Tolerances.ChkCapacitance = True
                            .Tolerances.TolCapacitance = 10
                            .Tolerances.ChkDF = True
                            .Tolerances.TolDF = 1

                        End With

                        '*************************************************************************************************************************************
                        '*************************************************************************************************************************************
                        '********************** CIRCUIT BREAKER ******************************************************************************************************
                        '*************************************************************************************************************************************
                        '*************************************************************************************************************************************
                    Case MD_STSPRO.RESULT_TYPE.CIRCUIT_BREAKER
                        ' Same file-header pattern, with the "CB_" prefix.
                        _fileIdx += 1
                        tmpMyDatabase.FileHeader.FileVersion = MDDatabase.RSLT_DB_VER
                        tmpMyDatabase.FileHeader.FileIdx = _fileIdx
                        tmpMyDatabase.FileHeader.FileDate = Format(TimeNow, "yyyy-MM-dd")
                        tmpMyDatabase.FileHeader.FileName = "CB_" & _fileIdx
                        tmpMyDatabase.FileHeader.FileLength = 0
                        tmpMyDatabase.FileHeader.FileSelected = False

                        ' The CB header copies the usual preference fields with phase A and sets
                        ' two reference pairs, A and B.
                        ReDim tmpMyDatabase.CB_Header(0)
                        With tmpMyDatabase.CB_Header(0)
                            .Substation = g_EnvironmentPref.HeaderSubstation
                            .Feeder = g_EnvironmentPref.HeaderFeeder
                            .Phase = structures.CT_PHASE_.PHASE_A
                            .Location = g_EnvironmentPref.HeaderLocation
                            .Operator_ = g_EnvironmentPref.HeaderOperator
                            .Manufacturer = g_EnvironmentPref.HeaderManufacturer
                            .Model = g_EnvironmentPref.HeaderModel
                            .SerialNumber = g_EnvironmentPref.HeaderSerialNumber
                            .isLoaded = True

                            .CnA = 2.0E-10
                            .TdnA = 0.0005
                            .CnB = 2.0E-10
                            .TdnB = 0.0005

                            ' The CB tolerances cover resistance, capacitance and DF with the same
                            ' values as the PT case.
                            .Tolerances.ChkAll = True
                            .Tolerances.ChkResistance = True
                            .Tolerances.TolResistance = 5
                            .Tolerances.ChkCapacitance = True
                            .Tolerances.TolCapacitance = 10
                            .Tolerances.ChkDF = True
                            .Tolerances.TolDF = 1
                        End With

                        '*************************************************************************************************************************************
                        '*************************************************************************************************************************************
                        '********************** GROUND GRIDS ******************************************************************************************************
                        '*************************************************************************************************************************************
                        '*************************************************************************************************************************************
                    Case MD_STSPRO.RESULT_TYPE.GROUND_GRID
                        ' Same file-header pattern, with the "GG_" prefix.
                        _fileIdx += 1
                        tmpMyDatabase.FileHeader.FileVersion = MDDatabase.RSLT_DB_VER
                        tmpMyDatabase.FileHeader.FileIdx = _fileIdx
                        tmpMyDatabase.FileHeader.FileDate = Format(TimeNow, "yyyy-MM-dd")
                        tmpMyDatabase.FileHeader.FileName = "GG_" & _fileIdx
                        tmpMyDatabase.FileHeader.FileLength = 0
                        tmpMyDatabase.FileHeader.FileSelected = False

                        ' The GG header copies only substation, location and operator from
                        ' preferences. Feeder, manufacturer, model and serial number keep the
                        ' cleared record's values.
                        ReDim tmpMyDatabase.GG_Header(0)
                        With tmpMyDatabase.GG_Header(0)
                            .Substation = g_EnvironmentPref.HeaderSubstation
                            .Location = g_EnvironmentPref.HeaderLocation
                            .Operator_ = g_EnvironmentPref.HeaderOperator
                            .isLoaded = True

                            ' The nominal resistance starts at 1, and the only tolerance is
                            ' resistance at 5.
                            .NomResistance = 1

                            .Tolerances.ChkAll = True
                            .Tolerances.ChkResistance = True
                            .Tolerances.TolResistance = 5
                        End With
                End Select
                ' Runs for every result type, after the Select, and leaves the new form editable.
                .PT_ReadOnly = False
                '**************************************
                ' Config info per lo Storico
                '**************************************
                tmpMyDatabase.HwInfo.HW_Model = CInt(g_EnvironmentPref.HW_STSModel)
                tmpMyDatabase.HwInfo.HW_ExtTD5000 = g_EnvironmentPref.HW_TdOption
                tmpMyDatabase.HwInfo.HW_ExtSTCS = g_EnvironmentPref.HW_STCSOption
                tmpMyDatabase.HwInfo.HW_ExtBUX = g_EnvironmentPref.HW_BUXOption

                ' The date format is fixed to day-month-year here, whatever the other preferences
                ' say.
                tmpMyDatabase.SwInfo.SW_DateFormat = CommonEnums.SWINFO_DATE_AND_TIME_FORMAT.DAY_MONTH_YEAR
                tmpMyDatabase.SwInfo.SW_DateTime = TimeNow
                ' SW_Version is the literal 111. DB_Version takes the same RSLT_DB_VER constant
                ' written into FileHeader.FileVersion by the equipment cases.
                tmpMyDatabase.SwInfo.SW_Version = 111
                tmpMyDatabase.SwInfo.DB_Version = MDDatabase.RSLT_DB_VER
                tmpMyDatabase.SwInfo.SW_LineFrequency = g_EnvironmentPref.SW_LineFrequency
                tmpMyDatabase.SwInfo.SW_PhaseNotation = g_EnvironmentPref.SW_PhaseNotation
                tmpMyDatabase.SwInfo.SW_PFNaming = g_EnvironmentPref.SW_PFNaming
                tmpMyDatabase.SwInfo.SW_PFValue = g_EnvironmentPref.SW_PFValue

                ' The record is handed to the form only after every section is filled, and before
                ' Show, so it is in place when the form first loads.
                .PT_MyDatabase = tmpMyDatabase
                .WindowState = FormWindowState.Maximized
                .Show()
            End With

        Else
            ' Demo mode gets only the result type; none of the record building above runs on this
            ' path.
            LoadFormDemoMode(ResultType)
        End If

        ' Runs after either branch, and also after an error that the handler resumes. A handler
        ' answer of 0 jumps straight to the exit and skips this refresh.
        UpdateNavigationBarItems()

        ' Jumps over the handler so a clean run goes straight to the exit label.
        GoTo Exit_Renamed

Err_Renamed:
        ' GestError decides what to do with the current error; False is the only argument passed
        ' here.
        nGestError = GestError(False)
        Select Case nGestError
            ' Resume runs the failing statement again. A retried line in an equipment case does
            ' not repeat the _fileIdx increment unless that increment was the failing statement.
            Case 1
                'Retry
                Resume
            ' Resume Next goes on from the statement after the failing one, so a field or step can
            ' be left at its cleared value.
            Case 2
                'Ignora
                Resume Next
            ' A result of 0, or any value not listed, leaves the Select and falls through to the
            ' exit label.
            Case 0
        End Select

Exit_Renamed:
        ' Removes the entry at index gcNomProc.Count; for a one-based collection this is the name
        ' added at entry, as long as nothing else has been added since.
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

End Class

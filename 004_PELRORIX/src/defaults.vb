' Builds the program's default settings: a set of public def_ structures, one per test protocol,
' instrument header or menu, plus the global temperature-compensation tables in g_Compensations.
' InitializeDefaultStructures drives the setup. It fills step and input limits, asks Ranges to
' build its tables and curves, and runs the factory-default header and compensation routines. It
' then runs the per-protocol routines. The order matters because the PT ratio, no-load and
' magnetic-unbalance defaults copy def_PTHEADER.PtConfiguration and derive values from it. The
' public Reset…Measure helpers reinitialise one row of a protocol's Measures array and are used
' here while the defaults are built.
Imports STSPrint
Imports System.Windows.Forms
Imports System.Math
Imports System.IO
Imports System.Data.OleDb
Imports System.Net

''' <summary>
''' As a Module, every Public field below is a single program-wide instance. Any edit to a def_
''' structure changes the default seen by every later reader, until the routine that writes that
''' field runs again.
''' </summary>
Public Module defaults

#Region "STRUCTURES VALUES DECALRATION"

    ''' <summary>
    ''' Holds min, max, precision and fine/medium/large step sizes for each adjustable quantity.
    ''' InitDefaultSteps fills it, and it is the first call in InitializeDefaultStructures.
    ''' </summary>
    Public def_STEPS As structures.struct_stepinfo
    ''' <summary>
    ''' Filled by InitFactoryDefaultCTHeader, which creates four taps whose knee voltage and primary
    ''' current halve from one tap to the next.
    ''' </summary>
    Public def_CTHEADER As struct_CT_HEADER
    Public def_CTRATIOI As struct_CT_RATIOI
    Public def_CTRATIOIEC9 As struct_CT_IEC9
    Public def_CTBSS As struct_CT_BURDEN
    Public def_CTEXC As struct_CT_EXCITATION
    Public def_CTWINDING As struct_CT_WINDING
    Public def_CTWITHSTAND As struct_CT_WITHSTAND
    Public def_CTRATIOV As struct_CT_RATIOV
    Public def_CTROGOWSKI As struct_CT_ROGOWSKI
    Public def_CTLOWPOWER As struct_CT_LOWPOWER
    ''' <summary>
    ''' The CT and VT polarity defaults share struct_POLARITY but differ in output range, test
    ''' current and detector. See InitDefaultCTPOLARITY and InitDefaultVTPOLARITY.
    ''' </summary>
    Public def_POLARITYCT As struct_POLARITY
    Public def_POLARITYVT As struct_POLARITY
    Public def_CTALF As struct_CT_ALF
    Public def_VTHEADER As struct_VT_HEADER
    ''' <summary>
    ''' def_VTRATIO and def_VTRATIOELECTRONIC share struct_VT_RATIO and have the same nominals. They
    ''' are told apart only by RatioType (TP versus ELECTRONIC) and ExternalV (Classical versus
    ''' Electronic).
    ''' </summary>
    Public def_VTRATIO As struct_VT_RATIO
    Public def_VTRATIOELECTRONIC As struct_VT_RATIO
    Public def_VTRATIOIEC9 As struct_VT_IEC9
    Public def_VTBURDEN As struct_VT_BURDEN
    ''' <summary>
    ''' Its PtConfiguration is copied into the PT ratio, no-load and magnetic-unbalance defaults, so
    ''' it has to be filled before those routines run.
    ''' </summary>
    Public def_PTHEADER As struct_PT_HEADER
    Public def_PTRATIO As struct_PT_RATIO
    Public def_PTVECTORGROUP As struct_PT_VECTORGROUP
    Public def_PTMAGNETICUNBALANCE As struct_PT_MAGNETICUNBALANCE
    Public def_PTWINDINGAUTO As struct_PT_WINDINGAUTO
    Public def_PTSHORTZ As struct_PT_SHORTZ
    Public def_PTNOLOADI As struct_PT_NOLOADI
    Public def_PTDEMAGNETIZER As struct_PT_DEMAGNETIZER
    ''' <summary>
    ''' Written by InitDefaultMicroOhm during initialisation. InitDefaultResistance writes the same
    ''' fields with different numbers, so whichever of the two runs last decides the content.
    ''' </summary>
    Public def_RESISTANCE As struct_RESISTANCE
    Public def_MANMEASURE As struct_MANMEASURE
    Public def_MANSEQUENCER As struct_MANSEQUENCER
    Public def_CBHEADER As struct_CB_HEADER
    Public def_TANDELTAAUTO As struct_TANDELTAAUTO
    Public def_GGSOILRESISTIVITY As struct_GGSOIL_RESISTIVITY
    Public def_GGEARTHRESISTANCE As struct_GGEARTH_RESISTANCE
    Public def_GGSTEPANDTOUCH As struct_STEPANDTOUCH
    Public def_GGLINEIMPEDANCE As struct_LINEIMPEDANCE
    Public def_OPENSAVE As struct_OPENSAVE
    Public def_UPGRADE As struct_UPGRADE

    ''' <summary>
    ''' Typed from the STSPrint library. InitFactoryDefaultSWInfo fills it from the running
    ''' assembly's version, a set of fixed preferences, the current time and the network values read
    ''' from the registry.
    ''' </summary>
    Public def_SWINFO As STSPrint.structures.struct_SWInfo

#End Region


#Region "INIITAL COMPENSATION FOR RESULT EVALUATION"

    ''' <summary>
    ''' Temperature tables built by InitFactoryDefaultCompensations. Each table is an array of
    ''' temp/value/mode points written in ascending temperature, and every table has value 1 at 20
    ''' degrees.
    ''' </summary>
    Public g_Compensations As structures.structTDCompensations

#End Region

#Region "INITIALIZE DEFAULT STRUCTURE DECALRATION"

    ''' <summary>
    ''' Runs the default initialisers in a fixed order: step and input limits, the Ranges tables,
    ''' factory calibrations and compensations, factory headers, then the plain default routines.
    ''' The protocol groups follow: CT, VT, PT, CB, GG, tan delta, manual measure, sequencer and
    ''' menus. Calling it again overwrites every field these routines assign, discarding edits made
    ''' to those defaults in the meantime.
    ''' </summary>
    Public Sub InitializeDefaultStructures()

        ' Step limits and input thresholds are set before the Ranges tables and before any
        ' protocol default.
        InitDefaultSteps()
        InitDefaultInputLimits()

        ' The 230 V and 110 V output range details are both built, one after the other. No
        ' condition on the mains setting decides which of them runs.
        Ranges.InitializeOutputRangeDetails230V()
        Ranges.InitializeOutputRangeDetails110V()


        Ranges.InitializeReactorInductanceCurve()
        Ranges.InitializeDiodesVoltageDropCurve()

        'CARICAMENTO STRUTTURE COMPENSAZIONI E LIMITI FATTORY DEFAULT
        InitFactoryDefaultCalibrations()
        ' Fills g_Compensations with four temperature tables. InitDefaultCompensations, called
        ' later, assigns nothing, so these factory tables are what remains after initialisation.
        InitFactoryDefaultCompensations()

        'CARICAMENTO STRUTTURE DI TESTATA FACTORY DEFAULT
        InitFactoryDefaultCTHeader()
        InitFactoryDefaultVTHeader()
        ' Must stay ahead of InitDefaultPTRatio, InitDefaultPTNoLoadI and
        ' InitDefaultPTMagneticUnbalance, which copy def_PTHEADER.PtConfiguration. The PT ratio
        ' default divides the copied primary voltage by the copied secondary voltage, so moving
        ' this call later would make those defaults copy whatever the header held before.
        InitFactoryDefaultPTHeader()
        InitFactoryDefaultCBHeader()
        InitFactoryDefaultGGHeader()

        'CARICAMENTO STRUTTURE COMPENSAZIONI E LIMITI INIZIALI DI DEFAULT
        InitDefaultCalibrations()
        InitDefaultCompensations()

        'INITIAL DEFAULT VALUES FOR CT PROTOCOLS
        InitDefaultCTHeader()
        ' The CT routines read no other def_ structure, only constants and
        ' g_EnvironmentPref.SW_LineFrequency, so their order among themselves does not matter.
        ' InitDefaultCTHeader assigns nothing, so def_CTHEADER keeps its factory values.
        InitDefaultCTRatio()
        InitDefaultCTRatioIEC9()
        InitDefaultCTBSS()
        InitDefaultCTExc()
        InitDefaultCTWinding()
        InitDefaultCTWithstand()
        InitDefaultCTRatioV()
        InitDefaultCTRogowski()
        InitDefaultCTLowpower()
        InitDefaultCTPOLARITY()

        'INITIAL DEFAULT VALUES FOR VT PROTOCOLS
        InitDefaultVTPOLARITY()
        ' InitDefaultVTHeader assigns nothing, so def_VTHEADER keeps the factory values from
        ' InitFactoryDefaultVTHeader. The VT ratio and burden defaults carry their own nominals
        ' rather than reading the header.
        InitDefaultVTHeader()
        InitDefaultVTRatio()
        InitDefaultVTRatioElectronic()
        InitDefaultVTRatioIEC9()
        InitDefaultVTBurden()

        'INITIAL DEFAULT VALUES FOR PT PROTOCOLS
        InitDefaultPTHeader()
        ' From here on, the PT routines read def_PTHEADER.PtConfiguration. InitDefaultPTHeader
        ' above assigns nothing, so they see the factory configuration: a 380000 V primary and a
        ' 10000 V secondary.
        InitDefaultPTRatio()
        InitDefaultPTWinding()
        InitDefaultPTShortZ()
        InitDefaultPTNoLoadI()
        InitDefaultPTVectorGroup()
        InitDefaultPTMagneticUnbalance()
        InitDefaultPTDemagnetizer()

        'INITIAL DEFAULT VALUES FOR CB PROTOCOLS
        InitDefaultCBHeader()
        ' The CB group fills def_RESISTANCE through InitDefaultMicroOhm: 10 A on the 10 A output
        ' range with the micro-ohm input and a nominal of 1 ohm.
        InitDefaultMicroOhm()

        'INITIAL DEFAULT VALUES FOR GG PROTOCOLS
        InitDefaultGGHeader()
        ' Earth resistance and soil resistivity use a fixed 130 Hz and step-and-touch a fixed 128
        ' Hz. These ignore the line-frequency preference that most CT, VT and PT routines read.
        InitDefaultEarthResistance()
        InitDefaultSoilResistivity()
        InitDefaultStepAndTouch()
        InitDefaultLineImpedance()

        'INITIAL DEFAULT VALUES FOR TANDAUTO PROTOCOL
        InitDefaultTanDeltaAuto()


        'INITIAL DEFAULT VALUES FOR MANUA MEASURE PROTOCOL
        InitDefaultManMeasure()


        'INITIAL DEFAULT VALUES FOR MANSEQUENCER PROTOCOL
        InitDefaultManSequencer()


        'INITIAL DEFAULT VALUES FOR MENU'S SECTION
        InitDefaultOpensave()
        ' The menu defaults come last. Neither of these two routines reads any other default
        ' structure, so their position is free.
        InitDefaultUPGRADE()
    End Sub

    'INITIAL DEFAULT VALUES FOR CT HEADER
    Private Sub InitDefaultCTHeader()

    End Sub

    'INITIAL DEFAULT VALUES FOR VT HEADER
    Private Sub InitDefaultVTHeader()

    End Sub

    'INITIAL DEFAULT VALUES FOR PT HEADER
    Private Sub InitDefaultPTHeader()

    End Sub

    'INITIAL DEFAULT VALUES FOR CB HEADER
    Private Sub InitDefaultCBHeader()

    End Sub

    'INITIAL DEFAULT VALUES FOR GG HEADER
    Private Sub InitDefaultGGHeader()

    End Sub

    Public Sub InitDefaultSWInfo()

    End Sub

    'INITIAL DEFAULT VALUES FOR CALIBRATION
    Private Sub InitDefaultCalibrations()

    End Sub

    'INIZIALIZZAZIONE DEFAULT STRUTTURE COMPENSAZIONI E LIMITI
    Private Sub InitDefaultCompensations()

    End Sub

#Region "ADVANCED SECTION"
    'INITIAL DEFAULT VALUES FOR UPGRADE AND UNLOCK
    Private Sub InitDefaultUPGRADE()
        ' Upgrade starts with the FDCARD disk type and no file list. FileList is Nothing rather
        ' than an empty list, so readers must test for Nothing before enumerating it.
        def_UPGRADE.DiskType = OPENSAVE_DISK_.FDCARD
        def_UPGRADE.FileList = Nothing
    End Sub
#End Region

#Region "POLARITY SECTION"
    'INITIAL DEFAULT POLARITY VALUES FOR VT PROTOCOLS
    Private Sub InitDefaultVTPOLARITY()
        ' VT polarity uses the 500 V output, a TestCurrent of 500 and AC detection. The CT variant
        ' below uses the 6 A output, 100 and DC detection. Ton 2 and Toff 10 are the same in both.
        def_POLARITYVT.Range = CommonEnums.RANGE_OUTPUTS._500_V
        def_POLARITYVT.TestCurrent = 500
        def_POLARITYVT.Detector = CommonEnums.POL_DETECTION.AC
        def_POLARITYVT.Ton = 2
        def_POLARITYVT.Toff = 10
        ' TestPoints starts as Nothing, so code listing the polarity points must handle Nothing
        ' until points are stored.
        def_POLARITYVT.TestPoints = Nothing
    End Sub

    'INITIAL DEFAULT POLARITY VALUES FOR CT PROTOCOLS
    Private Sub InitDefaultCTPOLARITY()
        def_POLARITYCT.Range = CommonEnums.RANGE_OUTPUTS._6_A
        def_POLARITYCT.TestCurrent = 100
        def_POLARITYCT.Detector = CommonEnums.POL_DETECTION.DC
        def_POLARITYCT.Ton = 2
        def_POLARITYCT.Toff = 10
        def_POLARITYCT.TestPoints = Nothing
    End Sub
#End Region

    'INIZIALIZZAZIONE DELLE STRUTTURE DI TESTATA AI RISPETTIVI VALORI FACTORY DEFAULT
    Private Sub InitFactoryDefaultSWInfo()

        ' Builds the factory software-info record from several sources. The version comes from the
        ' running assembly, and display, logging, power-factor and warning preferences are fixed
        ' values. The record also holds the current time and the network address, mask and
        ' gateway, which are read from a driver registry key and split into four octet fields
        ' each.
        Dim DHCP As Integer

        Dim LocalHostName As String
        Dim IPAddress As String
        Dim SubnetMask, DefaultGateway As String
        Dim ASSUB() As String


        ' GetExecutingAssembly is the assembly that holds this module, so the version is that of
        ' the program itself.
        Dim SW_COF As System.Version = Reflection.Assembly.GetExecutingAssembly.GetName.Version


        ' Major, Minor and Build are joined as text with no separator before Utilities.ourVal
        ' converts the result. For example, version 1.2.3 gives the text 123.
        def_SWINFO.SW_Version = Utilities.ourVal(SW_COF.Major & SW_COF.Minor & SW_COF.Build)
        ' The database version comes from the MDDatabase.RSLT_DB_VER constant, not from the
        ' registry or the assembly.
        def_SWINFO.DB_Version = MDDatabase.RSLT_DB_VER
        def_SWINFO.SW_DateFormat = CommonEnums.SWINFO_DATE_AND_TIME_FORMAT.ddmmyyyy_
        def_SWINFO.SW_Language = CommonEnums.LANGUAGES.ENGLISH
        def_SWINFO.SW_LineFrequency = CommonEnums.SWINFO_LINEFREQ._50_Hz
        ' All five log categories (diagnostics, errors, info, trace, warning) start enabled.
        def_SWINFO.SW_LogDiagnostics = True
        def_SWINFO.SW_LogErrors = True
        def_SWINFO.SW_LogInfo = True
        def_SWINFO.SW_LogTrace = True
        def_SWINFO.SW_LogWarning = True

        def_SWINFO.SW_PFNaming = CommonEnums.SWINFO_PF_NAMING.CosFi_Deg__
        def_SWINFO.SW_PFValue = CommonEnums.SWINFO_PF_VALUE.Normalized1
        def_SWINFO.SW_PFNoiseReduction = 5
        def_SWINFO.SW_PFGroundShield = True

        def_SWINFO.SW_PhaseNotation = CommonEnums.SWINFO_PHASE_NOTATION.slash
        def_SWINFO.SW_TemperatureIn = CommonEnums.SWINFO_TEMPERATURE.Celsius__C

        ' Of the four warning outputs, only the safety button is on by default. The power-factor
        ' warnings further down repeat the same pattern.
        def_SWINFO.SW_WarningBuzzer = False
        def_SWINFO.SW_WarningLight = False
        def_SWINFO.SW_WarningSafetyButton = True
        def_SWINFO.SW_WarningSiren = False

        ' Date.Now is read once here, so SW_DateTime holds the moment this routine ran, not a
        ' running clock.
        def_SWINFO.SW_DateTime = Date.Now


        'GESTIONE DATI DI RETE
        Dim MYreg As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Drivers\BuiltIn\PCI\Instance\E1Y51CE61\TCPIP", True)
        ' EnableDHCP is read from the key opened just above, which is opened writable. Any nonzero
        ' value counts as DHCP enabled and chooses the branch below.
        DHCP = MYreg.GetValue("EnableDHCP")

        def_SWINFO.SW_Network.Configuration = If(DHCP <> 0, STSPrint.structures.NETWORK_IP_CONF.DHCP_ENABLED, STSPrint.structures.NETWORK_IP_CONF.DHCP_DISABLED)

        ' With DHCP, the address comes from name resolution of the local host. Without it, the
        ' address is read straight from the registry IPAddress value.
        If def_SWINFO.SW_Network.Configuration = STSPrint.structures.NETWORK_IP_CONF.DHCP_ENABLED Then
            Try
                LocalHostName = Dns.GetHostName()
                Dim IP As IPHostEntry = Dns.GetHostEntry(LocalHostName)
                ' Only the first entry of AddressList is used. Any exception in this block,
                ' including a failed lookup or an empty list, is caught and replaced by a fixed
                ' literal address, so the DHCP branch always leaves IPAddress set.
                IPAddress = IP.AddressList(0).ToString()
            Catch ex As Exception
                IPAddress = "192.168.1.200"
            End Try
        Else
            IPAddress = MYreg.GetValue("IPAddress")
        End If

        ' The mask and gateway are read from the registry in both branches, even when DHCP
        ' supplied the address.
        SubnetMask = MYreg.GetValue("SubnetMask")
        DefaultGateway = MYreg.GetValue("DefaultGateway")
        ' The key is closed once all four values are read. Nothing below touches the registry.
        MYreg.Close()

        ' Each dotted string is split on '.', and parts 0 to 3 are converted with CInt into the
        ' four octet fields. The string must therefore yield at least four numeric parts,
        ' otherwise the indexing or CInt throws.
        ASSUB = IPAddress.Split(".")
        def_SWINFO.SW_Network.IP1 = CInt(ASSUB(0))
        def_SWINFO.SW_Network.IP2 = CInt(ASSUB(1))
        def_SWINFO.SW_Network.IP3 = CInt(ASSUB(2))
        def_SWINFO.SW_Network.IP4 = CInt(ASSUB(3))

        ' The same four-part split and conversion is applied to the subnet mask, and then to the
        ' gateway.
        ASSUB = SubnetMask.Split(".")
        def_SWINFO.SW_Network.Subnet1 = CInt(ASSUB(0))
        def_SWINFO.SW_Network.Subnet2 = CInt(ASSUB(1))
        def_SWINFO.SW_Network.Subnet3 = CInt(ASSUB(2))
        def_SWINFO.SW_Network.Subnet4 = CInt(ASSUB(3))

        ASSUB = DefaultGateway.Split(".")
        def_SWINFO.SW_Network.Gateway1 = CInt(ASSUB(0))
        def_SWINFO.SW_Network.Gateway2 = CInt(ASSUB(1))
        def_SWINFO.SW_Network.Gateway3 = CInt(ASSUB(2))
        def_SWINFO.SW_Network.Gateway4 = CInt(ASSUB(3))

        ' The power-factor warning outputs copy the general warning pattern: only the safety
        ' button is enabled.
        def_SWINFO.SW_PFWarningBuzzer = False
        def_SWINFO.SW_PFWarningLight = False
        def_SWINFO.SW_PFWarningSafetyButton = True
        def_SWINFO.SW_PFWarningSiren = False


    End Sub

    'INIZIALIZZAZIONE STRUTTURA CB HEADER A VALORI FACTORY DEFAULT
    Private Sub InitFactoryDefaultCBHeader()
        ' The factory CB header has empty identification strings and phase A. Nominal capacitance
        ' and dissipation factor are set for both A and B, and every tolerance check is switched
        ' on.
        def_CBHEADER.Substation = ""
        def_CBHEADER.Feeder = ""
        def_CBHEADER.Phase = CT_PHASE_.PHASE_A
        def_CBHEADER.Location = ""
        def_CBHEADER.Operator_ = ""
        def_CBHEADER.Manufacturer = ""
        def_CBHEADER.Model = ""
        def_CBHEADER.SerialNumber = ""

        ' CnA/CnB of 2e-10 F (200 pF) and TdnA/TdnB of 0.0005 are the same nominals the CT and VT
        ' headers use. The PT header uses 0.00005 instead.
        def_CBHEADER.CnA = 0.0000000002
        def_CBHEADER.CnB = 0.0000000002
        def_CBHEADER.TdnA = 0.0005
        def_CBHEADER.TdnB = 0.0005

        def_CBHEADER.Tolerances.ChkAll = True
        def_CBHEADER.Tolerances.ChkCapacitance = True
        def_CBHEADER.Tolerances.ChkDF = True
        ' Capacitance tolerance 10 and DF tolerance 1 are the same pair set in the CT, VT and PT
        ' headers.
        def_CBHEADER.Tolerances.TolCapacitance = 10
        def_CBHEADER.Tolerances.TolDF = 1
    End Sub

    'INIZIALIZZAZIONE STRUTTURA GG HEADER A VALORI FACTORY DEFAULT
    Private Sub InitFactoryDefaultGGHeader()

    End Sub

    'INIZIALIZZAZIONE STRUTTURA CT HEADER A VALORI FACTORY DEFAULT
    Private Sub InitFactoryDefaultCTHeader()

        'CT HEADER, tab identificazione
        def_CTHEADER.Substation = ""
        ' The factory CT header has blank identification, secondary current 1, the IEEE standard
        ' and a conventional CT. It also sets burden 20 and factor 20 at power factor 0.7, 200 pF
        ' / 0.0005 nominals for both insulation values, and four taps.
        def_CTHEADER.Feeder = ""
        def_CTHEADER.Phase = 0
        def_CTHEADER.Location = ""
        def_CTHEADER.Operator_ = ""
        def_CTHEADER.Manufacturer = ""
        def_CTHEADER.Model = ""
        def_CTHEADER.SerialNumber = ""
        ' SecondaryCurrent 1 differs from the 5 A NomISecondary used by the CT ratio and burden
        ' protocol defaults. Those defaults do not read this header.
        def_CTHEADER.SecondaryCurrent = 1

        'CT header, tab IEEE
        def_CTHEADER.Standard = CommonEnums.CT_EXT_STANDARD.IEEE
        def_CTHEADER.CTType = CT_TYPE.CT
        def_CTHEADER.Class_ = 0

        def_CTHEADER.Burden = 20
        def_CTHEADER.Factor = 20
        def_CTHEADER.PowerFactor = 0.7
        def_CTHEADER.Cn1 = 0.0000000002
        def_CTHEADER.Cn2 = 0.0000000002
        def_CTHEADER.Td1 = 0.0005
        def_CTHEADER.Td2 = 0.0005

        ' ReDim Taps(3) gives four elements, indices 0 to 3, and Number is 1-based, so
        ' Taps(i).Number is i + 1. Knee voltage and primary current halve at each step: 400/800,
        ' 200/400, 100/200, 50/100. Knee current stays 0.05 throughout.
        ReDim def_CTHEADER.Taps(3)
        def_CTHEADER.Taps(0).Number = 1
        def_CTHEADER.Taps(0).Name = "1S1-1S2"
        def_CTHEADER.Taps(0).CurrentKnee = 0.05
        def_CTHEADER.Taps(0).VoltageKnee = 400
        def_CTHEADER.Taps(0).PrimaryCurrent = 800

        def_CTHEADER.Taps(1).Number = 2
        def_CTHEADER.Taps(1).Name = "1S1-1S3"
        def_CTHEADER.Taps(1).CurrentKnee = 0.05
        def_CTHEADER.Taps(1).VoltageKnee = 200
        def_CTHEADER.Taps(1).PrimaryCurrent = 400

        def_CTHEADER.Taps(2).Number = 3
        def_CTHEADER.Taps(2).Name = "1S1-1S4"
        def_CTHEADER.Taps(2).CurrentKnee = 0.05
        def_CTHEADER.Taps(2).VoltageKnee = 100
        def_CTHEADER.Taps(2).PrimaryCurrent = 200

        def_CTHEADER.Taps(3).Number = 4
        def_CTHEADER.Taps(3).Name = "1S1-1S5"
        def_CTHEADER.Taps(3).CurrentKnee = 0.05
        def_CTHEADER.Taps(3).VoltageKnee = 50
        def_CTHEADER.Taps(3).PrimaryCurrent = 100

        'CT header, tab Tolerances
        def_CTHEADER.Tolerances.ChkAll = True
        def_CTHEADER.Tolerances.ChkBurdenCosFi = True
        def_CTHEADER.Tolerances.ChkBurdenVA = True
        def_CTHEADER.Tolerances.ChkClamp = True
        def_CTHEADER.Tolerances.ChkKneeI = True
        def_CTHEADER.Tolerances.ChkKneeV = True
        def_CTHEADER.Tolerances.ChkPolarity = True
        def_CTHEADER.Tolerances.ChkRatio = True
        def_CTHEADER.Tolerances.ChkResistance = True
        def_CTHEADER.Tolerances.ChkCapacitance = True
        def_CTHEADER.Tolerances.ChkDF = True

        ' Numeric tolerances are BurdenCosFi 0.5, Clamp 2, Polarity 15 and Ratio 1. The VT header
        ' repeats the same four.
        def_CTHEADER.Tolerances.TolBurdenCosFi = 0.5
        def_CTHEADER.Tolerances.TolClamp = 2
        def_CTHEADER.Tolerances.TolPolarity = 15
        def_CTHEADER.Tolerances.TolRatio = 1
        def_CTHEADER.Tolerances.TolCapacitance = 10
        def_CTHEADER.Tolerances.TolDF = 1

        ' CapturedIEC61850_9 gets a single element at index 0, so it is not Nothing after
        ' initialisation. The nominal IEC 61850-9 stream description is cleared: both MAC strings
        ' become String.Empty and the other fields Nothing or 0.
        ReDim def_CTHEADER.CapturedIEC61850_9(0)
        def_CTHEADER.NominalIEC61850_9.AppID = Nothing
        def_CTHEADER.NominalIEC61850_9.MACAddressDestination = String.Empty
        def_CTHEADER.NominalIEC61850_9.MACAddressSender = String.Empty
        def_CTHEADER.NominalIEC61850_9.Number = Nothing
        def_CTHEADER.NominalIEC61850_9.Stream = Nothing
        def_CTHEADER.NominalIEC61850_9.svID = 0

        def_CTHEADER.TrasfoType = enum_TRASFOTYPE.CONVENTIONAL

    End Sub

    'INIZIALIZZAZIONE STRUTTURA VT HEADER A VALORI FACTORY DEFAULT
    Private Sub InitFactoryDefaultVTHeader()

        ' The factory VT header has blank identification and phase A. Its 2000 V primary and 200 V
        ' secondary give a 10:1 nominal ratio, both typed OVER_110. It is rated 10 VA at power
        ' factor 0.8 and carries the same 200 pF / 0.0005 nominals and tolerance numbers as the CT
        ' header.
        def_VTHEADER.Feeder = ""
        def_VTHEADER.Phase = CT_PHASE_.PHASE_A
        def_VTHEADER.Location = ""
        def_VTHEADER.Operator_ = ""
        def_VTHEADER.Manufacturer = ""
        def_VTHEADER.Model = ""
        def_VTHEADER.SerialNumber = ""
        def_VTHEADER.Substation = ""

        ' The VT ratio protocol defaults do not use these voltages. They carry their own 380000 V
        ' / 100 V nominals, a ratio of 3800.
        def_VTHEADER.PrimaryVoltage = 2000
        def_VTHEADER.VPrimType = CommonEnums.NOMINAL_VOLTAGE.OVER_110
        def_VTHEADER.SecondaryVoltage = 200
        def_VTHEADER.VSecType = CommonEnums.NOMINAL_VOLTAGE.OVER_110
        def_VTHEADER.VARating = 10
        def_VTHEADER.PowerFactor = 0.8
        def_VTHEADER.Cn1 = 0.0000000002
        def_VTHEADER.Td1 = 0.0005

        def_VTHEADER.Tolerances.ChkAll = True
        def_VTHEADER.Tolerances.ChkBurdenCosFi = True
        def_VTHEADER.Tolerances.ChkBurdenVA = True
        def_VTHEADER.Tolerances.ChkClamp = True
        def_VTHEADER.Tolerances.ChkPolarity = True
        def_VTHEADER.Tolerances.ChkRatio = True
        def_VTHEADER.Tolerances.ChkCapacitance = True
        def_VTHEADER.Tolerances.ChkDF = True

        def_VTHEADER.Tolerances.TolBurdenCosFi = 0.5
        def_VTHEADER.Tolerances.TolClamp = 2
        def_VTHEADER.Tolerances.TolPolarity = 15
        def_VTHEADER.Tolerances.TolRatio = 1
        def_VTHEADER.Tolerances.TolCapacitance = 10
        def_VTHEADER.Tolerances.TolDF = 1

    End Sub

    'INIZIALIZZAZIONE STRUTTURE DI COMPENSAZIONE E LIMITI FACTORY DEFAULT
    Private Sub InitFactoryDefaultCompensations()

        'INIZIALIZZAZIONE STRUTTURA COMPENSAZIONI TAN DELTA AUTOMATICA ANDANTE OIL
        ReDim g_Compensations.OIP.limits(9)

        'OIL 0°
        g_Compensations.OIP.limits(0).temp = 0
        ' The OIP table has ten points (ReDim limits(9) gives indices 0 to 9), covering 0 to 90
        ' degrees in steps of 10. Values rise from 0.87 to a peak of 1.06 at 40 degrees, then fall
        ' to 0.83 at 90, so the value is not monotonic in temperature.
        g_Compensations.OIP.limits(0).value = 0.87
        ' Every point in all four tables uses INTERPOLATE_ mode.
        g_Compensations.OIP.limits(0).mode = enumLIMITS_MODE.INTERPOLATE_

        'OIL 10°
        g_Compensations.OIP.limits(1).temp = 10
        g_Compensations.OIP.limits(1).value = 0.94
        g_Compensations.OIP.limits(1).mode = enumLIMITS_MODE.INTERPOLATE_

        'OIL 20°
        g_Compensations.OIP.limits(2).temp = 20
        g_Compensations.OIP.limits(2).value = 1
        g_Compensations.OIP.limits(2).mode = enumLIMITS_MODE.INTERPOLATE_

        'OIL 30°
        g_Compensations.OIP.limits(3).temp = 30
        g_Compensations.OIP.limits(3).value = 1.04
        g_Compensations.OIP.limits(3).mode = enumLIMITS_MODE.INTERPOLATE_

        'OIL 40°
        g_Compensations.OIP.limits(4).temp = 40
        g_Compensations.OIP.limits(4).value = 1.06
        g_Compensations.OIP.limits(4).mode = enumLIMITS_MODE.INTERPOLATE_

        'OIL 50°
        g_Compensations.OIP.limits(5).temp = 50
        g_Compensations.OIP.limits(5).value = 1.055
        g_Compensations.OIP.limits(5).mode = enumLIMITS_MODE.INTERPOLATE_

        'OIL 60°
        g_Compensations.OIP.limits(6).temp = 60
        g_Compensations.OIP.limits(6).value = 1.021
        g_Compensations.OIP.limits(6).mode = enumLIMITS_MODE.INTERPOLATE_

        'OIL 70°
        g_Compensations.OIP.limits(7).temp = 70
        g_Compensations.OIP.limits(7).value = 0.97
        g_Compensations.OIP.limits(7).mode = enumLIMITS_MODE.INTERPOLATE_

        'OIL 80°
        g_Compensations.OIP.limits(8).temp = 80
        g_Compensations.OIP.limits(8).value = 0.905
        g_Compensations.OIP.limits(8).mode = enumLIMITS_MODE.INTERPOLATE_

        'OIL 90°
        g_Compensations.OIP.limits(9).temp = 90
        g_Compensations.OIP.limits(9).value = 0.83
        g_Compensations.OIP.limits(9).mode = enumLIMITS_MODE.INTERPOLATE_

        'INIZIALIZZAZIONE STRUTTURA COMPENSAZIONI TAN DELTA AUTOMATICA ANDANTE RBP
        ReDim g_Compensations.RBP.limits(10)

        'RBP 0°
        g_Compensations.RBP.limits(0).temp = 0
        ' The RBP table has eleven points (ReDim limits(10)) and reaches 100 degrees, where the
        ' OIP and RIP tables stop at 90. It swings the widest, from 0.62 at 0 up to 1.25 at 40 and
        ' down to 0.36 at 100.
        g_Compensations.RBP.limits(0).value = 0.62
        g_Compensations.RBP.limits(0).mode = enumLIMITS_MODE.INTERPOLATE_

        'RBP 10°
        g_Compensations.RBP.limits(1).temp = 10
        g_Compensations.RBP.limits(1).value = 0.79
        g_Compensations.RBP.limits(1).mode = enumLIMITS_MODE.INTERPOLATE_

        'RBP 20°
        g_Compensations.RBP.limits(2).temp = 20
        g_Compensations.RBP.limits(2).value = 1
        g_Compensations.RBP.limits(2).mode = enumLIMITS_MODE.INTERPOLATE_

        'RBP 30°
        g_Compensations.RBP.limits(3).temp = 30
        g_Compensations.RBP.limits(3).value = 1.18
        g_Compensations.RBP.limits(3).mode = enumLIMITS_MODE.INTERPOLATE_

        'RBP 40°
        g_Compensations.RBP.limits(4).temp = 40
        g_Compensations.RBP.limits(4).value = 1.25
        g_Compensations.RBP.limits(4).mode = enumLIMITS_MODE.INTERPOLATE_

        'RBP 50°
        g_Compensations.RBP.limits(5).temp = 50
        g_Compensations.RBP.limits(5).value = 1.06
        g_Compensations.RBP.limits(5).mode = enumLIMITS_MODE.INTERPOLATE_

        'RBP 60°
        g_Compensations.RBP.limits(6).temp = 60
        g_Compensations.RBP.limits(6).value = 0.97
        g_Compensations.RBP.limits(6).mode = enumLIMITS_MODE.INTERPOLATE_

        'RBP 70°
        g_Compensations.RBP.limits(7).temp = 70
        g_Compensations.RBP.limits(7).value = 0.77
        g_Compensations.RBP.limits(7).mode = enumLIMITS_MODE.INTERPOLATE_

        'RBP 80°
        g_Compensations.RBP.limits(8).temp = 80
        g_Compensations.RBP.limits(8).value = 0.59
        g_Compensations.RBP.limits(8).mode = enumLIMITS_MODE.INTERPOLATE_

        'RBP 90°
        g_Compensations.RBP.limits(9).temp = 90
        g_Compensations.RBP.limits(9).value = 0.46
        g_Compensations.RBP.limits(9).mode = enumLIMITS_MODE.INTERPOLATE_

        'RBP 100°
        g_Compensations.RBP.limits(10).temp = 100
        g_Compensations.RBP.limits(10).value = 0.36
        g_Compensations.RBP.limits(10).mode = enumLIMITS_MODE.INTERPOLATE_

        'INIZIALIZZAZIONE STRUTTURA COMPENSAZIONI TAN DELTA AUTOMATICA ANDANTE RIP
        ReDim g_Compensations.RIP.limits(9)

        'RIP 0°C
        g_Compensations.RIP.limits(0).temp = 0
        ' The RIP table has ten points from 0 to 90 degrees and is the flattest curve. It stays
        ' between 0.92 and 1.01 from 0 up to 60 degrees.
        g_Compensations.RIP.limits(0).value = 0.922
        g_Compensations.RIP.limits(0).mode = enumLIMITS_MODE.INTERPOLATE_

        'RIP 10°C
        g_Compensations.RIP.limits(1).temp = 10
        g_Compensations.RIP.limits(1).value = 0.97
        g_Compensations.RIP.limits(1).mode = enumLIMITS_MODE.INTERPOLATE_

        'RIP 20°C
        g_Compensations.RIP.limits(2).temp = 20
        g_Compensations.RIP.limits(2).value = 1
        g_Compensations.RIP.limits(2).mode = enumLIMITS_MODE.INTERPOLATE_

        'RIP 30°C
        g_Compensations.RIP.limits(3).temp = 30
        g_Compensations.RIP.limits(3).value = 1.01
        g_Compensations.RIP.limits(3).mode = enumLIMITS_MODE.INTERPOLATE_

        'RIP 40°C
        g_Compensations.RIP.limits(4).temp = 40
        g_Compensations.RIP.limits(4).value = 0.99
        g_Compensations.RIP.limits(4).mode = enumLIMITS_MODE.INTERPOLATE_

        'RIP 50°C
        g_Compensations.RIP.limits(5).temp = 50
        g_Compensations.RIP.limits(5).value = 0.97
        g_Compensations.RIP.limits(5).mode = enumLIMITS_MODE.INTERPOLATE_

        'RIP 60°C
        g_Compensations.RIP.limits(6).temp = 60
        g_Compensations.RIP.limits(6).value = 0.92
        g_Compensations.RIP.limits(6).mode = enumLIMITS_MODE.INTERPOLATE_

        'RIP 70°C
        g_Compensations.RIP.limits(7).temp = 70
        g_Compensations.RIP.limits(7).value = 0.85
        g_Compensations.RIP.limits(7).mode = enumLIMITS_MODE.INTERPOLATE_

        'RIP 80°C
        g_Compensations.RIP.limits(8).temp = 80
        g_Compensations.RIP.limits(8).value = 0.76
        g_Compensations.RIP.limits(8).mode = enumLIMITS_MODE.INTERPOLATE_

        'RIP 90°C
        g_Compensations.RIP.limits(9).temp = 90
        g_Compensations.RIP.limits(9).value = 0.65
        g_Compensations.RIP.limits(9).mode = enumLIMITS_MODE.INTERPOLATE_

        'INIZIALIZZAZIONE STRUTTURA COMPENSAZIONI TAN DELTA AUTOMATICA ANDANTE WINDING
        ReDim g_Compensations.Winding.limits(12)

        'Rwinding 10°C
        g_Compensations.Winding.limits(0).temp = 10
        ' The winding table has thirteen points, 10 to 70 degrees in steps of 5, and starts at 10
        ' rather than 0. Unlike the other three tables it falls at every step: 1.25 at 10, 1 at 20
        ' and 0.33 at 70.
        g_Compensations.Winding.limits(0).value = 1.25
        g_Compensations.Winding.limits(0).mode = enumLIMITS_MODE.INTERPOLATE_

        'Rwinding 15°C
        g_Compensations.Winding.limits(1).temp = 15
        g_Compensations.Winding.limits(1).value = 1.11
        g_Compensations.Winding.limits(1).mode = enumLIMITS_MODE.INTERPOLATE_

        'Rwinding 20°C
        g_Compensations.Winding.limits(2).temp = 20
        g_Compensations.Winding.limits(2).value = 1
        g_Compensations.Winding.limits(2).mode = enumLIMITS_MODE.INTERPOLATE_

        'Rwinding 25°C
        g_Compensations.Winding.limits(3).temp = 25
        g_Compensations.Winding.limits(3).value = 0.89
        g_Compensations.Winding.limits(3).mode = enumLIMITS_MODE.INTERPOLATE_

        'Rwinding 30°C
        g_Compensations.Winding.limits(4).temp = 30
        g_Compensations.Winding.limits(4).value = 0.8
        g_Compensations.Winding.limits(4).mode = enumLIMITS_MODE.INTERPOLATE_

        'Rwinding 35°C
        g_Compensations.Winding.limits(5).temp = 35
        g_Compensations.Winding.limits(5).value = 0.71
        g_Compensations.Winding.limits(5).mode = enumLIMITS_MODE.INTERPOLATE_

        'Rwinding 40°C
        g_Compensations.Winding.limits(6).temp = 40
        g_Compensations.Winding.limits(6).value = 0.64
        g_Compensations.Winding.limits(6).mode = enumLIMITS_MODE.INTERPOLATE_

        'Rwinding 45°C
        g_Compensations.Winding.limits(7).temp = 45
        g_Compensations.Winding.limits(7).value = 0.57
        g_Compensations.Winding.limits(7).mode = enumLIMITS_MODE.INTERPOLATE_

        'Rwinding 50°C
        g_Compensations.Winding.limits(8).temp = 50
        g_Compensations.Winding.limits(8).value = 0.51
        g_Compensations.Winding.limits(8).mode = enumLIMITS_MODE.INTERPOLATE_

        'Rwinding 55°C
        g_Compensations.Winding.limits(9).temp = 55
        g_Compensations.Winding.limits(9).value = 0.46
        g_Compensations.Winding.limits(9).mode = enumLIMITS_MODE.INTERPOLATE_

        'Rwinding 60°C
        g_Compensations.Winding.limits(10).temp = 60
        g_Compensations.Winding.limits(10).value = 0.41
        g_Compensations.Winding.limits(10).mode = enumLIMITS_MODE.INTERPOLATE_

        'Rwinding 65°C
        g_Compensations.Winding.limits(11).temp = 65
        g_Compensations.Winding.limits(11).value = 0.37
        g_Compensations.Winding.limits(11).mode = enumLIMITS_MODE.INTERPOLATE_

        'Rwinding 70°C
        g_Compensations.Winding.limits(12).temp = 70
        g_Compensations.Winding.limits(12).value = 0.33
        g_Compensations.Winding.limits(12).mode = enumLIMITS_MODE.INTERPOLATE_

    End Sub

    'INIZIALIZZAZIONE STRUTTURE DI CALIBRAZIONE A VALORI FACTORY DEFAULT
    Private Sub InitFactoryDefaultCalibrations()

    End Sub

#Region "CURRENT TRANSFORMER PROTOCOLS"

    'INITIAL DEFAULT VALUES FOR CT RATIO Iprimarry
    Private Sub InitDefaultCTRatio()

        'COMMENTI E VALUTAZIONE
        def_CTRATIOI.AutomaticTest = True
        ' The evaluation starts as executed automatically but undetermined, with no data and empty
        ' notes. The same five-field reset recurs in every protocol default below that has an
        ' Evaluation.
        def_CTRATIOI.Evaluation.execution = EXECUTION_.EXECUTED_AUTOMATIC
        def_CTRATIOI.Evaluation.evaluated = EVALUATED_.UNDETERMINED_
        def_CTRATIOI.Evaluation.data = Nothing
        def_CTRATIOI.Evaluation.automaticnote = ""    'automatic
        def_CTRATIOI.Evaluation.usernote = ""     'user note

        'RISULTATI DEL TEST
        def_CTRATIOI.MeasCurrentClamp.Enabled = False
        ' The clamp parameters (10 A to 1 A on the 100 mV output) are filled even though the clamp
        ' starts disabled. The VT burden default uses the same clamp setup.
        def_CTRATIOI.MeasCurrentClamp.Primary = 10     'A
        def_CTRATIOI.MeasCurrentClamp.Secondary = 1    'A
        def_CTRATIOI.MeasCurrentClamp.Output = structures.CLAMP_OUTPUT._100_mv
        def_CTRATIOI.MeasIManualInput = False
        def_CTRATIOI.MeasIPrimary = 0  'A
        def_CTRATIOI.MeasISecondary = 0    'A
        def_CTRATIOI.MeasISecondaryAngle = 0   'deg

        'RISULTATI E PARAMETRI DI INPUT
        def_CTRATIOI.NomIPrimary = 200 'A
        def_CTRATIOI.NomISecondary = 5 'A
        ' NomIRatio is computed from the two nominals above: 200 / 5 = 40. ResRatio copies it, so
        ' a fresh result shows the nominal ratio with ResErrorPer100 at 0. Both lines must stay
        ' after the nominals they read.
        def_CTRATIOI.NomIRatio = def_CTRATIOI.NomIPrimary / def_CTRATIOI.NomISecondary
        def_CTRATIOI.Tap = 0
        def_CTRATIOI.ResRatio = def_CTRATIOI.NomIRatio
        def_CTRATIOI.ResPolarity = CommonEnums.POLARITY_.UNIDIRECTIONAL
        def_CTRATIOI.ResErrorPer100 = 0  '%100
        def_CTRATIOI.ResMeasureBurden = False
        def_CTRATIOI.ResMeasVManualInput = False


        'IMPOSTAZIONE DEL TEST
        def_CTRATIOI.TestFrequency = Combos.GetOutputLineFrequencyValue(g_EnvironmentPref.SW_LineFrequency)    'Hz
        ' The test current equals NomIPrimary, 200, and the output range is 6 A.
        def_CTRATIOI.TestI = 200   'A
        def_CTRATIOI.TestRange = CommonEnums.RANGE_OUTPUTS._6_A
        def_CTRATIOI.TestFeedback = CommonEnums.BUX_FEEDBACK.TRIGONOMETRIC
    End Sub

    'INITIAL DEFAULT VALUES FOR CT RATIO Iprimarry IEC9
    Private Sub InitDefaultCTRatioIEC9()

        'COMMENTI E VALUTAZIONE
        def_CTRATIOIEC9.Evaluation.execution = EXECUTION_.EXECUTED_AUTOMATIC
        ' The IEC 61850-9 variant sets no nominal currents here and starts ResRatio at 0. The
        ' conventional CT ratio default instead starts it at the nominal 40.
        def_CTRATIOIEC9.Evaluation.evaluated = EVALUATED_.UNDETERMINED_
        def_CTRATIOIEC9.Evaluation.data = Nothing
        def_CTRATIOIEC9.Evaluation.automaticnote = ""    'automatic
        def_CTRATIOIEC9.Evaluation.usernote = ""     'user note

        'RISULTATI DEL TEST

        def_CTRATIOIEC9.MeasIPrimary = 0  'A
        def_CTRATIOIEC9.MeasISecondary = 0    'A
        def_CTRATIOIEC9.MeasISecondaryAngle = 0   'deg

        'RISULTATI E PARAMETRI DI INPUT

        def_CTRATIOIEC9.ResRatio = 0
        def_CTRATIOIEC9.ResPolarity = CommonEnums.POLARITY_.UNIDIRECTIONAL
        def_CTRATIOIEC9.ResErrorPer100 = 0  '%100


        'IMPOSTAZIONE DEL TEST
        def_CTRATIOIEC9.TestFrequency = Combos.GetOutputLineFrequencyValue(g_EnvironmentPref.SW_LineFrequency)    'Hz
        def_CTRATIOIEC9.TestI = 200   'A
        def_CTRATIOIEC9.TestRange = CommonEnums.RANGE_OUTPUTS._6_A
        def_CTRATIOIEC9.TestFeedback = CommonEnums.BUX_FEEDBACK.TRIGONOMETRIC
    End Sub

    'INITIAL DEFAULT VALUES FOR VT RATIO Vprimary IEC9
    Private Sub InitDefaultVTRatioIEC9()

        'COMMENTI E VALUTAZIONE
        def_VTRATIOIEC9.Evaluation.execution = EXECUTION_.EXECUTED_AUTOMATIC
        def_VTRATIOIEC9.Evaluation.evaluated = EVALUATED_.UNDETERMINED_
        def_VTRATIOIEC9.Evaluation.data = Nothing
        def_VTRATIOIEC9.Evaluation.automaticnote = ""    'automatic
        def_VTRATIOIEC9.Evaluation.usernote = ""     'user note

        'RISULTATI DEL TEST

        def_VTRATIOIEC9.MeasVPrimary = 0  'V
        def_VTRATIOIEC9.MeasVSecondary = 0    'V
        def_VTRATIOIEC9.MeasVSecondaryAngle = 0   'deg

        'PARAMETRI DI INPUT

        def_VTRATIOIEC9.NomVPrimary = 380000 'V
        ' ResCorrectedVSec copies MeasVSecondary, which is zeroed a few lines above, so it starts
        ' at 0. The measurement reset has to stay ahead of this line.
        def_VTRATIOIEC9.ResCorrectedVSec = def_VTRATIOIEC9.MeasVSecondary 'Val
        def_VTRATIOIEC9.ResPolarity = CommonEnums.POLARITY_.UNIDIRECTIONAL
        def_VTRATIOIEC9.ResErrorPer100 = 0  '%100


        'IMPOSTAZIONE DEL TEST
        def_VTRATIOIEC9.TestFrequency = Combos.GetOutputLineFrequencyValue(g_EnvironmentPref.SW_LineFrequency)    'Hz
        def_VTRATIOIEC9.TestV = 200   'V
        def_VTRATIOIEC9.TestRange = CommonEnums.RANGE_OUTPUTS._500_V
    End Sub

    'INIZIALIZZAZIONE STRUTTURE DI DEFAULT RESISTENZE (tap CT)
    Private Sub InitDefaultMicroOhm()

        'COMMENTI E VALUTAZIONE
        def_RESISTANCE.AutomaticTest = True
        ' The micro-ohm default resets the evaluation like the other protocols. The measured
        ' voltage, current and resistance start at 0.
        def_RESISTANCE.Evaluation.execution = EXECUTION_.EXECUTED_AUTOMATIC
        def_RESISTANCE.Evaluation.evaluated = EVALUATED_.UNDETERMINED_
        def_RESISTANCE.Evaluation.data = Nothing
        def_RESISTANCE.Evaluation.automaticnote = ""   'automatic
        def_RESISTANCE.Evaluation.usernote = "" 'user

        'INPUT RESISTENZE
        def_RESISTANCE.MeasCurrentDC = 0   'A
        def_RESISTANCE.MeasVManInput = False
        def_RESISTANCE.MeasVoltageDC = 0  'Vdc
        def_RESISTANCE.ResMeasuredRes = 0 ' Ohm
        ' InitDefaultResistance assigns this same structure 50 A, a nominal of 0.1 ohm and a
        ' measured 20. The values here are the ones InitializeDefaultStructures applies, with
        ' TestMinRes and TestMaxRes both 0.
        def_RESISTANCE.TestI = 10   'A
        def_RESISTANCE.TestMaxRes = 0   'Ohm
        def_RESISTANCE.TestMinRes = 0   'Ohm
        def_RESISTANCE.TestRange = CommonEnums.RANGE_OUTPUTS._10_A
        def_RESISTANCE.InputRange = CommonEnums.RANGE_INPUTS.MICROOHM
        def_RESISTANCE.NomResistance = 1

    End Sub

    'INIZIALIZZAZIONE STRUTTURE DI DEFAULT RESISTENZA DI TERRA
    Private Sub InitDefaultEarthResistance()

        'COMMENTI E VALUTAZIONE
        def_GGEARTHRESISTANCE.AutomaticTest = True
        def_GGEARTHRESISTANCE.Evaluation.execution = EXECUTION_.EXECUTED_AUTOMATIC
        def_GGEARTHRESISTANCE.Evaluation.evaluated = EVALUATED_.UNDETERMINED_
        def_GGEARTHRESISTANCE.Evaluation.data = Nothing
        def_GGEARTHRESISTANCE.Evaluation.automaticnote = String.Empty   'automatic
        def_GGEARTHRESISTANCE.Evaluation.usernote = String.Empty 'user

        def_GGEARTHRESISTANCE.AutomaticTest = True
        def_GGEARTHRESISTANCE.NomResistance = 1
        def_GGEARTHRESISTANCE.GraphMode = CommonEnums.GGEARTH_CURVE_MODE.STANDARD
        def_GGEARTHRESISTANCE.GraphYAxis = STSPrint.structures.enum_GGEARTH_YAXIS.RESISTANCE

        'IMPOSTAZIONE DEL TEST
        def_GGEARTHRESISTANCE.TestRange = CommonEnums.RANGE_OUTPUTS._50_V
        ' The test runs at a fixed 130 Hz, 60 V maximum and 1 A on the 50 V range. The soil
        ' resistivity default uses the same 130 Hz and 60 V.
        def_GGEARTHRESISTANCE.TestFrequency = 130   'Hz
        def_GGEARTHRESISTANCE.MaxVoltage = 60   'V
        def_GGEARTHRESISTANCE.TestCurrent = 1   'A

        'RISULTATI
        def_GGEARTHRESISTANCE.ResDistance = 10
        ' The result is marked VALID with pass/fail UNDETERMINED_ and ResResistance 0. ResDistance
        ' starts at 10, and TestPoints stays Nothing until points are recorded.
        def_GGEARTHRESISTANCE.ResResistance = 0
        def_GGEARTHRESISTANCE.ResultValidity.EartRes.Validity = STSPrint.structures.VALIDITY_.VALID
        def_GGEARTHRESISTANCE.ResultValidity.EartRes.PassFail = STSPrint.structures.PASSFAIL_.UNDETERMINED_
        def_GGEARTHRESISTANCE.TestPoints = Nothing

    End Sub

    'INIZIALIZZAZIONE STRUTTURE DI DEFAULT TENSIONI DI PASSO E CONTATTO
    Private Sub InitDefaultStepAndTouch()

        'COMMENTI E VALUTAZIONE
        def_GGSTEPANDTOUCH.Evaluation.execution = EXECUTION_.EXECUTED_AUTOMATIC
        def_GGSTEPANDTOUCH.Evaluation.evaluated = EVALUATED_.UNDETERMINED_
        def_GGSTEPANDTOUCH.Evaluation.data = Nothing
        def_GGSTEPANDTOUCH.Evaluation.automaticnote = ""   'automatic
        def_GGSTEPANDTOUCH.Evaluation.usernote = "" 'user

        ' The nominal inputs are a 500 A fault current and 0.4 s clearance under the IEEE80
        ' standard. The test itself uses 3 A at 128 Hz, capped at 60 V, with continuous generation
        ' and a 1000 ohm test resistance. Both the step and touch point lists start as Nothing.
        def_GGSTEPANDTOUCH.NomFaultCurrent = 500   'A
        def_GGSTEPANDTOUCH.NomClearanceTime = 0.4  'sec
        def_GGSTEPANDTOUCH.Standard = STSPrint.structures.enum_StepAndTouch_Standards.IEEE80

        'IMPOSTAZIONE DEL TEST
        def_GGSTEPANDTOUCH.MaxVoltage = 60  'V
        def_GGSTEPANDTOUCH.TestCurrent = 3  'A
        def_GGSTEPANDTOUCH.TestFrequency = 128  'Hz
        def_GGSTEPANDTOUCH.TestRange = CommonEnums.RANGE_OUTPUTS._50_V
        def_GGSTEPANDTOUCH.GenerationMode = STSPrint.structures.enum_STEPANDTOUCH_GENMODE.CONTINUOUS
        def_GGSTEPANDTOUCH.TestResistance = STSPrint.structures.enum_StepAndTouch_TestResistances._1000_OHM
        def_GGSTEPANDTOUCH.TestPointsStep = Nothing
        def_GGSTEPANDTOUCH.TestPointsTouch = Nothing

    End Sub

    'INIZIALIZZAZIONE STRUTTURE DI DEFAULT RESISTIVITA' DEL TERRENO
    Private Sub InitDefaultSoilResistivity()

        'COMMENTI E VALUTAZIONE
        def_GGSOILRESISTIVITY.AutomaticTest = True
        def_GGSOILRESISTIVITY.Evaluation.execution = EXECUTION_.EXECUTED_AUTOMATIC
        def_GGSOILRESISTIVITY.Evaluation.evaluated = EVALUATED_.UNDETERMINED_
        def_GGSOILRESISTIVITY.Evaluation.data = Nothing
        def_GGSOILRESISTIVITY.Evaluation.automaticnote = ""   'automatic
        def_GGSOILRESISTIVITY.Evaluation.usernote = "" 'user

        def_GGSOILRESISTIVITY.AutomaticTest = True
        def_GGSOILRESISTIVITY.ResResistivity = 0

        'IMPOSTAZIONE DEL TEST
        def_GGSOILRESISTIVITY.TestRange = CommonEnums.RANGE_OUTPUTS._50_V
        def_GGSOILRESISTIVITY.TestFrequency = 130   'Hz
        def_GGSOILRESISTIVITY.TestVoltage = 60  'V
        def_GGSOILRESISTIVITY.TestPoints = Nothing

    End Sub

    'INIZIALIZZAZIONE STRUTTURE DI DEFAULT IMPEDENZA DI LINEA
    Private Sub InitDefaultLineImpedance()

    End Sub

    'INITIAL DEFAULT VALUES FOR OPEN/SAVE
    Private Sub InitDefaultOpensave()
        def_OPENSAVE.Filename = "Test.sts"
    End Sub

    ''' <summary>
    ''' Writes the same four soil resistivity values that InitDefaultSoilResistivity sets (50 V
    ''' range, 60 V, 130 Hz, automatic) and nothing else. Running it after that routine leaves the
    ''' structure unchanged.
    ''' </summary>
    Private Sub InitDefaultGGSoilResistivity()
        def_GGSOILRESISTIVITY.TestRange = CommonEnums.RANGE_OUTPUTS._50_V
        def_GGSOILRESISTIVITY.TestVoltage = 60
        def_GGSOILRESISTIVITY.TestFrequency = 130
        def_GGSOILRESISTIVITY.AutomaticTest = True
    End Sub

    'Inizializzazione valori RIG
    Private Sub InitDefaultTanDeltaAuto()

        ' The default test conditions are 25 degrees ambient, 70 humidity, 60 degrees oil and an
        ' RBP bushing. The test type is DFCom.
        def_TANDELTAAUTO.AmbientCondition.AmbientT = 25
        def_TANDELTAAUTO.AmbientCondition.BushingType = STSPrint.structures.BUSHING_TYPE.RBP
        def_TANDELTAAUTO.AmbientCondition.Humidity = 70
        def_TANDELTAAUTO.AmbientCondition.OilT = 60
        def_TANDELTAAUTO.TDTestType = STSPrint.structures.TDTESTTYPE.DFCom

        ' Compensation is off with k at 1. Nominals are enabled through SetNominals, at 200 pF and
        ' a DF of 0.00265.
        def_TANDELTAAUTO.Compensation = False
        def_TANDELTAAUTO.k = 1
        def_TANDELTAAUTO.SetNominals = True
        def_TANDELTAAUTO.Cnominal = 0.0000000002
        def_TANDELTAAUTO.DFNominal = 0.00265

        ' The single test, voltage sweep and frequency sweep are all AC. The single test and the
        ' frequency sweep use 2000 V. The single and voltage-sweep frequencies come from the
        ' line-frequency preference, evaluated once here.
        def_TANDELTAAUTO.SingleFrequency = GetOutputLineFrequencyValue(g_EnvironmentPref.SW_LineFrequency)
        def_TANDELTAAUTO.SingleVoltage = 2000
        def_TANDELTAAUTO.SingleMode = STSPrint.structures.enum_TDMODES.AC

        def_TANDELTAAUTO.VSweepFrequency = GetOutputLineFrequencyValue(g_EnvironmentPref.SW_LineFrequency)
        ' ReDim VSweepVoltage(5) gives six points, Number 1 to 6, with voltages from 2000 to 12000
        ' in steps of 2000. 12000 is also def_STEPS.HighVACTanDelta.max, so the top point sits
        ' exactly on that limit.
        ReDim def_TANDELTAAUTO.VSweepVoltage(5)
        def_TANDELTAAUTO.VSweepVoltage(0).Number = 1
        def_TANDELTAAUTO.VSweepVoltage(0).Voltage = 2000
        def_TANDELTAAUTO.VSweepVoltage(1).Number = 2
        def_TANDELTAAUTO.VSweepVoltage(1).Voltage = 4000
        def_TANDELTAAUTO.VSweepVoltage(2).Number = 3
        def_TANDELTAAUTO.VSweepVoltage(2).Voltage = 6000
        def_TANDELTAAUTO.VSweepVoltage(3).Number = 4
        def_TANDELTAAUTO.VSweepVoltage(3).Voltage = 8000
        def_TANDELTAAUTO.VSweepVoltage(4).Number = 5
        def_TANDELTAAUTO.VSweepVoltage(4).Voltage = 10000
        def_TANDELTAAUTO.VSweepVoltage(5).Number = 6
        def_TANDELTAAUTO.VSweepVoltage(5).Voltage = 12000

        def_TANDELTAAUTO.VSweepMode = STSPrint.structures.enum_TDMODES.AC

        def_TANDELTAAUTO.FSweepVoltage = 2000
        ' ReDim FSweepFrequency(7) gives eight points, Number 1 to 8, from 15 to 400 Hz. 15 is
        ' def_STEPS.Frequency.min, and 400 lies under its 500 maximum.
        ReDim def_TANDELTAAUTO.FSweepFrequency(7)
        def_TANDELTAAUTO.FSweepFrequency(0).Number = 1
        def_TANDELTAAUTO.FSweepFrequency(0).Frequency = 15
        def_TANDELTAAUTO.FSweepFrequency(1).Number = 2
        def_TANDELTAAUTO.FSweepFrequency(1).Frequency = 20
        def_TANDELTAAUTO.FSweepFrequency(2).Number = 3
        def_TANDELTAAUTO.FSweepFrequency(2).Frequency = 35
        def_TANDELTAAUTO.FSweepFrequency(3).Number = 4
        def_TANDELTAAUTO.FSweepFrequency(3).Frequency = 50
        def_TANDELTAAUTO.FSweepFrequency(4).Number = 5
        def_TANDELTAAUTO.FSweepFrequency(4).Frequency = 135
        def_TANDELTAAUTO.FSweepFrequency(5).Number = 6
        def_TANDELTAAUTO.FSweepFrequency(5).Frequency = 220
        def_TANDELTAAUTO.FSweepFrequency(6).Number = 7
        def_TANDELTAAUTO.FSweepFrequency(6).Frequency = 305
        def_TANDELTAAUTO.FSweepFrequency(7).Number = 8
        def_TANDELTAAUTO.FSweepFrequency(7).Frequency = 400

        def_TANDELTAAUTO.FSweepMode = STSPrint.structures.enum_TDMODES.AC

        ' Tests starts as Nothing. The graph shows tan delta on the Y axis in normalized mode.
        def_TANDELTAAUTO.Tests = Nothing
        def_TANDELTAAUTO.GraphYAxis = STSPrint.structures.enum_TDGRAPH_YAXIS.TANDELTA
        def_TANDELTAAUTO.GraphMode = STSPrint.structures.TD_CURVE_MODE.NORMALIZED

    End Sub

    'INIZIALIZZAZIONE STRUTTURE DI DEFAULT COMMUTAZIONI CON TENSIONI BASSE (ES: prove su CT)
    Private Sub InitDefaultCTBSS()

        'COMMENTI E VALUTAZIONE
        def_CTBSS.AutomaticTest = True
        def_CTBSS.Evaluation.execution = EXECUTION_.EXECUTED_AUTOMATIC
        def_CTBSS.Evaluation.evaluated = EVALUATED_.UNDETERMINED_
        def_CTBSS.Evaluation.data = Nothing
        def_CTBSS.Evaluation.automaticnote = ""  'master evaluation
        def_CTBSS.Evaluation.usernote = "" 'user note

        ' ExternalV Classical matches def_VTRATIO and def_PTSHORTZ.MeasureInput. Only
        ' def_VTRATIOELECTRONIC uses Electronic.
        def_CTBSS.ExternalV = CommonEnums.EXTERNAL_V.Classical

        '--------------------------------------------
        'risultati
        def_CTBSS.MeasVManualInput = False
        def_CTBSS.MeasISecondary = 0   'A
        def_CTBSS.MeasVSecondary = 0  'V
        def_CTBSS.MeasVSecondaryAngle = 0   'deg

        'parametri e risultati
        def_CTBSS.NomIPrimary = 200 'A
        def_CTBSS.NomISecondary = 5 'A
        ' The nominals are 200 A / 5 A at 10 VA. ResBurden starts equal to NomVARating, 10, with
        ' power factor 1.
        def_CTBSS.NomVARating = 10  'VA
        def_CTBSS.Tap = 0   '-
        def_CTBSS.ResBurden = 10 ' Val
        def_CTBSS.ResPowerFactor = 1

        'IMPOSTAZIONE DEL TEST
        def_CTBSS.TestFrequency = Combos.GetOutputLineFrequencyValue(g_EnvironmentPref.SW_LineFrequency) 'Hz
        ' The test current of 5 A equals NomISecondary and is driven on the 5 V output range.
        def_CTBSS.TestI = 5 'A
        def_CTBSS.TestRange = CommonEnums.RANGE_OUTPUTS._5_V

    End Sub

    'INIZIALIZAZIONE STRUTTURE DI DEFAULT ECCITAZIONE
    Private Sub InitDefaultCTExc()

        'COMMENTI E VALUTAZIONE
        def_CTEXC.AutomaticTest = True
        def_CTEXC.TestMode = CommonEnums.CTEXC_TEST_MODE.VEXT
        def_CTEXC.GraphMode = CommonEnums.CTEXC_CURVE_MODE.STANDARD
        def_CTEXC.TableMode = CommonEnums.CTEXC_CURVE_MODE.STANDARD
        def_CTEXC.Evaluation.execution = EXECUTION_.EXECUTED_AUTOMATIC
        def_CTEXC.Evaluation.evaluated = EVALUATED_.UNDETERMINED_
        def_CTEXC.Evaluation.data = Nothing
        def_CTEXC.Evaluation.automaticnote = ""  'master evaluation
        def_CTEXC.Evaluation.usernote = "" 'user

        'input knee point
        def_CTEXC.DrawAll = False
        ' The nominal knee to highlight is 1 A and 400 V under the IEEE method. CurrentKnee starts
        ' invalid with zero results.
        def_CTEXC.NomIKnee = 1   'punto da evidenziare A
        def_CTEXC.NomMethod = CommonEnums.CT_EXT_STANDARD.IEEE
        def_CTEXC.NomVKnee = 400   'punto da evidenziare V
        def_CTEXC.CurrentKnee.KneeValid = False
        def_CTEXC.CurrentKnee.ResIKnee = 0
        def_CTEXC.CurrentKnee.ResVKnee = 0

        def_CTEXC.Tap = 0    'i-esimo punto del tap corrente

        def_CTEXC.TestFrequency = Combos.GetOutputLineFrequencyValue(g_EnvironmentPref.SW_LineFrequency)       'Hz
        ' The test limits are 1 A and 200 V, starting from 10 V. The nominal knee voltage of 400
        ' lies above TestVmax.
        def_CTEXC.TestImax = 1      'A
        def_CTEXC.TestVmax = 200     'V
        def_CTEXC.TestVoltage = 10    'V
        def_CTEXC.MeasVoltage = 0   'V
        def_CTEXC.MeasCurrent = 0   'A

        ' XValues, YValues and ResKnee are created as empty lists, not Nothing, so code can Add to
        ' them straight away. TestPoints and ChartPoints stay Nothing.
        def_CTEXC.XValues = New List(Of Double())
        def_CTEXC.YValues = New List(Of Double())
        def_CTEXC.ResKnee = New List(Of STSPrint.structures.struct_CT_RESKNEE)

        def_CTEXC.TestPoints = Nothing
        def_CTEXC.ChartPoints = Nothing
        def_CTEXC.ResErr100 = False


    End Sub

    'INIZIALIZZAZIONE STRUTTURE DI DEFAULT RESISTENZE (tap CT)
    Private Sub InitDefaultCTWinding()

        'COMMENTI E VALUTAZIONE
        def_CTWINDING.Evaluation.execution = EXECUTION_.EXECUTED_AUTOMATIC
        def_CTWINDING.Evaluation.evaluated = EVALUATED_.UNDETERMINED_
        def_CTWINDING.Evaluation.data = Nothing
        def_CTWINDING.Evaluation.automaticnote = ""   'automatic
        def_CTWINDING.Evaluation.usernote = "" 'user

        'INPUT RESISTENZE
        def_CTWINDING.NomResistance = 0.1
        def_CTWINDING.MeasVoltageDC = 0
        def_CTWINDING.MeasCurrentDC = 0
        def_CTWINDING.Material = PT_MATERIAL_.Copper
        def_CTWINDING.TempCompensation = True
        def_CTWINDING.TempType = TEMP_TYPE.OIL
        def_CTWINDING.TempAmbientTemp = 25
        def_CTWINDING.TempReferenceTemp = 40
        def_CTWINDING.Tap = 0

        def_CTWINDING.ResCompensatedRes = 0
        def_CTWINDING.ResMeasuredRes = 0
        def_CTWINDING.ResStdDev = 0
        def_CTWINDING.ResTime = 0

        def_CTWINDING.TestMinRes = 0   'Ohm
        def_CTWINDING.TestMaxRes = 0   'Ohm
        ' The test uses 5 A on the 5 A range with the CT_WINDING input. TestMinRes and TestMaxRes
        ' are both 0, and all results start at 0.
        def_CTWINDING.TestI = 5   'A
        def_CTWINDING.TestRange = CommonEnums.RANGE_OUTPUTS._5_A
        def_CTWINDING.InputRange = CommonEnums.RANGE_INPUTS.CT_WINDING

        def_CTWINDING.AutomaticTest = True
        ' Tmax 60 is the same value InitDefaultPTWinding uses.
        def_CTWINDING.Tmax = 60

    End Sub

    'INIZALIZZAZIONE STRUTTURE AL ABTTERY
    Private Sub InitDefaultPTWinding()

        ' The PT winding default repeats the CT winding nominals (0.1 ohm, copper, oil, 25 to 40,
        ' 5 A, CT_WINDING input) and adds a tap changer and per-phase measurement rows.
        def_PTWINDINGAUTO.NomResistance = 0.1
        def_PTWINDINGAUTO.Material = PT_MATERIAL_.Copper
        def_PTWINDINGAUTO.TempCompensation = True
        def_PTWINDINGAUTO.TempType = TEMP_TYPE.OIL
        def_PTWINDINGAUTO.TempAmbientTemp = 25
        def_PTWINDINGAUTO.TempReferenceTemp = 40
        def_PTWINDINGAUTO.Tap = 0

        def_PTWINDINGAUTO.TestI = 5
        def_PTWINDINGAUTO.TestRange = CommonEnums.RANGE_OUTPUTS._5_A
        def_PTWINDINGAUTO.InputRange = CommonEnums.RANGE_INPUTS.CT_WINDING

        ' In this tap changer block there is no STCS. Step tapping starts, stops and sits at tap
        ' 1, with pulse 0.5, one direction and phase A to neutral. The PT ratio, short-circuit
        ' impedance and no-load defaults use the identical block.
        def_PTWINDINGAUTO.TapChanger.STCS = False
        def_PTWINDINGAUTO.TapChanger.AutoTap = CommonEnums.PT_TAPTYPE.STEP_TAP
        def_PTWINDINGAUTO.TapChanger.ActualTap = 1
        def_PTWINDINGAUTO.TapChanger.StartTap = 1
        def_PTWINDINGAUTO.TapChanger.StopTap = 1
        def_PTWINDINGAUTO.TapChanger.Pulse = 0.5
        def_PTWINDINGAUTO.TapChanger.BothDirections = False
        def_PTWINDINGAUTO.TapChanger.AutoPhase = CommonEnums.PT_TAPPHASE.A_NEUTRAL
        def_PTWINDINGAUTO.TapChanger.Phase = 0

        ReDim def_PTWINDINGAUTO.Measures(5) 'ATTENZIONE DA GESTIRE IN GUI A SECONDA DELLA CONFIGURAZIONE

        ' TestI and NomResistance are set above because ResetWindingAutoMeasure copies them into
        ' each row's Itest (5) and Rnom (0.1). Indices 0 and 1 are phase A, 2 and 3 phase B, 4 and
        ' 5 phase C.
        ResetWindingAutoMeasure(def_PTWINDINGAUTO, 0, structures.PT_PHASE_.PHASE_A)
        ResetWindingAutoMeasure(def_PTWINDINGAUTO, 1, structures.PT_PHASE_.PHASE_A)
        ResetWindingAutoMeasure(def_PTWINDINGAUTO, 2, structures.PT_PHASE_.PHASE_B)
        ResetWindingAutoMeasure(def_PTWINDINGAUTO, 3, structures.PT_PHASE_.PHASE_B)
        ResetWindingAutoMeasure(def_PTWINDINGAUTO, 4, structures.PT_PHASE_.PHASE_C)
        ResetWindingAutoMeasure(def_PTWINDINGAUTO, 5, structures.PT_PHASE_.PHASE_C)

        ' The graph shows all three phases with DC current on the Y axis. The LV winding side
        ' matches def_PTHEADER.OLTCside.
        def_PTWINDINGAUTO.WindingSide = STSPrint.structures.PT_WINDING_SIDE.LV
        def_PTWINDINGAUTO.GraphA = True
        def_PTWINDINGAUTO.GraphB = True
        def_PTWINDINGAUTO.GraphC = True
        def_PTWINDINGAUTO.GraphYAxis = STSPrint.structures.enum_WINDGRAPH_YAXIS.CURRENTDC
        def_PTWINDINGAUTO.GraphMode = CommonEnums.WINDINGS_CURVE_MODE.STANDARD

        def_PTWINDINGAUTO.AutomaticTest = True
        def_PTWINDINGAUTO.Tmax = 60

    End Sub

    Private Sub InitDefaultPTShortZ()
        ' The short-circuit impedance default uses measurement type CL_T3_MEAS with the classical
        ' input and tap 1 on all three windings. The test applies 100 on the 6 V range with
        ' MaxCurrent 1.
        def_PTSHORTZ.ShortZType = CommonEnums.PTSHORTZ_TYPE.CL_T3_MEAS
        def_PTSHORTZ.MeasureInput = CommonEnums.EXTERNAL_V.Classical
        def_PTSHORTZ.TapPrimary = 1
        def_PTSHORTZ.TapSecondary = 1
        def_PTSHORTZ.TapTertiary = 1

        def_PTSHORTZ.TestRange = CommonEnums.RANGE_OUTPUTS._6_V
        def_PTSHORTZ.TestVoltage = 100
        def_PTSHORTZ.MaxCurrent = 1
        ' NominalFrequency and the single test frequency are fixed at 50, not taken from the
        ' line-frequency preference.
        def_PTSHORTZ.NominalFrequency = 50


        ' ReDim TestFrequencies(0) leaves exactly one entry, Number 1.
        ReDim def_PTSHORTZ.TestFrequencies(0)
        def_PTSHORTZ.TestFrequencies(0).Number = 1
        def_PTSHORTZ.TestFrequencies(0).Frequency = 50

        def_PTSHORTZ.Compensate = False
        def_PTSHORTZ.Material = PT_MATERIAL_.Copper
        ' Temperature correction is off (Compensate False), but its inputs are filled: copper,
        ' reference 75, measured 20 and k 1.22.
        def_PTSHORTZ.TReference = 75
        def_PTSHORTZ.TMeasurement = 20
        def_PTSHORTZ.k = 1.22

        ' Only the single-phase curves A, B and C are graphed. The phase-to-phase AB, BC and CA
        ' curves start off.
        def_PTSHORTZ.GraphA = True
        def_PTSHORTZ.GraphB = True
        def_PTSHORTZ.GraphC = True
        def_PTSHORTZ.GraphAB = False
        def_PTSHORTZ.GraphBC = False
        def_PTSHORTZ.GraphCA = False

        def_PTSHORTZ.GraphMode = CommonEnums.PTSHORTZ_CURVE_MODE.STANDARD
        def_PTSHORTZ.GraphYAxis = STSPrint.structures.enum_PTSHORTZ_YAXIS.UK
        def_PTSHORTZ.MeasType = CommonEnums.PTSHORTZ_MEASTYPE.SHORTZ
        def_PTSHORTZ.MeasureIndex = 0


        ' Measures and CalcMeasures start as Nothing, unlike the PT ratio and no-load defaults,
        ' which size their arrays. MeasureIndex 0 therefore refers to no row yet.
        def_PTSHORTZ.Measures = Nothing
        def_PTSHORTZ.CalcMeasures = Nothing

        def_PTSHORTZ.TapChanger.STCS = False
        def_PTSHORTZ.TapChanger.AutoTap = CommonEnums.PT_TAPTYPE.STEP_TAP
        def_PTSHORTZ.TapChanger.ActualTap = 1
        def_PTSHORTZ.TapChanger.StartTap = 1
        def_PTSHORTZ.TapChanger.StopTap = 1
        def_PTSHORTZ.TapChanger.Pulse = 0.5
        def_PTSHORTZ.TapChanger.BothDirections = False
        def_PTSHORTZ.TapChanger.AutoPhase = CommonEnums.PT_TAPPHASE.A_NEUTRAL
        def_PTSHORTZ.TapChanger.Phase = 0

    End Sub

    Private Sub InitDefaultPTNoLoadI()

        ' Copies the PT header configuration, so InitFactoryDefaultPTHeader must have run first.
        def_PTNOLOADI.ptConfiguration = def_PTHEADER.PtConfiguration
        def_PTNOLOADI.Tap = 0
        ' The nominal 380000 V matches the header primary. The test applies 2000 V on the 500 V
        ' range in AC mode, with ReferenceV 10000 and SetReference False.
        def_PTNOLOADI.NominalV = 380000
        def_PTNOLOADI.SetReference = False
        def_PTNOLOADI.ReferenceV = 10000
        def_PTNOLOADI.OutputRange = CommonEnums.RANGE_OUTPUTS._500_V
        def_PTNOLOADI.TestVoltage = 2000
        def_PTNOLOADI.TestFrequency = Combos.GetOutputLineFrequencyValue(g_EnvironmentPref.SW_LineFrequency)   'main frequency
        def_PTNOLOADI.TDMode = STSPrint.structures.enum_TDMODES.AC

        def_PTNOLOADI.TapChanger.STCS = False
        def_PTNOLOADI.TapChanger.AutoTap = CommonEnums.PT_TAPTYPE.STEP_TAP
        def_PTNOLOADI.TapChanger.ActualTap = 1
        def_PTNOLOADI.TapChanger.StartTap = 1
        def_PTNOLOADI.TapChanger.StopTap = 1
        def_PTNOLOADI.TapChanger.Pulse = 0.5
        def_PTNOLOADI.TapChanger.BothDirections = False
        def_PTNOLOADI.TapChanger.AutoPhase = CommonEnums.PT_TAPPHASE.A_NEUTRAL
        def_PTNOLOADI.TapChanger.Phase = 0

        ' Three rows, one per phase, are created before ResetNoLoadIMeasure fills them.
        ' TestVoltage is already 2000 at this point, and the reset copies it into each Vout.
        ReDim def_PTNOLOADI.Measures(2)

        ResetNoLoadIMeasure(def_PTNOLOADI, 0, PT_PHASE_.PHASE_A)
        ResetNoLoadIMeasure(def_PTNOLOADI, 1, PT_PHASE_.PHASE_B)
        ResetNoLoadIMeasure(def_PTNOLOADI, 2, PT_PHASE_.PHASE_C)

    End Sub

    ''' <summary>
    ''' Resets row idx of struct.Measures for the given phase. Readings and results go to 0, Vout
    ''' takes struct.TestVoltage, and the evaluation becomes undetermined with no data and empty
    ''' notes. Measures must already contain index idx. The execution field is written twice, and
    ''' the second write, EXECUTED_AUTOMATIC, is the one that stays. Frequency is not touched.
    ''' struct is ByRef, so the writes land in the caller's variable.
    ''' </summary>
    Public Sub ResetNoLoadIMeasure(ByRef struct As STSPrint.structures.struct_PT_NOLOADI, ByVal idx As Integer, ByVal phase As structures.PT_PHASE_)

        struct.Measures(idx).evaluation.execution = EXECUTION_.UNDETERMINED_
        struct.Measures(idx).phase = phase
        struct.Measures(idx).Vout = struct.TestVoltage
        struct.Measures(idx).VoutMis = 0
        struct.Measures(idx).IoutMis = 0
        struct.Measures(idx).FiIout = 0
        struct.Measures(idx).IoutAtVRef = 0
        struct.Measures(idx).WattLoss = 0
        struct.Measures(idx).WattLossAtVRef = 0
        struct.Measures(idx).Reactance = 0

        struct.Measures(idx).evaluation.evaluated = evaluated_.UNDETERMINED_
        struct.Measures(idx).evaluation.execution = execution_.EXECUTED_AUTOMATIC
        struct.Measures(idx).evaluation.data = Nothing
        struct.Measures(idx).evaluation.automaticnote = ""
        struct.Measures(idx).evaluation.usernote = ""

    End Sub

    ''' <summary>
    ''' Performs the same reset as ResetNoLoadIMeasure, with two differences: it also copies
    ''' struct.TestFrequency into the row's Frequency, and it leaves execution at UNDETERMINED_
    ''' rather than EXECUTED_AUTOMATIC. Choose the one whose final state the caller needs.
    ''' </summary>
    Public Sub ResetNoLoadMeasure(ByRef struct As structures.struct_PT_NOLOADI, ByVal idx As Integer, ByVal phase As structures.PT_PHASE_)

        struct.Measures(idx).phase = phase
        struct.Measures(idx).Reactance = 0
        struct.Measures(idx).IoutMis = 0
        struct.Measures(idx).IoutAtVRef = 0
        struct.Measures(idx).FiIout = 0
        struct.Measures(idx).Vout = struct.TestVoltage
        struct.Measures(idx).Frequency = struct.TestFrequency
        struct.Measures(idx).VoutMis = 0
        struct.Measures(idx).WattLoss = 0
        struct.Measures(idx).WattLossAtVRef = 0

        struct.Measures(idx).evaluation.evaluated = structures.EVALUATED_.UNDETERMINED_
        struct.Measures(idx).evaluation.execution = structures.EXECUTION_.UNDETERMINED_
        struct.Measures(idx).evaluation.data = Nothing
        struct.Measures(idx).evaluation.automaticnote = ""
        struct.Measures(idx).evaluation.usernote = ""

    End Sub

    ''' <summary>
    ''' Resets one PT ratio row. RatioType, VPrimNom and Ratio are copied from the parent's
    ''' RatioType, TestV and NomRatio, so those must be set first. With the factory header this
    ''' gives VPrimNom 200 and Ratio 380000 / 10000 = 38. Readings and Err100 go to 0, and the
    ''' evaluation becomes undetermined and automatic.
    ''' </summary>
    Public Sub ResetRatioTapMeasure(ByRef struct As STSPrint.structures.struct_PT_RATIO, ByVal idx As Integer, ByVal phase As structures.PT_PHASE_)

        struct.Measures(idx).RatioType = struct.RatioType
        struct.Measures(idx).Phase = phase
        struct.Measures(idx).VPrimNom = struct.TestV
        struct.Measures(idx).VPrim = 0
        struct.Measures(idx).IPrim = 0
        struct.Measures(idx).FiIPrim = 0
        struct.Measures(idx).VSec = 0
        struct.Measures(idx).FiVSec = 0
        struct.Measures(idx).Ratio = struct.NomRatio
        struct.Measures(idx).Err100 = 0

        struct.Measures(idx).Evaluation.evaluated = EVALUATED_.UNDETERMINED_
        struct.Measures(idx).Evaluation.execution = EXECUTION_.EXECUTED_AUTOMATIC
        struct.Measures(idx).Evaluation.data = Nothing
        struct.Measures(idx).Evaluation.automaticnote = ""
        struct.Measures(idx).Evaluation.usernote = ""

    End Sub

    ''' <summary>
    ''' Resets one magnetic unbalance row. number is idx + 1, so row 0 is shown as 1. Test voltage
    ''' and frequency come from the parent's TestV and TestFrequency. The readings and both
    ''' unbalance results go to 0, the evaluation becomes undetermined and automatic, and both
    ''' per-side execution flags become UNDETERMINED_.
    ''' </summary>
    Public Sub ResetMagneticUnbalanceMeasure(ByRef struct As STSPrint.structures.struct_PT_MAGNETICUNBALANCE, ByVal idx As Integer)

        struct.Measures(idx).number = idx + 1
        struct.Measures(idx).testvoltage = struct.TestV
        struct.Measures(idx).testfrequency = struct.TestFrequency
        struct.Measures(idx).measv1 = 0
        struct.Measures(idx).measv2 = 0
        struct.Measures(idx).measvtest1 = 0
        struct.Measures(idx).measvtest2 = 0
        struct.Measures(idx).measv1unbalance = 0
        struct.Measures(idx).measv2unbalance = 0
        struct.Measures(idx).unbalance = 0
        struct.Measures(idx).unbalance100 = 0

        struct.Measures(idx).evaluation.evaluated = EVALUATED_.UNDETERMINED_
        struct.Measures(idx).evaluation.execution = EXECUTION_.EXECUTED_AUTOMATIC
        struct.Measures(idx).evaluation.data = Nothing
        struct.Measures(idx).evaluation.automaticnote = ""
        struct.Measures(idx).evaluation.usernote = ""

        struct.Measures(idx).execution1.execution = EXECUTION_.UNDETERMINED_
        struct.Measures(idx).execution2.execution = EXECUTION_.UNDETERMINED_

    End Sub

    ''' <summary>
    ''' Resets one automatic winding resistance row for the given phase. Readings, deviation, slope,
    ''' ripple and time go to 0, the direction is FORWARD and the result is VALID. Itest is copied
    ''' from struct.TestI and Rnom from struct.NomResistance. Each call allocates two new
    ''' four-element marker arrays filled with -1, so rows never share an array.
    ''' </summary>
    Public Sub ResetWindingAutoMeasure(ByRef struct As STSPrint.structures.struct_PT_WINDINGAUTO, ByVal idx As Integer, ByVal phase As structures.PT_PHASE_)

        struct.Measures(idx).Dev100 = 0
        struct.Measures(idx).Evaluate.evaluated = EVALUATED_.UNDETERMINED_
        struct.Measures(idx).Evaluate.execution = EXECUTION_.EXECUTED_AUTOMATIC
        struct.Measures(idx).Evaluate.data = Nothing
        struct.Measures(idx).Evaluate.automaticnote = ""
        struct.Measures(idx).Evaluate.usernote = ""
        struct.Measures(idx).IDC = 0
        struct.Measures(idx).Phase = phase
        struct.Measures(idx).Rcomp = 0
        struct.Measures(idx).Rmeas = 0
        struct.Measures(idx).ResultValidity.Resistance.Validity = STSPrint.structures.VALIDITY_.VALID
        struct.Measures(idx).Ripple = 0
        struct.Measures(idx).Slope = 0
        struct.Measures(idx).TestDir = STSPrint.structures.PTWINDING_DIRECTION_.FORWARD
        struct.Measures(idx).Time = 0
        struct.Measures(idx).VDC = 0
        struct.Measures(idx).Itest = struct.TestI
        struct.Measures(idx).ErrorR = 0
        struct.Measures(idx).Rnom = struct.NomResistance
        struct.Measures(idx).TimingShiftingMarkerDown = New Integer() {-1, -1, -1, -1}
        struct.Measures(idx).TimingShiftingMarkerUp = New Integer() {-1, -1, -1, -1}

    End Sub

    'INIZIALIZZAZIONE STRUTTURE DI DEFAULT SMAGNETIZZATORE
    Private Sub InitDefaultPTDemagnetizer()
        ' The test current is 5. ReDim(8) gives both ResTestExecuted and DemagnetizeSamples nine
        ' elements, indices 0 to 8, each at its type's default value.
        def_PTDEMAGNETIZER.TestI = 5
        ReDim def_PTDEMAGNETIZER.ResTestExecuted(8)
        ReDim def_PTDEMAGNETIZER.DemagnetizeSamples(8)
    End Sub

    'INIZIALIZZAZIONE STRUTTURE DI DEFAULT SBILANCIAMENTO MAGNETICO
    Private Sub InitDefaultPTMagneticUnbalance()

        ' Copies the PT header configuration like the other PT defaults. The winding side is HV,
        ' with a nominal unbalance of 1 enabled through SetUnbalance.
        def_PTMAGNETICUNBALANCE.ptConfiguration = def_PTHEADER.PtConfiguration
        def_PTMAGNETICUNBALANCE.WindingSide = STSPrint.structures.PTMAGNETICBALANCE_WINDING.HV
        def_PTMAGNETICUNBALANCE.NomUnbalance = 1
        def_PTMAGNETICUNBALANCE.SetUnbalance = True
        def_PTMAGNETICUNBALANCE.STCSPresent = False

        'IMPOSTAZIONE DEL TEST
        def_PTMAGNETICUNBALANCE.TestFrequency = Combos.GetOutputLineFrequencyValue(g_EnvironmentPref.SW_LineFrequency)   'Hz
        def_PTMAGNETICUNBALANCE.TestV = 200
        def_PTMAGNETICUNBALANCE.TestRange = CommonEnums.RANGE_OUTPUTS._50_V

        ' TestFrequency and TestV are set above because the reset copies them into each of the
        ' three rows, which are numbered 1 to 3.
        ReDim def_PTMAGNETICUNBALANCE.Measures(2)

        ResetMagneticUnbalanceMeasure(def_PTMAGNETICUNBALANCE, 0)
        ResetMagneticUnbalanceMeasure(def_PTMAGNETICUNBALANCE, 1)
        ResetMagneticUnbalanceMeasure(def_PTMAGNETICUNBALANCE, 2)

    End Sub

    'INIZIALIZZAZIONE STRUTTURE DI DEFAULT RAPPORTO PT
    Private Sub InitDefaultPTRatio()

        ' The header configuration is copied first because NomRatio on the next lines divides its
        ' primary voltage by its secondary voltage. With the factory values that is 380000 / 10000
        ' = 38.
        def_PTRATIO.ptConfiguration = def_PTHEADER.PtConfiguration
        def_PTRATIO.RatioType = CommonEnums.PT_RATIOTYPE.STANDARD
        def_PTRATIO.NomRatio = def_PTRATIO.ptConfiguration.PrimaryVoltage / def_PTRATIO.ptConfiguration.SecondaryVoltage
        def_PTRATIO.TapPrimary = 1
        def_PTRATIO.TapSecondary = 1
        def_PTRATIO.TapTertiary = 1

        def_PTRATIO.TapChanger.STCS = False
        def_PTRATIO.TapChanger.AutoTap = CommonEnums.PT_TAPTYPE.STEP_TAP
        def_PTRATIO.TapChanger.ActualTap = 1
        def_PTRATIO.TapChanger.StartTap = 1
        def_PTRATIO.TapChanger.StopTap = 1
        def_PTRATIO.TapChanger.Pulse = 0.5
        def_PTRATIO.TapChanger.BothDirections = False
        def_PTRATIO.TapChanger.AutoPhase = CommonEnums.PT_TAPPHASE.A_NEUTRAL
        def_PTRATIO.TapChanger.Phase = 0

        'IMPOSTAZIONE DEL TEST
        def_PTRATIO.TestFrequency = Combos.GetOutputLineFrequencyValue(g_EnvironmentPref.SW_LineFrequency)   'Hz
        def_PTRATIO.TestV = 200
        def_PTRATIO.TestRange = CommonEnums.RANGE_OUTPUTS._50_V

        ' Three rows for phases A, B and C. RatioType, TestV and NomRatio are all set before
        ' ResetRatioTapMeasure copies them.
        ReDim def_PTRATIO.Measures(2)

        ResetRatioTapMeasure(def_PTRATIO, 0, structures.PT_PHASE_.PHASE_A)
        ResetRatioTapMeasure(def_PTRATIO, 1, structures.PT_PHASE_.PHASE_B)
        ResetRatioTapMeasure(def_PTRATIO, 2, structures.PT_PHASE_.PHASE_C)

    End Sub

    'INITIAL DEFAULT VALUES FOR CT ROGOWSKI
    Private Sub InitDefaultCTRogowski()

        'COMMENTI E VALUTAZIONE
        def_CTROGOWSKI.AutomaticTest = True
        ' The test is automatic with AutomaticTestTime 2. The measurement type is RATIO, graphed
        ' with voltage on the Y axis.
        def_CTROGOWSKI.AutomaticTestTime = 2
        def_CTROGOWSKI.Evaluation.execution = EXECUTION_.EXECUTED_AUTOMATIC
        def_CTROGOWSKI.Evaluation.evaluated = EVALUATED_.UNDETERMINED_
        def_CTROGOWSKI.Evaluation.data = Nothing
        def_CTROGOWSKI.Evaluation.automaticnote = ""    'automatic
        def_CTROGOWSKI.Evaluation.usernote = "" 'user note

        def_CTROGOWSKI.MeasType = CommonEnums.CTROGOWSKI_MEASTYPE.RATIO
        def_CTROGOWSKI.GraphMode = CommonEnums.CTROGOWSKI_CURVE_MODE.STANDARD
        def_CTROGOWSKI.GraphYAxis = CommonEnums.enum_CTROGOWSKI_YAXIS.VOLTAGE

        'PARAMETRI DI INPUT
        def_CTROGOWSKI.NomIPrimary = 200   'A
        ' The nominals are 200 A primary to 5 V secondary at a fixed 50 Hz, while the test
        ' frequency follows the line-frequency preference.
        def_CTROGOWSKI.NomVSecondary = 5   'V
        def_CTROGOWSKI.NomFrequency = 50   'Hz

        'IMPOSTAZIONE DEL TEST
        def_CTROGOWSKI.TestFrequency = Combos.GetOutputLineFrequencyValue(g_EnvironmentPref.SW_LineFrequency)    'Hz
        def_CTROGOWSKI.TestI = 200   'A
        def_CTROGOWSKI.TestRange = CommonEnums.RANGE_OUTPUTS._6_A

        'RISULTATI DEL TEST
        def_CTROGOWSKI.MeasIPrimary = 0
        def_CTROGOWSKI.MeasVManualInput = False
        def_CTROGOWSKI.MeasVSecondary = 0
        def_CTROGOWSKI.MeasVSecondaryAngle = 0
        ' The corrected values start at the nominals (200 A, 5 V). CorrectedISec also starts at
        ' NomIPrimary, 200, with angle 0.
        def_CTROGOWSKI.CorrectedIPrim = def_CTROGOWSKI.NomIPrimary
        def_CTROGOWSKI.CorrectedVSec = def_CTROGOWSKI.NomVSecondary
        def_CTROGOWSKI.ResPolarity = CommonEnums.POLARITY_.UNIDIRECTIONAL
        def_CTROGOWSKI.ResVSecErrorPer100 = 0
        def_CTROGOWSKI.CorrectedISec = def_CTROGOWSKI.NomIPrimary
        def_CTROGOWSKI.CorrectedISecAngle = 0

    End Sub

    'INITIAL DEFAULT VALUES FOR CT LOW POWER
    Private Sub InitDefaultCTLowpower()

        'COMMENTI E VALUTAZIONE
        def_CTLOWPOWER.AutomaticTest = True
        def_CTLOWPOWER.Evaluation.execution = EXECUTION_.EXECUTED_AUTOMATIC
        def_CTLOWPOWER.Evaluation.evaluated = EVALUATED_.UNDETERMINED_
        def_CTLOWPOWER.Evaluation.data = Nothing
        def_CTLOWPOWER.Evaluation.automaticnote = ""    'automatic
        def_CTLOWPOWER.Evaluation.usernote = "" 'user note

        'RISULTATI DEL TEST
        def_CTLOWPOWER.MeasIPrimary = 0
        def_CTLOWPOWER.MeasVManualInput = False
        def_CTLOWPOWER.MeasVSecondary = 0
        def_CTLOWPOWER.MeasVSecondaryAngle = 0

        'RISULTATI E PARAMETRI DI INPUT
        def_CTLOWPOWER.NomIPrimary = 200   'A
        def_CTLOWPOWER.NomVSecondary = 5   'V
        def_CTLOWPOWER.ResCorrectedVSec = 200
        def_CTLOWPOWER.ResRatio = 5
        def_CTLOWPOWER.ResPolarity = CommonEnums.POLARITY_.UNIDIRECTIONAL
        def_CTLOWPOWER.ResErrorPer100 = 0

        'IMPOSTAZIONE DEL TEST
        def_CTLOWPOWER.TestFrequency = Combos.GetOutputLineFrequencyValue(g_EnvironmentPref.SW_LineFrequency)    'Hz
        def_CTLOWPOWER.TestI = 200   'A
        def_CTLOWPOWER.TestRange = CommonEnums.RANGE_OUTPUTS._6_A

    End Sub

#End Region

    ''' <summary>
    ''' Gives def_RESISTANCE an alternative default: nominal 0.1 ohm, measured result 20, and a 50 A
    ''' test on the 10 A range with the micro-ohm input. InitDefaultMicroOhm writes the same
    ''' structure with 10 A and a nominal of 1 ohm, so whichever of the two runs later determines
    ''' def_RESISTANCE.
    ''' </summary>
    Private Sub InitDefaultResistance()

        'COMMENTI E VALUTAZIONE
        def_RESISTANCE.AutomaticTest = True
        def_RESISTANCE.Evaluation.execution = EXECUTION_.EXECUTED_AUTOMATIC
        def_RESISTANCE.Evaluation.evaluated = EVALUATED_.UNDETERMINED_
        def_RESISTANCE.Evaluation.data = Nothing
        def_RESISTANCE.Evaluation.automaticnote = ""   'automatic
        def_RESISTANCE.Evaluation.usernote = "" 'user

        'INPUT RESISTENZE 
        def_RESISTANCE.NomResistance = 0.1

        def_RESISTANCE.MeasVoltageDC = 0
        def_RESISTANCE.MeasCurrentDC = 0
        def_RESISTANCE.MeasVManInput = False
        def_RESISTANCE.ResMeasuredRes = 20
        def_RESISTANCE.TestMinRes = 0   'Ohm
        def_RESISTANCE.TestMaxRes = 0   'Ohm
        def_RESISTANCE.TestI = 50   'A
        def_RESISTANCE.TestRange = CommonEnums.RANGE_OUTPUTS._10_A
        def_RESISTANCE.InputRange = CommonEnums.RANGE_INPUTS.MICROOHM


    End Sub

    'INIZIALIZZAZIONE STRUTTURE DI DEFAULT SIMULAZIONE PROVE TAN DELTA
    Private Sub InitDefaultCTWithstand()
        ' The withstand test is automatic with SwitchOffTest on and MaxIAC 0.01. It runs for
        ' TestTime 10 at 200 on the 5 A range, with the frequency taken from the line-frequency
        ' preference. All results start at 0.
        def_CTWITHSTAND.AutomaticTest = True

        def_CTWITHSTAND.Evaluation.execution = EXECUTION_.EXECUTED_AUTOMATIC
        def_CTWITHSTAND.Evaluation.evaluated = EVALUATED_.UNDETERMINED_
        def_CTWITHSTAND.Evaluation.data = Nothing
        def_CTWITHSTAND.Evaluation.automaticnote = ""    'automatic
        def_CTWITHSTAND.Evaluation.usernote = "" 'user note

        def_CTWITHSTAND.MeasVoltageAC = 0
        def_CTWITHSTAND.MeasCurrentAC = 0

        def_CTWITHSTAND.SwitchOffTest = True
        def_CTWITHSTAND.MaxIAC = 0.01

        def_CTWITHSTAND.TestTime = 10
        def_CTWITHSTAND.ResImpedance = 0   'ohm
        def_CTWITHSTAND.ResTime = 0          'sec
        def_CTWITHSTAND.ResMaxCurrent = 0  'mA

        def_CTWITHSTAND.TestRange = CommonEnums.RANGE_OUTPUTS._5_A
        def_CTWITHSTAND.TestVoltage = 200
        def_CTWITHSTAND.TestFrequency = Combos.GetOutputLineFrequencyValue(g_EnvironmentPref.SW_LineFrequency) 'Hz

    End Sub

    'INITIAL DEFAULT VALUES FOR CT RATIO V
    Private Sub InitDefaultCTRatioV()
        'COMMENTI E VALUTAZIONE
        def_CTRATIOV.AutomaticTest = True
        def_CTRATIOV.Evaluation.execution = EXECUTION_.EXECUTED_AUTOMATIC
        def_CTRATIOV.Evaluation.evaluated = EVALUATED_.UNDETERMINED_
        def_CTRATIOV.Evaluation.data = Nothing
        def_CTRATIOV.Evaluation.automaticnote = ""    'automatic
        def_CTRATIOV.Evaluation.usernote = "" 'user note

        'RISULTATI DEL TEST
        def_CTRATIOV.MeasVPrimManualInput = False
        def_CTRATIOV.MeasVPrimary = 0  'V
        def_CTRATIOV.MeasVPrimaryAngle = 0
        def_CTRATIOV.MeasVSecondary = 0    'V
        def_CTRATIOV.MeasVSecCurrent = 0   'mA (deprecato, lasciare a zero)

        'RISULTATI E PARAMETRI DI INPUT
        def_CTRATIOV.NomIPrimary = 200 'A
        def_CTRATIOV.NomISecondary = 5 'A
        ' Uses the same 200 / 5 = 40 nominal ratio as the current-injection CT ratio, with
        ' ResRatio starting at 40. This variant tests with 100 V on the 300 V range instead of a
        ' current.
        def_CTRATIOV.NomIRatio = def_CTRATIOV.NomIPrimary / def_CTRATIOV.NomISecondary
        def_CTRATIOV.Tap = 0
        def_CTRATIOV.ResRatio = def_CTRATIOV.NomIRatio
        def_CTRATIOV.ResPolarity = CommonEnums.POLARITY_.UNIDIRECTIONAL
        def_CTRATIOV.ResErrorPer100 = 0  '%100


        'IMPOSTAZIONE DEL TEST
        def_CTRATIOV.TestFrequency = Combos.GetOutputLineFrequencyValue(g_EnvironmentPref.SW_LineFrequency)    'Hz
        def_CTRATIOV.TestV = 100   'V
        def_CTRATIOV.TestRange = CommonEnums.RANGE_OUTPUTS._300_V
    End Sub

    'INIZIALIZZAZIONE STRUTTURE DI DEFAULT GRUPPO VETTORIALE
    Private Sub InitDefaultPTVectorGroup()
        'COMMENTI E VALUTAZIONE
        def_PTVECTORGROUP.Evaluation.execution = EXECUTION_.EXECUTED_AUTOMATIC
        def_PTVECTORGROUP.Evaluation.evaluated = EVALUATED_.UNDETERMINED_
        def_PTVECTORGROUP.Evaluation.data = Nothing
        def_PTVECTORGROUP.Evaluation.automaticnote = ""   'automatic
        def_PTVECTORGROUP.Evaluation.usernote = "" 'user

        ' A second evaluation block, Evaluation2, is reset the same way as Evaluation, so both
        ' start undetermined.
        def_PTVECTORGROUP.Evaluation2.execution = EXECUTION_.EXECUTED_AUTOMATIC
        def_PTVECTORGROUP.Evaluation2.evaluated = EVALUATED_.UNDETERMINED_
        def_PTVECTORGROUP.Evaluation2.data = Nothing
        def_PTVECTORGROUP.Evaluation2.automaticnote = ""   'automatic
        def_PTVECTORGROUP.Evaluation2.usernote = "" 'user


        'PARAMETRI E RISULTATI DI INPUT
        def_PTVECTORGROUP.MeasGenVRS1 = 0
        def_PTVECTORGROUP.MeasGenVRS2 = 0
        def_PTVECTORGROUP.MeasMeasVRS1 = 0
        def_PTVECTORGROUP.MeasMeasVRS1Fi = 0
        def_PTVECTORGROUP.MeasMeasVRT2 = 0
        def_PTVECTORGROUP.MeasMeasVRT2Fi = 0

        def_PTVECTORGROUP.NeutralPrimary = False
        def_PTVECTORGROUP.NeutralSecondary = False
        def_PTVECTORGROUP.SetTurnRatio = False  'flag per l'uso del valore di default corrente ad 1° (apparecchiature)
        def_PTVECTORGROUP.NomTurnRatio = 5

        'IMPOSTAZIONE DEL TEST
        def_PTVECTORGROUP.TestV = 200
        ' The test runs at a fixed 50 Hz, not the line-frequency preference, at 200 V on the 50 V
        ' range. Every result field starts at 0, and ResConnection starts empty.
        def_PTVECTORGROUP.TestFrequency = 50
        def_PTVECTORGROUP.TestRange = CommonEnums.RANGE_OUTPUTS._50_V
        def_PTVECTORGROUP.STCSPresent = False
        def_PTVECTORGROUP.TestType = STSPrint.structures.PTVECTORGROUP_TYPE.DEFAULT 'Temporaneo

        'RISULTATI FINALI
        def_PTVECTORGROUP.ResKb = 0
        def_PTVECTORGROUP.ResKc = 0
        def_PTVECTORGROUP.ResRho = 0
        def_PTVECTORGROUP.ResPhaseDisplacement = 0
        def_PTVECTORGROUP.ResKa = 0
        def_PTVECTORGROUP.ResConnection = ""

    End Sub

    'INIZIALIZZAZIONE STRUTTURE DI DEFAULT VT RATIO ELETTRONICO
    Private Sub InitDefaultVTRatioElectronic()

        'COMMENTI E VALUTAZIONE
        def_VTRATIOELECTRONIC.AutomaticTest = True
        def_VTRATIOELECTRONIC.Evaluation.execution = EXECUTION_.EXECUTED_AUTOMATIC
        def_VTRATIOELECTRONIC.Evaluation.evaluated = EVALUATED_.UNDETERMINED_
        def_VTRATIOELECTRONIC.Evaluation.data = Nothing
        def_VTRATIOELECTRONIC.Evaluation.automaticnote = ""    'automatic
        def_VTRATIOELECTRONIC.Evaluation.usernote = "" 'user note


        'RISULTATI DEL TEST
        def_VTRATIOELECTRONIC.MeasVPrimary = 0
        def_VTRATIOELECTRONIC.MeasVSecManualInput = False
        def_VTRATIOELECTRONIC.MeasVSecondary = 0
        def_VTRATIOELECTRONIC.MeasVSecondaryAngle = 0
        ' ExternalV Electronic, together with RatioType ELECTRONIC below, is what separates this
        ' default from def_VTRATIO. The two share the same nominals.
        def_VTRATIOELECTRONIC.ExternalV = CommonEnums.EXTERNAL_V.Electronic

        'PARAMETRI DI INPUT
        def_VTRATIOELECTRONIC.NomVPrimary = 380000
        def_VTRATIOELECTRONIC.NomVSecondary = 100
        ' 380000 / 100 gives NomVRatio 3800, which ResRatio copies. ResCorrectedVSec copies
        ' MeasVSecondary, which is already 0.
        def_VTRATIOELECTRONIC.NomVRatio = def_VTRATIOELECTRONIC.NomVPrimary / def_VTRATIOELECTRONIC.NomVSecondary
        def_VTRATIOELECTRONIC.ResCorrectedVSec = def_VTRATIOELECTRONIC.MeasVSecondary
        def_VTRATIOELECTRONIC.ResRatio = def_VTRATIOELECTRONIC.NomVRatio
        def_VTRATIOELECTRONIC.ResPolarity = CommonEnums.POLARITY_.UNIDIRECTIONAL
        def_VTRATIOELECTRONIC.ResErrorPer100 = 0

        'IMPOSTAZIONE DEL TEST
        def_VTRATIOELECTRONIC.RatioType = CommonEnums.RATIO_TYPE.ELECTRONIC
        def_VTRATIOELECTRONIC.TestFrequency = Combos.GetOutputLineFrequencyValue(g_EnvironmentPref.SW_LineFrequency)   'Hz
        def_VTRATIOELECTRONIC.TestV = 200
        def_VTRATIOELECTRONIC.TestRange = CommonEnums.RANGE_OUTPUTS._500_V

    End Sub

    'INIZIALIZZAZIONE STRUTTURE DI DEFAULT SIMULAZIONE CT RATIO
    Private Sub InitDefaultVTRatio()

        'COMMENTI E VALUTAZIONE
        def_VTRATIO.AutomaticTest = True
        def_VTRATIO.Evaluation.execution = EXECUTION_.EXECUTED_AUTOMATIC
        def_VTRATIO.Evaluation.evaluated = EVALUATED_.UNDETERMINED_
        def_VTRATIO.Evaluation.data = Nothing
        def_VTRATIO.Evaluation.automaticnote = ""    'automatic
        def_VTRATIO.Evaluation.usernote = "" 'user note


        'RISULTATI DEL TEST
        def_VTRATIO.MeasVPrimary = 0
        def_VTRATIO.MeasVSecManualInput = False
        def_VTRATIO.MeasVSecondary = 0
        def_VTRATIO.MeasVSecondaryAngle = 0
        def_VTRATIO.ExternalV = CommonEnums.EXTERNAL_V.Classical 'stato
        '
        'PARAMETRI DI INPUT
        def_VTRATIO.NomVPrimary = 380000
        def_VTRATIO.NomVSecondary = 100
        ' Uses the same arithmetic as the electronic variant: 380000 / 100 = 3800 for both
        ' NomVRatio and ResRatio. RatioType here is TP.
        def_VTRATIO.NomVRatio = def_VTRATIO.NomVPrimary / def_VTRATIO.NomVSecondary
        def_VTRATIO.ResCorrectedVSec = def_VTRATIO.MeasVSecondary
        def_VTRATIO.ResRatio = def_VTRATIO.NomVRatio
        def_VTRATIO.ResPolarity = CommonEnums.POLARITY_.UNIDIRECTIONAL '-
        def_VTRATIO.ResErrorPer100 = 0

        'IMPOSTAZIONE DEL TEST
        def_VTRATIO.RatioType = CommonEnums.RATIO_TYPE.TP
        def_VTRATIO.TestFrequency = Combos.GetOutputLineFrequencyValue(g_EnvironmentPref.SW_LineFrequency)   'Hz
        def_VTRATIO.TestV = 200
        def_VTRATIO.TestRange = CommonEnums.RANGE_OUTPUTS._500_V

    End Sub

    'INIZIALIZZAZIONE STRUTTURE DI DEFAULT MISURE ( 24/02/03 )
    Private Sub InitDefaultManMeasure()

        def_MANMEASURE.Evaluation.execution = EXECUTION_.EXECUTED_AUTOMATIC
        def_MANMEASURE.Evaluation.evaluated = EVALUATED_.UNDETERMINED_
        def_MANMEASURE.Evaluation.data = Nothing
        def_MANMEASURE.Evaluation.automaticnote = ""  'master evaluation
        def_MANMEASURE.Evaluation.usernote = "" 'user note

        ' Both calculations are off. Measurement 1 is AC current with phase and measurement 2 is
        ' AC voltage with phase, the reverse of the sequencer default.
        def_MANMEASURE.Calc1 = CommonEnums.MANMEASURE_CALC.None_
        def_MANMEASURE.Calc2 = CommonEnums.MANMEASURE_CALC.None_

        ' The frequency is a fixed 50, on the V120_A20 output with an output value of 0 and no
        ' switch-off.
        def_MANMEASURE.TestSettings.Frequency = 50

        def_MANMEASURE.Meas1 = CommonEnums.MANMEASURE_MEASURE.AC_I_Phase
        def_MANMEASURE.Meas2 = CommonEnums.MANMEASURE_MEASURE.AC_V_Phase
        def_MANMEASURE.TestSettings.Output = CommonEnums.RANGE_OUTPUTS.V120_A20
        def_MANMEASURE.TestSettings.OutputValue = 0
        def_MANMEASURE.TestSettings.SwitchOff = False
        def_MANMEASURE.TestSettings.SyncV1AC = False
        ' The stop and start triggers are both off, each with threshold 0, time 1, and the binary
        ' input open and NC.
        def_MANMEASURE.TestSettings.Trigger = CommonEnums.MANMEASURE_TRIGGER._OFF__
        def_MANMEASURE.TestSettings.TriggerThreshold = 0
        def_MANMEASURE.TestSettings.TriggerTime = 1
        def_MANMEASURE.TestSettings.BinaryStatus = CommonEnums.BINARY_STATUS.Open_
        def_MANMEASURE.TestSettings.BinaryType = CommonEnums.BINARY_TYPE._NC
        def_MANMEASURE.TestSettings.TriggerStart = CommonEnums.MANMEASURE_TRIGGER._OFF__
        def_MANMEASURE.TestSettings.TriggerThresholdStart = 0
        def_MANMEASURE.TestSettings.TriggerTimeStart = 1
        def_MANMEASURE.TestSettings.BinaryStatusStart = CommonEnums.BINARY_STATUS.Open_
        def_MANMEASURE.TestSettings.BinaryTypeStart = CommonEnums.BINARY_TYPE._NC
        def_MANMEASURE.TestSettings.TestFeedback = CommonEnums.BUX_FEEDBACK.TRIGONOMETRIC

        ' One result row, Number 1, is created with value and phase 0 for both measurements and
        ' both calculations, so the results table starts with one row.
        ReDim def_MANMEASURE.Measures(0)
        def_MANMEASURE.Measures(0).Number = 1
        def_MANMEASURE.Measures(0).Meas1.value = 0
        def_MANMEASURE.Measures(0).Meas2.value = 0
        def_MANMEASURE.Measures(0).Meas1.phase = 0
        def_MANMEASURE.Measures(0).Meas2.phase = 0

        def_MANMEASURE.Measures(0).Calc1.value = 0
        def_MANMEASURE.Measures(0).Calc2.value = 0
        def_MANMEASURE.Measures(0).Calc1.phase = 0
        def_MANMEASURE.Measures(0).Calc2.phase = 0

    End Sub

    'INIZIALIZZAZIONE STRUTTURE DI DEFAULT SEQUENCER ( 25/02/03 )
    Private Sub InitDefaultManSequencer()

        def_MANSEQUENCER.Evaluation.execution = EXECUTION_.EXECUTED_AUTOMATIC
        def_MANSEQUENCER.Evaluation.evaluated = EVALUATED_.UNDETERMINED_
        def_MANSEQUENCER.Evaluation.data = Nothing
        def_MANSEQUENCER.Evaluation.automaticnote = ""  'master evaluation
        def_MANSEQUENCER.Evaluation.usernote = "" 'user note

        ' The sequencer defaults to a single-shot cycle with no repeat, no ramp, no ramp lock and
        ' ramp type 0.
        def_MANSEQUENCER.Repeat = False
        def_MANSEQUENCER.CycleShot = True
        def_MANSEQUENCER.CycleRamp = False
        def_MANSEQUENCER.RampLock = False
        def_MANSEQUENCER.RampType = 0

        ' The 500 V output runs at a fixed 50 Hz, starting from 0 with gradient 5 and time 1.
        def_MANSEQUENCER.Output = CommonEnums.RANGE_OUTPUTS._500_V
        def_MANSEQUENCER.Frequency = 50
        def_MANSEQUENCER.FromValue = 0
        def_MANSEQUENCER.Gradient = 5
        def_MANSEQUENCER.Time = 1

        def_MANSEQUENCER.Calc1 = CommonEnums.MANSEQUENCER_CALC.None_
        def_MANSEQUENCER.Calc2 = CommonEnums.MANSEQUENCER_CALC.None_

        def_MANSEQUENCER.Meas1 = CommonEnums.MANSEQUENCER_MEASURE.AC_V_Phase
        def_MANSEQUENCER.Meas2 = CommonEnums.MANSEQUENCER_MEASURE.AC_I_Phase
        def_MANSEQUENCER.Trigger = CommonEnums.MANSEQUENCER_TRIGGER._OFF__

        def_MANSEQUENCER.TriggerThreshold = 0
        def_MANSEQUENCER.SwitchOff = False
        ' Cycles starts as Nothing, while Measures gets one zeroed row, Number 1, as in the manual
        ' measure default.
        def_MANSEQUENCER.Cycles = Nothing

        ReDim def_MANSEQUENCER.Measures(0)
        def_MANSEQUENCER.Measures(0).Number = 1
        def_MANSEQUENCER.Measures(0).Meas1.value = 0
        def_MANSEQUENCER.Measures(0).Meas2.value = 0
        def_MANSEQUENCER.Measures(0).Meas1.phase = 0
        def_MANSEQUENCER.Measures(0).Meas2.phase = 0

        def_MANSEQUENCER.Measures(0).Calc1.value = 0
        def_MANSEQUENCER.Measures(0).Calc2.value = 0
        def_MANSEQUENCER.Measures(0).Calc1.phase = 0
        def_MANSEQUENCER.Measures(0).Calc2.phase = 0

    End Sub

    'INIZIALIZZAZIONE STRUTTURE DI DEFAULT BURDEN
    Private Sub InitDefaultVTBurden()

        'COMMENTI E VALUTAZIONE
        def_VTBURDEN.AutomaticTest = True
        def_VTBURDEN.Evaluation.execution = EXECUTION_.EXECUTED_AUTOMATIC
        def_VTBURDEN.Evaluation.evaluated = EVALUATED_.UNDETERMINED_
        def_VTBURDEN.Evaluation.data = Nothing
        def_VTBURDEN.Evaluation.automaticnote = ""   'master evaluation
        def_VTBURDEN.Evaluation.usernote = ""    'user note

        'PARAMETRI E RISULTATI DI INPUT
        def_VTBURDEN.MeasCurrentClamp.Enabled = False
        ' The clamp parameters (10 A to 1 A on the 100 mV output) are filled although the clamp
        ' starts disabled. The CT ratio default uses the same clamp setup.
        def_VTBURDEN.MeasCurrentClamp.Output = structures.CLAMP_OUTPUT._100_mv
        def_VTBURDEN.MeasCurrentClamp.Primary = 10   'A
        def_VTBURDEN.MeasCurrentClamp.Secondary = 1  'A

        def_VTBURDEN.MeasVSecondary = 0
        def_VTBURDEN.MeasIManualInput = False
        def_VTBURDEN.MeasISecondary = 0
        def_VTBURDEN.MeasISecondaryAngle = 0

        ' The nominal secondary is 100 V typed UNDER_110, while the VT header types its 200 V
        ' secondary OVER_110. The burden test applies the same 100 V.
        def_VTBURDEN.NomVSecondary = 100
        def_VTBURDEN.NomVsecType = CommonEnums.NOMINAL_VOLTAGE.UNDER_110  ' 03Feb2017

        def_VTBURDEN.ResBurden = 0
        def_VTBURDEN.ResPowerFactor = 0

        'IMPOSTAZIONE DEL TEST
        def_VTBURDEN.TestFrequency = Combos.GetOutputLineFrequencyValue(g_EnvironmentPref.SW_LineFrequency)
        def_VTBURDEN.TestV = 100

        def_VTBURDEN.TestRange = CommonEnums.RANGE_OUTPUTS._500_V 'TEMPORANEO PER RISOLVERE PROBLEMI CON VHI120


    End Sub

    'INIZIALIZZA LE STRUTTURE DELL'INTESTAZIONE PT A VALORI FACTORY DEFAULT
    Private Sub InitFactoryDefaultPTHeader()

        'TESTATA IDENTIFICAZIONE
        def_PTHEADER.Substation = ""
        ' The PT header starts with blank identification, then sets the transformer configuration,
        ' loss and impedance figures, insulation nominals, tolerances, tap changers, oil data and
        ' bushings.
        def_PTHEADER.Feeder = ""
        def_PTHEADER.Location = ""
        def_PTHEADER.Operator_ = ""
        def_PTHEADER.Manufacturer = ""
        def_PTHEADER.Model = ""
        def_PTHEADER.SerialNumber = ""

        ''TESTATA CONFIGURAZIONE PT
        def_PTHEADER.PtConfiguration.PTPhase = PT_PHASES._1PHASE
        ' The factory PT is a single-phase VT on phase A with 10000000 nominal power.
        def_PTHEADER.PtConfiguration.PTOnePhase = STSPrint.structures.PT_PHASE_.PHASE_A
        def_PTHEADER.PtConfiguration.PTType = PT_TYPES.VT
        def_PTHEADER.PtConfiguration.NominalPower = 10000000
        ' Primary 380000 V and secondary 10000 V set the 38:1 ratio that InitDefaultPTRatio
        ' derives later. The tertiary is also 10000 V.
        def_PTHEADER.PtConfiguration.PrimaryVoltage = 380000
        def_PTHEADER.PtConfiguration.SecondaryVoltage = 10000
        def_PTHEADER.PtConfiguration.TertiaryVoltage = 10000
        ' The vector group is Y on the primary, YN on the secondary and Y on the tertiary, with
        ' clock number 11 for both.
        def_PTHEADER.PtConfiguration.VectorGroup.Primary = Combos.GROUP_PRIMARY_.Y
        def_PTHEADER.PtConfiguration.VectorGroup.Secondary = Combos.GROUP_SECONDARY_.YN
        def_PTHEADER.PtConfiguration.VectorGroup.NumberSecondary = 11
        def_PTHEADER.PtConfiguration.VectorGroup.Tertiary = Combos.GROUP_TERTIARY_.Y
        def_PTHEADER.PtConfiguration.VectorGroup.NumberTertiary = 11

        def_PTHEADER.ZeroSeqPrim = 10
        def_PTHEADER.ZeroSeqSec = 10
        def_PTHEADER.ZeroSeqTert = 10
        def_PTHEADER.WLoss1ph = 10
        def_PTHEADER.WLoss3ph = 10
        def_PTHEADER.Zpu1ph = 5
        def_PTHEADER.Zpu3ph = 5

        ' All six insulation paths default to 200 pF. Their dissipation factors are 0.00005, one
        ' tenth of the 0.0005 used in the CT, VT and CB headers.
        def_PTHEADER.CnHvGnd = 0.0000000002
        def_PTHEADER.CnHvLv = 0.0000000002
        def_PTHEADER.CnHvT = 0.0000000002
        def_PTHEADER.CnLvGnd = 0.0000000002
        def_PTHEADER.CnLvT = 0.0000000002
        def_PTHEADER.CnTGnd = 0.0000000002

        def_PTHEADER.TDnHvGnd = 0.00005
        def_PTHEADER.TDnHvLv = 0.00005
        def_PTHEADER.TDnHvT = 0.00005
        def_PTHEADER.TDnLvGnd = 0.00005
        def_PTHEADER.TDnLvT = 0.00005
        def_PTHEADER.TDnTGnd = 0.00005

        def_PTHEADER.Tolerances.ChkAll = True
        def_PTHEADER.Tolerances.ChkRatio = True
        def_PTHEADER.Tolerances.ChkResistance = True
        def_PTHEADER.Tolerances.ChkCapacitance = True
        def_PTHEADER.Tolerances.ChkDF = True

        def_PTHEADER.Tolerances.TolRatio = 1
        def_PTHEADER.Tolerances.TolResistance = 5
        def_PTHEADER.Tolerances.TolCapacitance = 10
        def_PTHEADER.Tolerances.TolDF = 1

        def_PTHEADER.OLTCpresent = True
        ' The OLTC is present on the LV side with switch time 2. The DETC below is absent, with
        ' switch time 5.
        def_PTHEADER.OLTCside = PT_WINDING_SIDE.LV
        def_PTHEADER.OLTCSerialNUmber = ""
        def_PTHEADER.OLTCManufacturer = ""
        def_PTHEADER.OLTCModel = ""
        def_PTHEADER.OLTCSwitchTime = 2
        ' Three OLTC taps are placed around the primary voltage: 380000 * 1.05 = 399000, then
        ' 380000, then 380000 * 0.95 = 361000, so Number 1 is the highest. They are computed from
        ' PtConfiguration.PrimaryVoltage, so that assignment above must come first.
        ReDim def_PTHEADER.OLTCtaps(2)
        def_PTHEADER.OLTCtaps(0).Number = 1
        def_PTHEADER.OLTCtaps(0).Voltage = def_PTHEADER.PtConfiguration.PrimaryVoltage * 1.05
        def_PTHEADER.OLTCtaps(1).Number = 2
        def_PTHEADER.OLTCtaps(1).Voltage = def_PTHEADER.PtConfiguration.PrimaryVoltage
        def_PTHEADER.OLTCtaps(2).Number = 3
        def_PTHEADER.OLTCtaps(2).Voltage = def_PTHEADER.PtConfiguration.PrimaryVoltage * 0.95

        '------------------------------------------------------------------------------------------------------
        'DETC SECTION
        '------------------------------------------------------------------------------------------------------
        def_PTHEADER.DETCpresent = False
        def_PTHEADER.DETCside = PT_WINDING_SIDE.LV
        def_PTHEADER.DETCSerialNUmber = ""
        def_PTHEADER.DETCManufacturer = ""
        def_PTHEADER.DETCModel = ""
        def_PTHEADER.DETCSwitchTime = 5
        ' DETCtaps is Nothing rather than an empty array, so code reading it must handle Nothing.
        def_PTHEADER.DETCtaps = Nothing

        '------------------------------------------------------------------------------------------------------
        'OIL DATA SECTION
        '------------------------------------------------------------------------------------------------------
        def_PTHEADER.OilBDV = ""
        ' The oil nominals are 200 pF and DF 0.004. BDV and oil type are empty text.
        def_PTHEADER.OilCn = 0.0000000002
        def_PTHEADER.OilTdn = 0.004
        def_PTHEADER.OilType = ""

        '------------------------------------------------------------------------------------------------------
        'BUSHING'S SECTION
        '------------------------------------------------------------------------------------------------------
        ReDim def_PTHEADER.BushSN(11)
        ' The five bushing arrays are parallel, twelve elements each (ReDim 11). The loop below
        ' runs 0 To 11 and fills each index with an empty serial number, 200 pF for both
        ' capacitances and 0.004 for both DFs. The loop bound and the ReDim bounds must change
        ' together.
        ReDim def_PTHEADER.BushC1n(11)
        ReDim def_PTHEADER.BushC2n(11)
        ReDim def_PTHEADER.BushTd1n(11)
        ReDim def_PTHEADER.BushTd2n(11)


        For i = 0 To 11

            def_PTHEADER.BushSN(i) = ""
            def_PTHEADER.BushC1n(i) = 0.0000000002
            def_PTHEADER.BushC2n(i) = 0.0000000002
            def_PTHEADER.BushTd1n(i) = 0.004
            def_PTHEADER.BushTd2n(i) = 0.004

        Next

    End Sub

    'INIZIALIZZAZIONE DELLE STRUTTURE A VALORI DEFAULT
    Private Sub InitDefaultInputLimits()

        ' _10VInput sono molto simili tra ingressi CT e VT
        def_inputs._10VInput.max = 10
        ' Each input gets max, noiseThreshold and signalThreshold, with noise below signal. The 10
        ' V input uses 0.001 and 0.005.
        def_inputs._10VInput.noiseThreshold = 0.001
        def_inputs._10VInput.signalThreshold = 0.005


        ' _10AInput 
        def_inputs._10AInput.max = 10
        ' The 10 A and 3 V inputs share a noise threshold of 0.0001, ten times lower than the 10 V
        ' input, with the same 0.005 signal threshold.
        def_inputs._10AInput.noiseThreshold = 0.0001
        def_inputs._10AInput.signalThreshold = 0.005

        'Ingresso basso livello in corrente Low Current Input
        def_inputs._3VInput.max = 3
        def_inputs._3VInput.noiseThreshold = 0.0001
        def_inputs._3VInput.signalThreshold = 0.005


        ' 300VInput alta tensione
        def_inputs._300VInput.max = 300
        ' The 300 V input keeps noise at 0.001 but raises the signal threshold tenfold, to 0.05.
        def_inputs._300VInput.noiseThreshold = 0.001
        def_inputs._300VInput.signalThreshold = 0.05


    End Sub

    'DEFAULT STEPS
    Private Sub InitDefaultSteps()

        'INIZIALIZZAZIONE STRUTTURA STEP DI DEFAULT
        'ANGOLI
        def_STEPS.Angle.stepfine = 0.1
        ' Each quantity gets stepfine, stepmedium and steplarge, mostly in ratios of ten, plus
        ' min, max and precision. Angles step by 0.1, 1 and 10 across 0 to 360.
        def_STEPS.Angle.stepmedium = 1
        def_STEPS.Angle.steplarge = 10
        'limiti angoli
        def_STEPS.Angle.min = 0
        def_STEPS.Angle.max = 360
        def_STEPS.Angle.precision = 1

        'FREQUENCY
        def_STEPS.Frequency.stepfine = 0.01
        def_STEPS.Frequency.stepmedium = 0.1
        def_STEPS.Frequency.steplarge = 1
        'frequencies limits
        def_STEPS.Frequency.min = 15
        ' Frequency runs from 15 to 500, which brackets every point of the tan delta frequency
        ' sweep (15 to 400).
        def_STEPS.Frequency.max = 500 'Hz
        def_STEPS.Frequency.precision = 1

        'STEP IN SECONDI
        def_STEPS.Time.min = 0
        ' Time runs from 0 to 10000 with precision 3, the same limits and precision as Resistance
        ' below.
        def_STEPS.Time.max = 10000
        def_STEPS.Time.precision = 3
        def_STEPS.Time.stepfine = 0.1
        def_STEPS.Time.stepmedium = 1
        def_STEPS.Time.steplarge = 10

        'STEP IN TEMPERATURA
        def_STEPS.Temperature.min = -40
        ' Temperature runs from -40 to 100, which covers every point of the compensation tables in
        ' g_Compensations (0 to 100 degrees).
        def_STEPS.Temperature.max = 100
        def_STEPS.Temperature.precision = 1
        def_STEPS.Temperature.stepfine = 0.1
        def_STEPS.Temperature.stepmedium = 1
        def_STEPS.Temperature.steplarge = 10

        'RESISTENZE
        def_STEPS.Resistance.min = 0
        def_STEPS.Resistance.max = 10000
        def_STEPS.Resistance.precision = 3
        def_STEPS.Resistance.stepfine = 0.1
        def_STEPS.Resistance.stepmedium = 1
        def_STEPS.Resistance.steplarge = 10

        'AC CURRENTS MEASUREs
        def_STEPS.HighIAC.stepfine = 0.1
        def_STEPS.HighIAC.stepmedium = 1
        def_STEPS.HighIAC.steplarge = 10
        def_STEPS.HighIAC.min = 0
        def_STEPS.HighIAC.max = 800
        def_STEPS.HighIAC.precision = 1

        'DC CURRENTS MEASUREs
        def_STEPS.HighIDC.stepfine = 0.1
        def_STEPS.HighIDC.stepmedium = 1
        def_STEPS.HighIDC.steplarge = 10
        ' High DC current starts at 6 rather than 0, and LowIDC below stops at 6, so the two
        ' ranges meet at 6.
        def_STEPS.HighIDC.min = 6
        def_STEPS.HighIDC.max = 400
        def_STEPS.HighIDC.precision = 1

        'HIGH AC VOLTAGE
        def_STEPS.HighVAC.stepfine = 0.1
        def_STEPS.HighVAC.stepmedium = 1
        def_STEPS.HighVAC.steplarge = 10
        def_STEPS.HighVAC.min = 0
        ' High AC voltage stops at 2000, the same value used as the default tan delta single-test
        ' and frequency-sweep voltage. Tan delta has its own 12000 limit further down.
        def_STEPS.HighVAC.max = 2000
        def_STEPS.HighVAC.precision = 1

        'LOW AC CURRENTS STEP
        def_STEPS.LowIAC.min = 0
        def_STEPS.LowIAC.max = 6
        def_STEPS.LowIAC.precision = 3
        def_STEPS.LowIAC.stepfine = 0.01
        def_STEPS.LowIAC.stepmedium = 0.1
        def_STEPS.LowIAC.steplarge = 1

        'LOW DC CURRENTS STEP
        def_STEPS.LowIDC.min = 0
        def_STEPS.LowIDC.max = 6
        def_STEPS.LowIDC.precision = 3
        def_STEPS.LowIDC.stepfine = 0.01
        def_STEPS.LowIDC.stepmedium = 0.1
        def_STEPS.LowIDC.steplarge = 1

        'LOW AC VOLTAGES STEP LIMITED TO 140V
        def_STEPS.LowVAC140.min = 0
        def_STEPS.LowVAC140.max = 140
        def_STEPS.LowVAC140.precision = 1
        def_STEPS.LowVAC140.stepfine = 0.1
        def_STEPS.LowVAC140.stepmedium = 1
        def_STEPS.LowVAC140.steplarge = 10

        'LOW AC VOLTAGES STEP LIMITED TO 70V
        def_STEPS.LowVAC70.min = 0
        def_STEPS.LowVAC70.max = 70
        def_STEPS.LowVAC70.precision = 1
        def_STEPS.LowVAC70.stepfine = 0.1
        def_STEPS.LowVAC70.stepmedium = 1
        def_STEPS.LowVAC70.steplarge = 10

        'LOW DC VOLTAGES STEP LIMITED TO 10V
        def_STEPS.LowVDC.min = 0
        def_STEPS.LowVDC.max = 10
        def_STEPS.LowVDC.precision = 3
        def_STEPS.LowVDC.stepfine = 0.01
        def_STEPS.LowVDC.stepmedium = 0.1
        def_STEPS.LowVDC.steplarge = 1

        'POWER FACTOR
        def_STEPS.PowerFactor.min = 0
        ' The power factor steps are 0.001, 0.01 and 0.1, assigned here in fine, large, medium
        ' order, with precision 3 across 0 to 1.
        def_STEPS.PowerFactor.max = 1 'pf varia da 0 a 1
        def_STEPS.PowerFactor.precision = 3
        def_STEPS.PowerFactor.stepfine = 0.001
        def_STEPS.PowerFactor.steplarge = 0.1
        def_STEPS.PowerFactor.stepmedium = 0.01

        'BURDEN
        def_STEPS.Burden.min = 0 '0 Ohm
        def_STEPS.Burden.max = 10000000 '10 MOhm
        def_STEPS.Burden.precision = 3
        def_STEPS.Burden.stepfine = 0.1
        def_STEPS.Burden.stepmedium = 1
        def_STEPS.Burden.steplarge = 10

        'HIGH AC VOLTAGE Tan Delta
        def_STEPS.HighVACTanDelta.stepfine = 0.1
        def_STEPS.HighVACTanDelta.stepmedium = 1
        def_STEPS.HighVACTanDelta.steplarge = 10
        ' The tan delta voltage range, 0 to 12000, ends exactly at the highest default voltage
        ' sweep point.
        def_STEPS.HighVACTanDelta.min = 0
        def_STEPS.HighVACTanDelta.max = 12000 'max fino a 12kV
        def_STEPS.HighVACTanDelta.precision = 1


        'CAPACITANCE
        def_STEPS.Capacitance.stepfine = 0.1
        def_STEPS.Capacitance.stepmedium = 1
        def_STEPS.Capacitance.steplarge = 10
        def_STEPS.Capacitance.min = 0
        def_STEPS.Capacitance.max = 10 '10 Farads
        ' Capacitance precision 4 is the highest precision among all the step sets.
        def_STEPS.Capacitance.precision = 4

        'DF 
        def_STEPS.DissipationFactor.stepfine = 0.1
        def_STEPS.DissipationFactor.stepmedium = 1
        def_STEPS.DissipationFactor.steplarge = 10
        def_STEPS.DissipationFactor.min = 0
        def_STEPS.DissipationFactor.max = 10
        def_STEPS.DissipationFactor.precision = 3

        'BOOSTER MEASUREs
        def_STEPS.BoosterIAC.stepfine = 0.1
        def_STEPS.BoosterIAC.stepmedium = 1
        def_STEPS.BoosterIAC.steplarge = 10
        ' Booster current starts at 100 and reaches 3000, the highest max after Burden,
        ' HighVACTanDelta and the 10000 limits of Time and Resistance.
        def_STEPS.BoosterIAC.min = 100
        def_STEPS.BoosterIAC.max = 3000
        def_STEPS.BoosterIAC.precision = 1


    End Sub

#End Region


End Module

' Builds the program's default settings. Each test type gets one module-level structure, and the
' same routine also fills the CT, VT, PT and circuit-breaker headers, the stepping limits for
' numeric inputs, the input thresholds and the temperature compensation tables.
' InitializeDefaultStructures fills them in a fixed order, and the factory header routines run
' before the per-test routines because some tests copy header data; for example, the PT ratio,
' no-load and magnetic unbalance defaults copy def_PTHEADER.PtConfiguration. Most test defaults
' also read the line-frequency preference in IniMngr.g_EnvironmentPref when they run. The public
' Reset...Measure routines clear one entry of a measure array from fields of the owning structure,
' so those fields must already hold their values.
Namespace STSPrint
Public Module defaults
    ''' <summary>
    ''' The def_ fields are shared module state. Each one is written by its InitDefault or
    ''' InitFactoryDefault routine and is Public, so other modules read it as the starting values
    ''' for that test or header.
    ''' </summary>
    Public def_STEPS As structures.struct_stepinfo
    Public def_CTHEADER As structures.struct_CT_HEADER
    Public def_CTRATIOI As structures.struct_CT_RATIOI
    Public def_CTRATIOIEC9 As structures.struct_CT_IEC9
    Public def_CTBSS As structures.struct_CT_BURDEN
    Public def_CTEXC As structures.struct_CT_EXCITATION
    Public def_CTWINDING As structures.struct_CT_WINDING
    Public def_CTWITHSTAND As structures.struct_CT_WITHSTAND
    Public def_CTRATIOV As structures.struct_CT_RATIOV
    Public def_CTROGOWSKI As structures.struct_CT_ROGOWSKI
    Public def_CTLOWPOWER As structures.struct_CT_LOWPOWER
    ''' <summary>
    ''' def_POLARITYCT and def_POLARITYVT share one structure type but get different output ranges,
    ''' detectors and test currents in InitDefaultCTPOLARITY and InitDefaultVTPOLARITY.
    ''' </summary>
    Public def_POLARITYCT As structures.struct_POLARITY
    Public def_POLARITYVT As structures.struct_POLARITY
    Public def_CTALF As structures.struct_CT_ALF
    Public def_VTHEADER As structures.struct_VT_HEADER
    Public def_VTRATIO As structures.struct_VT_RATIO
    ''' <summary>
    ''' Shares struct_VT_RATIO with def_VTRATIO; the two are told apart by RatioType, which is
    ''' RATIOELECTRONIC_ here and RATIOV_ in def_VTRATIO.
    ''' </summary>
    Public def_VTRATIOELECTRONIC As structures.struct_VT_RATIO
    Public def_VTRATIOIEC9 As structures.struct_VT_IEC9
    Public def_VTBURDEN As structures.struct_VT_BURDEN
    Public def_PTHEADER As structures.struct_PT_HEADER
    Public def_PTRATIO As structures.struct_PT_RATIO
    Public def_PTVECTORGROUP As structures.struct_PT_VECTORGROUP
    Public def_PTMAGNETICUNBALANCE As structures.struct_PT_MAGNETICUNBALANCE
    Public def_PTWINDINGAUTO As structures.struct_PT_WINDINGAUTO
    Public def_PTSHORTZ As structures.struct_PT_SHORTZ
    Public def_PTNOLOADI As structures.struct_PT_NOLOADI
    Public def_PTDEMAGNETIZER As structures.struct_PT_DEMAGNETIZER

    Public def_RESISTANCE As structures.struct_RESISTANCE
    Public def_MANMEASURE As structures.struct_MANMEASURE
    Public def_MANSEQUENCER As structures.struct_MANSEQUENCER
    Public def_CBHEADER As structures.struct_CB_HEADER
    Public def_TANDELTAAUTO As structures.struct_TANDELTAAUTO
    Public def_GGSOILRESISTIVITY As structures.struct_GGSOIL_RESISTIVITY
    Public def_GGEARTHRESISTANCE As structures.struct_GGEARTH_RESISTANCE
    Public def_GGSTEPANDTOUCH As structures.struct_STEPANDTOUCH
    Public def_GGLINEIMPEDANCE As structures.struct_LINEIMPEDANCE

    ''' <summary>
    ''' Only the default file name is set, by InitDefaultOpensave.
    ''' </summary>
    Public def_OPENSAVE As structures.struct_OPENSAVE

    Public def_UPGRADE As structures.struct_UPGRADE

    ''' <summary>
    ''' Filled by InitFactoryDefaultSWInfo, which reads the assembly version, the registry and DNS.
    ''' </summary>
    Public def_SWINFO As structures.struct_SWInfo

    ''' <summary>
    ''' Holds four temperature tables (OIP, RBP, RIP and Winding), each an array of temp, value and
    ''' mode entries filled by InitFactoryDefaultCompensations.
    ''' </summary>
    Public g_Compensations As structures.structTDCompensations

    ''' <summary>
    ''' Fills every default structure in dependency order: step limits and input thresholds first,
    ''' then the ranges tables, then factory calibrations, compensations and headers, and last the
    ''' per-test defaults that copy header fields and reuse the line-frequency preference. Moving a
    ''' per-test call above the header calls would make it copy an unfilled header.
    ''' </summary>
    Public Sub InitializeDefaultStructures()
        ' Steps and input limits depend on no other structure, so they come first.
        InitDefaultSteps()
        InitDefaultInputLimits()
        ' The ranges module builds its 230V and 110V output range tables, the reactor inductance
        ' curve and the diode voltage-drop curve here, before any test default is built.
        ranges.InitializeOutputRangeDetails230V()
        ranges.InitializeOutputRangeDetails110V()
        ranges.InitializeReactorInductanceCurve()
        ranges.InitializeDiodesVoltageDropCurve()
        ' Factory calibrations and compensations are set before the user-level
        ' InitDefaultCalibrations and InitDefaultCompensations further down.
        InitFactoryDefaultCalibrations()
        InitFactoryDefaultCompensations()

        ' Headers are filled before the test defaults. InitDefaultPTRatio, InitDefaultPTNoLoadI
        ' and InitDefaultPTMagneticUnbalance copy def_PTHEADER.PtConfiguration, which is only
        ' valid after InitFactoryDefaultPTHeader.
        InitFactoryDefaultCTHeader()
        InitFactoryDefaultVTHeader()
        InitFactoryDefaultPTHeader()
        InitFactoryDefaultCBHeader()
        InitFactoryDefaultGGHeader()

        InitDefaultCalibrations()
        InitDefaultCompensations()

        ' CT test defaults. Most read IniMngr.g_EnvironmentPref.SW_LineFrequency through
        ' Combos.GetOutputLineFrequencyValue, so that preference must hold its value before this
        ' point.
        InitDefaultCTHeader()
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
        InitDefaultVTPOLARITY()

        InitDefaultVTHeader()
        InitDefaultVTRatio()
        InitDefaultVTRatioElectronic()
        InitDefaultVTRatioIEC9()
        InitDefaultVTBurden()


        ' PT defaults come after InitFactoryDefaultPTHeader. Ratio, no-load and magnetic unbalance
        ' each copy the header's PtConfiguration, and the ratio default divides its primary
        ' voltage by its secondary voltage.
        InitDefaultPTHeader()
        InitDefaultPTRatio()
        InitDefaultPTWinding()
        InitDefaultPTShortZ()
        InitDefaultPTNoLoadI()
        InitDefaultPTVectorGroup() '7.00
        InitDefaultPTMagneticUnbalance()
        InitDefaultPTDemagnetizer()

        InitDefaultCBHeader()
        InitDefaultMicroOhm()

        ' Ground-grid defaults: earth resistance, soil resistivity, step-and-touch and line
        ' impedance.
        InitDefaultGGHeader()
        InitDefaultEarthResistance()
        InitDefaultSoilResistivity()
        InitDefaultStepAndTouch()
        InitDefaultLineImpedance() '7.00

        ' Tan delta, manual measure, manual sequencer, open/save and upgrade defaults depend on no
        ' header.
        InitDefaultTanDeltaAuto()
        InitDefaultManMeasure()
        InitDefaultManSequencer()
        InitDefaultOpensave()
        InitDefaultUPGRADE()
    End Sub

    ' 23/5/2018
    Private Sub InitDefaultCTHeader()
    End Sub

    ' 23/5/2018
    Private Sub InitDefaultVTHeader()
    End Sub

    ' 23/5/2018
    Private Sub InitDefaultPTHeader()
    End Sub

    ' 14/5/2018
    Private Sub InitDefaultCBHeader()
    End Sub

    ' 14/5/2018
    Private Sub InitDefaultGGHeader()
    End Sub

    Public Sub InitDefaultSWInfo()
    End Sub

    ' 24/5/2018
    Private Sub InitDefaultCalibrations()

    End Sub

    ' 24/5/2018
    Private Sub InitDefaultCompensations()

    End Sub

    Private Sub InitDefaultUPGRADE()
        ' Upgrades default to the USB disk type, with no file list until one is assigned.
        With def_UPGRADE
            .DiskType = structures.OPENSAVE_DISK_.USB
            .FileList = Nothing
        End With
    End Sub

    Private Sub InitDefaultVTPOLARITY()
        ' VT polarity uses the 2 kV AC output with a test current of 500 and the 300 V input as
        ' detector. TestPoints stays Nothing until points are added.
        With def_POLARITYVT
            .Range = STSPrint.CommonEnums.RANGE_OUTPUTS.AC_2kV_
            .TestCurrent = 500
            .Detector = STSPrint.CommonEnums.POL_DETECTION.IN_300V_
            .Ton = 2
            .Toff = 10
            .TestPoints = Nothing
        End With
    End Sub

    Private Sub InitDefaultCTPOLARITY()
        ' CT polarity uses the 800 A AC output with a test current of 100 and the separate
        ' detector. Ton and Toff match the VT polarity defaults (2 and 10).
        With def_POLARITYCT
            .Range = STSPrint.CommonEnums.RANGE_OUTPUTS.AC_800A_
            .TestCurrent = 100
            .Detector = STSPrint.CommonEnums.POL_DETECTION.DETECTOR_
            .Ton = 2
            .Toff = 10
            .TestPoints = Nothing
        End With
    End Sub

    ''' <summary>
    ''' Builds def_SWINFO from three sources: the running assembly's version, fixed preference
    ''' values, and the network settings read from the registry. In DHCP mode it also reads the
    ''' host's DNS entry. The polarity-test warning flags are set last, separately from the general
    ''' warning flags.
    ''' </summary>
    Private Sub InitFactoryDefaultSWInfo()
        Dim tmpVersionStr As System.Version ' retrieving current SW version
        ' The version comes from the executing assembly, so it reflects the build that is running.
        tmpVersionStr = System.Reflection.Assembly.GetExecutingAssembly().GetName().Version

        With def_SWINFO
            ' Major, Minor and Build are joined as text with no separator, then passed through
            ' ourVal and CInt. For example, version 7.0.3 gives the string "703" and the number
            ' 703.
            .SW_Version = CInt(ourVal(CStr(tmpVersionStr.Major) & CStr(tmpVersionStr.Minor) & CStr(tmpVersionStr.Build)))
            ' The database version is copied from MDDatabase.RSLT_DB_VER, not read from a database
            ' file.
            .DB_Version = MDDatabase.RSLT_DB_VER

            .SW_DateFormat = CommonEnums.SWINFO_DATE_AND_TIME_FORMAT.YEAR_MONTH_DAY
            .SW_Language = CommonEnums.LANGUAGES.ENGLISH
            .SW_LineFrequency = CommonEnums.SWINFO_LINEFREQ._50
            .SW_LogDiagnostics = True
            .SW_LogErrors = True
            .SW_LogInfo = True
            .SW_LogTrace = True
            .SW_LogWarning = True
            .SW_PFNaming = CommonEnums.SWINFO_PF_NAMING.TANDELTA
            .SW_PFValue = STSPrint.CommonEnums.SWINFO_PF_VALUE.ABSOLUTE
            ' Noise reduction defaults to 5, with the ground shield on and tan delta naming in
            ' absolute values.
            .SW_PFNoiseReduction = 5
            .SW_PFGroundShield = True
            .SW_PhaseNotation = STSPrint.CommonEnums.SWINFO_PHASE_NOTATION.ABC_ ' ABC
            .SW_TemperatureIn = STSPrint.CommonEnums.SWINFO_TEMPERATURE.CELSIUS ' Celsius
            .SW_WarningBuzzer = False
            .SW_WarningLight = False
            .SW_WarningSafetyButton = True
            .SW_WarningSiren = False

            ' Captured once, when this routine runs; nothing here updates it afterwards.
            .SW_DateTime = System.DateTime.Now
        End With

        'reads the current network settings
        Dim RKLocMac As Microsoft.Win32.RegistryKey
        ' Each dotted address string is split into this array and its four parts are converted one
        ' at a time.
        Dim tmpIPstr() As String
        Dim tmpDHCP As Integer
        Dim tmpIPAdd As String, tmpMaskAdd As String, tmpGateAdd As String
        ' The key is opened with write access (True). RegistryKey.OpenSubKey returns Nothing when
        ' the key does not exist, and the Finally below closes it only when it is not Nothing.
        RKLocMac = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Drivers\BuiltIn\PCI\Instance\E1Y51CE61\TCPIP", True)
        Try
        ' If EnableDHCP is absent, GetValue returns Nothing and CInt(Nothing) gives 0, so the
        ' configuration falls to FIXEDIP.
        tmpDHCP = CInt(RKLocMac.GetValue("EnableDHCP"))

        ' The configuration follows the EnableDHCP value read above: any non-zero value means
        ' DHCP.
        If tmpDHCP <> 0 Then
            def_SWINFO.SW_Network.Configuration = structures.NETWORK_IP_CONF.DHCP
        Else
            def_SWINFO.SW_Network.Configuration = structures.NETWORK_IP_CONF.FIXEDIP
        End If

        ' In DHCP mode the address is taken from DNS, because the registry value may not hold the
        ' leased address. In fixed-IP mode it comes from the IPAddress registry value.
        If def_SWINFO.SW_Network.Configuration = structures.NETWORK_IP_CONF.DHCP Then
            Try
                Dim hostname As String
                hostname = System.Net.Dns.GetHostName()
                Dim ipEntry As System.Net.IPHostEntry
                ipEntry = System.Net.Dns.GetHostEntry(hostname)
                ' The first entry of the host's address list is used; the list order comes from
                ' the DNS resolver.
                tmpIPAdd = ipEntry.AddressList(0).ToString()
            Catch ex As Exception
                ' Any exception from the host name or DNS lookup is caught here, and a fixed
                ' fallback address is used so the octet parsing below still gets a dotted string.
                tmpIPAdd = "192.168.1.200"
            End Try
        Else
            ' Fixed-IP mode reads the address as stored in the IPAddress registry value.
            tmpIPAdd = CStr(RKLocMac.GetValue("IPAddress"))
        End If
        ' Subnet mask and gateway are read from the registry in both modes. Only the IP address
        ' has a DNS path.
        tmpMaskAdd = CStr(RKLocMac.GetValue("SubnetMask"))
        tmpGateAdd = CStr(RKLocMac.GetValue("DefaultGateway"))

        ' set the IP information
        tmpIPstr = tmpIPAdd.Split("."c)
        ' The address string is split on dots, and parts 0 to 3 become IP1 to IP4 in order, each
        ' converted with CInt. A string with fewer than four parts raises an exception at the
        ' first missing index.
        def_SWINFO.SW_Network.IP1 = CInt(tmpIPstr(0))
        def_SWINFO.SW_Network.IP2 = CInt(tmpIPstr(1))
        def_SWINFO.SW_Network.IP3 = CInt(tmpIPstr(2))
        def_SWINFO.SW_Network.IP4 = CInt(tmpIPstr(3))
        ' set the subnet mask information
        tmpIPstr = tmpMaskAdd.Split("."c)
        ' Same split-and-convert pattern for the mask: the first dotted part becomes Subnet1 and
        ' the fourth becomes Subnet4.
        def_SWINFO.SW_Network.Subnet1 = CInt(tmpIPstr(0))
        def_SWINFO.SW_Network.Subnet2 = CInt(tmpIPstr(1))
        def_SWINFO.SW_Network.Subnet3 = CInt(tmpIPstr(2))
        def_SWINFO.SW_Network.Subnet4 = CInt(tmpIPstr(3))
        ' set the gateway address information
        tmpIPstr = tmpGateAdd.Split("."c)
        ' Same pattern for the gateway, giving Gateway1 to Gateway4.
        def_SWINFO.SW_Network.Gateway1 = CInt(tmpIPstr(0))
        def_SWINFO.SW_Network.Gateway2 = CInt(tmpIPstr(1))
        def_SWINFO.SW_Network.Gateway3 = CInt(tmpIPstr(2))
        def_SWINFO.SW_Network.Gateway4 = CInt(tmpIPstr(3))
        Finally
            ' The outer Try has only a Finally, so an exception from the registry reads or the
            ' CInt conversions still propagates to the caller, after the key is closed.
            If RKLocMac IsNot Nothing Then RKLocMac.Close()
        End Try

        ' Polarity
        def_SWINFO.SW_PFWarningBuzzer = False  'in the ini file the settings .SW_PFWarningBuzzer = def_SWINFO.SW_WarningBuzzer
        ' The polarity warning light defaults to off, independent of the general warning light set
        ' above.
        def_SWINFO.SW_PFWarningLight = False 'in the ini file the settings .SW_PFWarningLight = def_SWINFO.SW_WarningLight
        ' The safety-button warning is on both for polarity and in the general settings above.
        def_SWINFO.SW_PFWarningSafetyButton = True
        def_SWINFO.SW_PFWarningSiren = False 'in the ini file the settings PFWarningSiren = def_SWINFO.SW_WarningSiren
    End Sub

    ''' <summary>
    ''' Circuit-breaker header: blank identification text, phase A, nominal capacitances and
    ''' dissipation factors for sides A and B, and tolerance checks all enabled.
    ''' </summary>
    Private Sub InitFactoryDefaultCBHeader()
        With def_CBHEADER
            .Substation = ""
            .Feeder = ""
            .Phase = structures.CT_PHASE_.PHASE_A
            .Location = ""
            .Operator_ = ""
            .Manufacturer = ""
            .Model = ""
            .SerialNumber = ""
            ' 200 * 1.0E-12 F is 200 pF, the same nominal capacitance used in the CT, VT and PT
            ' headers.
            .CnA = 200 * 1.0E-12
            .CnB = 200 * 1.0E-12
            ' A nominal dissipation factor of 0.0005 is 0.05 %.
            .TdnA = 0.0005
            .TdnB = 0.0005

            ' ChkAll plus the individual capacitance and DF flags are all True, so both checks
            ' start enabled. The tolerances are 10 % for capacitance and 1 for DF.
            .Tolerances.ChkAll = True
            .Tolerances.ChkCapacitance = True
            .Tolerances.ChkDF = True
            .Tolerances.TolCapacitance = 10 ' %
            .Tolerances.TolDF = 1
        End With
    End Sub

    Private Sub InitFactoryDefaultGGHeader()

    End Sub

    ''' <summary>
    ''' CT header defaults: blank identification, a 1 A secondary, IEC/BS standard, a measuring CT,
    ''' four secondary taps, tolerance checks all enabled, and an empty nominal IEC 61850-9 stream.
    ''' </summary>
    Private Sub InitFactoryDefaultCTHeader()
        With def_CTHEADER
            .Substation = ""
            .Feeder = ""
            .Phase = structures.CT_PHASE_.PHASE_A
            .Location = ""
            .Operator_ = ""
            .Manufacturer = ""
            .Model = ""
            .SerialNumber = ""
            ' With a 1 A secondary, each tap's turns ratio equals its PrimaryCurrent; for example,
            ' 800 A on tap 1 gives 800:1.
            .SecondaryCurrent = 1
            .Standard = CommonEnums.CT_EXT_STANDARD.IEC_BS_
            .CTType = structures.CT_TYPE.MEASURING_
            .Class_ = 0 'class
            .Burden = 20 ' VA
            ' Factor 20 and power factor 0.7 pair with the 20 VA burden above.
            .Factor = 20
            .PowerFactor = 0.7
            .Cn1 = 200 * 1.0E-12
            .Cn2 = 200 * 1.0E-12
            .Td1 = 0.0005
            .Td2 = 0.0005

            ' In the default CT there will be 4 TAPs
            ReDim .Taps(3)
            ' ReDim .Taps(3) gives four elements, indexed 0 to 3. Number runs from 1 to 4, and
            ' each Name is wired from 1S1 to the next terminal (1S2 to 1S5).
            .Taps(0).Number = 1
            .Taps(0).Name = "1S1-1S2"
            .Taps(0).CurrentKnee = 0.05 'A
            .Taps(0).VoltageKnee = 400 'V
            ' Primary currents halve from tap to tap (800, 400, 200, 100 A), and knee voltages
            ' halve with them (400, 200, 100, 50 V). Every tap therefore keeps 0.5 V of knee
            ' voltage per ampere of primary current, with the same 0.05 A knee current.
            .Taps(0).PrimaryCurrent = 800 'A
            .Taps(1).Number = 2
            .Taps(1).Name = "1S1-1S3"
            .Taps(1).CurrentKnee = 0.05 'A
            .Taps(1).VoltageKnee = 200 'V
            .Taps(1).PrimaryCurrent = 400 'A
            .Taps(2).Number = 3
            .Taps(2).Name = "1S1-1S4"
            .Taps(2).CurrentKnee = 0.05 'A
            .Taps(2).VoltageKnee = 100 'V
            .Taps(2).PrimaryCurrent = 200 'A
            .Taps(3).Number = 4
            .Taps(3).Name = "1S1-1S5"
            .Taps(3).CurrentKnee = 0.05 'A
            .Taps(3).VoltageKnee = 50 'V
            .Taps(3).PrimaryCurrent = 100 'A

            ' Every Chk flag is True, so all CT tolerance checks start enabled. The limits are 0.5
            ' for burden cos phi, 2 % clamp, 15 degrees polarity, 1 % ratio, 10 % capacitance and
            ' 1 for DF.
            .Tolerances.ChkAll = True
            .Tolerances.ChkBurdenCosFi = True
            .Tolerances.ChkBurdenVA = True
            .Tolerances.ChkClamp = True
            .Tolerances.ChkKneeI = True
            .Tolerances.ChkKneeV = True
            .Tolerances.ChkPolarity = True
            .Tolerances.ChkRatio = True
            .Tolerances.ChkResistance = True
            .Tolerances.ChkCapacitance = True
            .Tolerances.ChkDF = True
            .Tolerances.TolBurdenCosFi = 0.5
            .Tolerances.TolClamp = 2 ' %
            .Tolerances.TolPolarity = 15 ' gradi
            .Tolerances.TolRatio = 1 ' %
            .Tolerances.TolCapacitance = 10 ' %
            .Tolerances.TolDF = 1

            ' ReDim (0) leaves one empty captured IEC 61850-9 entry rather than Nothing, so index
            ' 0 can be read.
            ReDim .CapturedIEC61850_9(0)
            ' The nominal stream starts blank: IDs and numbers are 0, both MAC addresses are empty
            ' strings, and svID is the text "0".
            With .NominalIEC61850_9
                .AppID = 0
                .MACAddressDestination = String.Empty
                .MACAddressSender = String.Empty
                .Number = 0
                .Stream = 0
                .svID = CStr(0)
            End With

            ' New CT headers describe a traditional (TRADITIONAL_) transformer.
            .TrasfoType = STSPrint.structures.enum_TRASFOTYPE.TRADITIONAL_
        End With
    End Sub

    ' 24/5/2018
    Private Sub InitFactoryDefaultCompensations()
        ' Each table is sorted by ascending temperature, every entry uses INTERPOLATE_ mode, and
        ' the value is exactly 1 at 20 degrees. ReDim sets the upper bound, so limits(9) holds 10
        ' entries, from 0 to 90 in steps of 10.
        ReDim g_Compensations.OIP.limits(9)
        With g_Compensations.OIP
            ' OIP values rise from 0.87 at 0 to a peak of 1.06 at 40, then fall to 0.83 at 90. A
            ' point halfway between 20 and 30 lies between the stored values 1 and 1.04.
            .limits(0).temp = 0
            .limits(0).value = 0.87
            .limits(0).mode = structures.enumLIMITS_MODE.INTERPOLATE_
            .limits(1).temp = 10
            .limits(1).value = 0.94
            .limits(1).mode = structures.enumLIMITS_MODE.INTERPOLATE_
            .limits(2).temp = 20
            .limits(2).value = 1
            .limits(2).mode = structures.enumLIMITS_MODE.INTERPOLATE_
            .limits(3).temp = 30
            .limits(3).value = 1.04
            .limits(3).mode = structures.enumLIMITS_MODE.INTERPOLATE_
            .limits(4).temp = 40
            .limits(4).value = 1.06
            .limits(4).mode = structures.enumLIMITS_MODE.INTERPOLATE_
            .limits(5).temp = 50
            .limits(5).value = 1.055
            .limits(5).mode = structures.enumLIMITS_MODE.INTERPOLATE_
            .limits(6).temp = 60
            .limits(6).value = 1.021
            .limits(6).mode = structures.enumLIMITS_MODE.INTERPOLATE_
            .limits(7).temp = 70
            .limits(7).value = 0.97
            .limits(7).mode = structures.enumLIMITS_MODE.INTERPOLATE_
            .limits(8).temp = 80
            .limits(8).value = 0.905
            .limits(8).mode = structures.enumLIMITS_MODE.INTERPOLATE_
            .limits(9).temp = 90
            .limits(9).value = 0.83
            .limits(9).mode = structures.enumLIMITS_MODE.INTERPOLATE_
        End With
        ' RBP has 11 entries (bounds 0 to 10), from 0 to 100 degrees, peaking at 1.25 at 40 and
        ' dropping to 0.36 at 100. It has the widest spread of the four tables.
        ReDim g_Compensations.RBP.limits(10)
        With g_Compensations.RBP
            .limits(0).temp = 0
            .limits(0).value = 0.62
            .limits(0).mode = structures.enumLIMITS_MODE.INTERPOLATE_
            .limits(1).temp = 10
            .limits(1).value = 0.79
            .limits(1).mode = structures.enumLIMITS_MODE.INTERPOLATE_
            .limits(2).temp = 20
            .limits(2).value = 1
            .limits(2).mode = structures.enumLIMITS_MODE.INTERPOLATE_
            .limits(3).temp = 30
            .limits(3).value = 1.18
            .limits(3).mode = structures.enumLIMITS_MODE.INTERPOLATE_
            .limits(4).temp = 40
            .limits(4).value = 1.25
            .limits(4).mode = structures.enumLIMITS_MODE.INTERPOLATE_
            .limits(5).temp = 50
            .limits(5).value = 1.06
            .limits(5).mode = structures.enumLIMITS_MODE.INTERPOLATE_
            .limits(6).temp = 60
            .limits(6).value = 0.97
            .limits(6).mode = structures.enumLIMITS_MODE.INTERPOLATE_
            .limits(7).temp = 70
            .limits(7).value = 0.77
            .limits(7).mode = structures.enumLIMITS_MODE.INTERPOLATE_
            .limits(8).temp = 80
            .limits(8).value = 0.59
            .limits(8).mode = structures.enumLIMITS_MODE.INTERPOLATE_
            .limits(9).temp = 90
            .limits(9).value = 0.46
            .limits(9).mode = structures.enumLIMITS_MODE.INTERPOLATE_
            .limits(10).temp = 100
            .limits(10).value = 0.36
            .limits(10).mode = structures.enumLIMITS_MODE.INTERPOLATE_
        End With
        ' RIP has 10 entries from 0 to 90, peaking at 1.01 at 30 and ending at 0.65 at 90.
        ReDim g_Compensations.RIP.limits(9)
        With g_Compensations.RIP
            .limits(0).temp = 0
            .limits(0).value = 0.922
            .limits(0).mode = structures.enumLIMITS_MODE.INTERPOLATE_
            .limits(1).temp = 10
            .limits(1).value = 0.97
            .limits(1).mode = structures.enumLIMITS_MODE.INTERPOLATE_
            .limits(2).temp = 20
            .limits(2).value = 1
            .limits(2).mode = structures.enumLIMITS_MODE.INTERPOLATE_
            .limits(3).temp = 30
            .limits(3).value = 1.01
            .limits(3).mode = structures.enumLIMITS_MODE.INTERPOLATE_
            .limits(4).temp = 40
            .limits(4).value = 0.99
            .limits(4).mode = structures.enumLIMITS_MODE.INTERPOLATE_
            .limits(5).temp = 50
            .limits(5).value = 0.97
            .limits(5).mode = structures.enumLIMITS_MODE.INTERPOLATE_
            .limits(6).temp = 60
            .limits(6).value = 0.92
            .limits(6).mode = structures.enumLIMITS_MODE.INTERPOLATE_
            .limits(7).temp = 70
            .limits(7).value = 0.85
            .limits(7).mode = structures.enumLIMITS_MODE.INTERPOLATE_
            .limits(8).temp = 80
            .limits(8).value = 0.76
            .limits(8).mode = structures.enumLIMITS_MODE.INTERPOLATE_
            .limits(9).temp = 90
            .limits(9).value = 0.65
            .limits(9).mode = structures.enumLIMITS_MODE.INTERPOLATE_
        End With
        ' Winding has 13 entries in 5-degree steps from 10 to 70. Its values fall steadily, from
        ' 1.25 at 10 through 1 at 20 to 0.33 at 70, with no peak.
        ReDim g_Compensations.Winding.limits(12)
        With g_Compensations.Winding
            .limits(0).temp = 10
            .limits(0).value = 1.25
            .limits(0).mode = structures.enumLIMITS_MODE.INTERPOLATE_
            .limits(1).temp = 15
            .limits(1).value = 1.11
            .limits(1).mode = structures.enumLIMITS_MODE.INTERPOLATE_
            .limits(2).temp = 20
            .limits(2).value = 1
            .limits(2).mode = structures.enumLIMITS_MODE.INTERPOLATE_
            .limits(3).temp = 25
            .limits(3).value = 0.89
            .limits(3).mode = structures.enumLIMITS_MODE.INTERPOLATE_
            .limits(4).temp = 30
            .limits(4).value = 0.8
            .limits(4).mode = structures.enumLIMITS_MODE.INTERPOLATE_
            .limits(5).temp = 35
            .limits(5).value = 0.71
            .limits(5).mode = structures.enumLIMITS_MODE.INTERPOLATE_
            .limits(6).temp = 40
            .limits(6).value = 0.64
            .limits(6).mode = structures.enumLIMITS_MODE.INTERPOLATE_
            .limits(7).temp = 45
            .limits(7).value = 0.57
            .limits(7).mode = structures.enumLIMITS_MODE.INTERPOLATE_
            .limits(8).temp = 50
            .limits(8).value = 0.51
            .limits(8).mode = structures.enumLIMITS_MODE.INTERPOLATE_
            .limits(9).temp = 55
            .limits(9).value = 0.46
            .limits(9).mode = structures.enumLIMITS_MODE.INTERPOLATE_
            .limits(10).temp = 60
            .limits(10).value = 0.41
            .limits(10).mode = structures.enumLIMITS_MODE.INTERPOLATE_
            .limits(11).temp = 65
            .limits(11).value = 0.37
            .limits(11).mode = structures.enumLIMITS_MODE.INTERPOLATE_
            .limits(12).temp = 70
            .limits(12).value = 0.33
            .limits(12).mode = structures.enumLIMITS_MODE.INTERPOLATE_
        End With
    End Sub

    ' 24/5/2018
    Private Sub InitFactoryDefaultCalibrations()

    End Sub

    ''' <summary>
    ''' CT current-ratio defaults: automatic test, an undetermined evaluation, the clamp off, a
    ''' 200/5 A nominal, and a 200 A test on the 800 A output with 3 V feedback.
    ''' </summary>
    Private Sub InitDefaultCTRatio()
        With def_CTRATIOI
            .AutomaticTest = True
            ' The Evaluation block recurs in almost every test default below: execution and
            ' evaluated are UNDETERMINED_, data is Nothing, and both notes are empty until a test
            ' runs.
            .Evaluation.execution = STSPrint.structures.EXECUTION_.UNDETERMINED_
            .Evaluation.evaluated = STSPrint.structures.EVALUATED_.UNDETERMINED_
            .Evaluation.data = Nothing
            .Evaluation.automaticnote = ""
            .Evaluation.usernote = ""
            .MeasCurrentClamp.Enabled = False
            .MeasCurrentClamp.Primary = 10 ' 10mV/A
            .MeasCurrentClamp.Secondary = 1 ' 10mV/A
            .MeasCurrentClamp.Output = STSPrint.structures.CLAMP_OUTPUT.ACDC_10A_ ' TRUE=10A FALSE=100A
            .MeasIManualInput = False
            .MeasIPrimary = 0
            .MeasISecondary = 0
            .MeasISecondaryAngle = 0
            ' NomIPrimary and NomISecondary must be set before the next line, which divides them.
            .NomIPrimary = 200
            .NomISecondary = 5
            ' 200 / 5 gives a nominal ratio of 40.
            .NomIRatio = .NomIPrimary / .NomISecondary
            .Tap = 0
            ' The result ratio starts equal to the nominal 40 and the error at 0, so an untested
            ' entry shows the nominal value.
            .ResRatio = .NomIRatio
            .ResPolarity = CommonEnums.POLARITY_.OK_
            .ResErrorPer100 = 0
            .ResMeasureBurden = False
            .ResMeasVManualInput = False
            ' The frequency is derived from the line-frequency preference (SW_LineFrequency) at
            ' the moment this runs. The SW info default for that preference is the 50 Hz enum
            ' value.
            .TestFrequency = Combos.GetOutputLineFrequencyValue(IniMngr.g_EnvironmentPref.SW_LineFrequency)
            .TestI = 200 'A
            .TestRange = STSPrint.CommonEnums.RANGE_OUTPUTS.AC_800A_
            .TestFeedback = CommonEnums.BUX_FEEDBACK.V_3V_
        End With
    End Sub

    ' 08/02/2012
    Private Sub InitDefaultCTRatioIEC9()
        ' IEC 61850-9 CT ratio defaults. Unlike InitDefaultCTRatio, the result ratio starts at 0
        ' and no nominal ratio is stored here. The test current, output range and feedback are the
        ' same.
        With def_CTRATIOIEC9
            .Evaluation.execution = STSPrint.structures.EXECUTION_.UNDETERMINED_
            .Evaluation.evaluated = STSPrint.structures.EVALUATED_.UNDETERMINED_
            .Evaluation.data = Nothing
            .Evaluation.automaticnote = ""
            .Evaluation.usernote = ""

            .MeasIPrimary = 0
            .MeasISecondary = 0
            .MeasISecondaryAngle = 0
            .ResRatio = 0
            .ResPolarity = CommonEnums.POLARITY_.OK_
            .ResErrorPer100 = 0
            .TestFrequency = Combos.GetOutputLineFrequencyValue(IniMngr.g_EnvironmentPref.SW_LineFrequency)
            .TestI = 200 'A
            .TestRange = STSPrint.CommonEnums.RANGE_OUTPUTS.AC_800A_
            .TestFeedback = CommonEnums.BUX_FEEDBACK.V_3V_
        End With
    End Sub

    ''' <summary>
    ''' IEC 61850-9 VT ratio defaults: a 380 kV nominal primary and a 200 V test on the 500 V AC
    ''' output.
    ''' </summary>
    Private Sub InitDefaultVTRatioIEC9()
        With def_VTRATIOIEC9
            .Evaluation.execution = STSPrint.structures.EXECUTION_.UNDETERMINED_
            .Evaluation.evaluated = STSPrint.structures.EVALUATED_.UNDETERMINED_
            .Evaluation.data = Nothing
            .Evaluation.automaticnote = ""
            .Evaluation.usernote = ""

            .MeasVPrimary = 0
            .MeasVSecondary = 0
            .MeasVSecondaryAngle = 0
            ' 380 * 1000 gives 380000 V.
            .NomVPrimary = 380 * 1000
            ' Copies MeasVSecondary, which was set to 0 three lines above, so the corrected value
            ' starts at 0. This line must stay after that assignment.
            .ResCorrectedVSec = .MeasVSecondary
            .ResPolarity = CommonEnums.POLARITY_.OK_
            .ResErrorPer100 = 0
            .TestFrequency = Combos.GetOutputLineFrequencyValue(IniMngr.g_EnvironmentPref.SW_LineFrequency)
            .TestV = 200 'V
            .TestRange = STSPrint.CommonEnums.RANGE_OUTPUTS.AC_500V_
        End With
    End Sub

    ''' <summary>
    ''' Micro-ohm defaults, stored in def_RESISTANCE: a 10 A test on the 400 A DC output, read on
    ''' the 10 V DC input, with a 1 ohm nominal.
    ''' </summary>
    Private Sub InitDefaultMicroOhm()
        With def_RESISTANCE
            .AutomaticTest = True
            .Evaluation.execution = STSPrint.structures.EXECUTION_.UNDETERMINED_
            .Evaluation.evaluated = STSPrint.structures.EVALUATED_.UNDETERMINED_
            .Evaluation.data = Nothing
            .Evaluation.automaticnote = ""
            .Evaluation.usernote = ""
            .MeasCurrentDC = 0
            .MeasVManInput = False
            .MeasVoltageDC = 0
            .ResMeasuredRes = 0
            .TestI = 10
            ' TestMinRes and TestMaxRes both start at 0, so no resistance window is set by
            ' default.
            .TestMaxRes = 0
            .TestMinRes = 0
            .TestRange = STSPrint.CommonEnums.RANGE_OUTPUTS.DC_400A_
            .InputRange = CommonEnums.RANGE_INPUTS.DC_10V_
            .NomResistance = 1
        End With
    End Sub

    ' 08/04/2016
    Private Sub InitDefaultEarthResistance()
        ' Earth resistance defaults: a test of at most 60 V and 1 A at 130 Hz on the 500 V AC
        ' output. The result is marked NOT_VALID_ and UNDETERMINED_ until a measurement fills it.
        With def_GGEARTHRESISTANCE
            .AutomaticTest = True
            .Evaluation.execution = STSPrint.structures.EXECUTION_.UNDETERMINED_
            .Evaluation.evaluated = STSPrint.structures.EVALUATED_.UNDETERMINED_
            .Evaluation.data = Nothing
            .Evaluation.automaticnote = String.Empty
            .Evaluation.usernote = String.Empty
            .AutomaticTest = True
            .NomResistance = 1
            .GraphMode = CommonEnums.GGEARTH_CURVE_MODE.CURVE_TABLE_
            .GraphYAxis = STSPrint.structures.enum_GGEARTH_YAXIS.RMIS_
            .TestRange = STSPrint.CommonEnums.RANGE_OUTPUTS.AC_500V_
            ' 130 Hz is a fixed value, not taken from the line-frequency preference.
            .TestFrequency = 130
            .MaxVoltage = 60
            .TestCurrent = 1
            ' ResDistance starts at 10, with ResResistance at 0.
            .ResDistance = 10
            .ResResistance = 0
            ' Marked NOT_VALID_, so an untested result does not show as a valid resistance.
            .ResultValidity.EartRes.Validity = structures.VALIDITY_.NOT_VALID_
            .ResultValidity.EartRes.PassFail = structures.PASSFAIL_.UNDETERMINED_
            .TestPoints = Nothing
        End With
    End Sub

    ' 04/08/2016
    Private Sub InitDefaultStepAndTouch()
        ' Step-and-touch defaults: the IEEE80_ standard, a 500 A nominal fault current cleared in
        ' 0.4, and manual generation at 3 A and 128 Hz, limited to 60 V, on the 500 V AC output
        ' with the R1K_ test resistance.
        With def_GGSTEPANDTOUCH
            .Evaluation.execution = structures.EXECUTION_.UNDETERMINED_
            .Evaluation.evaluated = structures.EVALUATED_.UNDETERMINED_
            .Evaluation.data = Nothing
            .Evaluation.automaticnote = ""
            .Evaluation.usernote = ""
            .NomFaultCurrent = 500
            .NomClearanceTime = 0.4
            .Standard = structures.enum_StepAndTouch_Standards.IEEE80_
            .MaxVoltage = 60
            .TestCurrent = 3
            .TestFrequency = 128
            .TestRange = STSPrint.CommonEnums.RANGE_OUTPUTS.AC_500V_
            .GenerationMode = structures.enum_STEPANDTOUCH_GENMODE.MANUAL_
            .TestResistance = STSPrint.structures.enum_StepAndTouch_TestResistances.R1K_
            ' Step and touch points are kept in two separate lists, and both start as Nothing.
            .TestPointsStep = Nothing
            .TestPointsTouch = Nothing
        End With
    End Sub

    ' 04/08/2016
    Private Sub InitDefaultSoilResistivity()
        ' Soil resistivity defaults: a 60 V test at 130 Hz on the 500 V AC output, with no test
        ' points.
        With def_GGSOILRESISTIVITY
            .AutomaticTest = True
            .Evaluation.execution = STSPrint.structures.EXECUTION_.UNDETERMINED_
            .Evaluation.evaluated = STSPrint.structures.EVALUATED_.UNDETERMINED_
            .Evaluation.data = Nothing
            .Evaluation.automaticnote = ""
            .Evaluation.usernote = ""
            .AutomaticTest = True
            .ResResistivity = 0
            .TestRange = STSPrint.CommonEnums.RANGE_OUTPUTS.AC_500V_
            .TestFrequency = 130
            .TestVoltage = 60
            .TestPoints = Nothing
        End With
    End Sub

    ''' <summary>
    ''' Has no body, so def_GGLINEIMPEDANCE keeps whatever values it already holds.
    ''' </summary>
    Private Sub InitDefaultLineImpedance()

    End Sub

    Private Sub InitDefaultOpensave()
        ' The default file name is Test.sts.
        With def_OPENSAVE
            .Filename = "Test.sts"
        End With
    End Sub

    ' 04/08/2016
    Private Sub InitDefaultGGSoilResistivity()
        ' Writes only range, voltage, frequency and the automatic flag of def_GGSOILRESISTIVITY,
        ' with the same values as InitDefaultSoilResistivity. Other fields of that structure are
        ' left as they are.
        With def_GGSOILRESISTIVITY
            .TestRange = STSPrint.CommonEnums.RANGE_OUTPUTS.AC_500V_
            .TestVoltage = 60
            .TestFrequency = 130
            .AutomaticTest = True
        End With
    End Sub

    Private Sub InitDefaultTanDeltaAuto()
        ' Tan delta defaults: ambient conditions, one single-test setting, a six-step voltage
        ' sweep and an eight-step frequency sweep, all in UST_A_ mode, with no stored tests.
        With def_TANDELTAAUTO
            ' The ambient defaults are 25 degrees, 70 humidity, 60 degrees oil and an OIP_
            ' bushing. OIP_ is also the name of the first g_Compensations table.
            .AmbientCondition.AmbientT = 25
            .AmbientCondition.BushingType = STSPrint.structures.BUSHING_TYPE.OIP_
            .AmbientCondition.Humidity = 70
            .AmbientCondition.OilT = 60

            .TDTestType = STSPrint.structures.TDTESTTYPE.CUSTOM_ ' Custom = >1
            .Compensation = False ' Compensation = False
            ' With Compensation False and k = 1, no correction factor is applied by default.
            .k = 1 ' K factor = 1


            .SetNominals = True ' the measures are shown automatically in case of standard test
            ' 2 * 0.0000000001 F is 2e-10 F, or 200 pF, the same nominal capacitance used in the
            ' headers.
            .Cnominal = 2 * 0.0000000001
            .DFNominal = 0.00265 ' 0.265%

            ' Both the single test and the voltage sweep take the frequency from the
            ' line-frequency preference. The frequency sweep below uses fixed frequencies instead.
            .SingleFrequency = Combos.GetOutputLineFrequencyValue(IniMngr.g_EnvironmentPref.SW_LineFrequency)
            .SingleVoltage = 2000 'V
            .SingleMode = STSPrint.structures.enum_TDMODES.UST_A_ ' UST-A = True, UST-G = False

            .VSweepFrequency = Combos.GetOutputLineFrequencyValue(IniMngr.g_EnvironmentPref.SW_LineFrequency)
            ' ReDim (5) gives six sweep steps, numbered 1 to 6, at 2000 V intervals from 2000 to
            ' 12000 V. The top step equals HighVACTanDelta.max in InitDefaultSteps.
            ReDim .VSweepVoltage(5)
            .VSweepVoltage(0).Number = 1
            .VSweepVoltage(0).Voltage = 2000 'V
            .VSweepVoltage(1).Number = 2
            .VSweepVoltage(1).Voltage = 4000 'V
            .VSweepVoltage(2).Number = 3
            .VSweepVoltage(2).Voltage = 6000 'V
            .VSweepVoltage(3).Number = 4
            .VSweepVoltage(3).Voltage = 8000 'V
            .VSweepVoltage(4).Number = 5
            .VSweepVoltage(4).Voltage = 10000 'V
            .VSweepVoltage(5).Number = 6
            .VSweepVoltage(5).Voltage = 12000 'V
            .VSweepMode = STSPrint.structures.enum_TDMODES.UST_A_

            .FSweepVoltage = 2000 'V
            ' ReDim (7) gives eight frequency steps, numbered 1 to 8, from 15 to 400 Hz. All lie
            ' within the 15 to 500 Hz Frequency limits set in InitDefaultSteps.
            ReDim .FSweepFrequency(7)
            .FSweepFrequency(0).Number = 1
            .FSweepFrequency(0).Frequency = 15 'Hz
            .FSweepFrequency(1).Number = 2
            .FSweepFrequency(1).Frequency = 20 'Hz
            .FSweepFrequency(2).Number = 3
            .FSweepFrequency(2).Frequency = 35 'Hz
            .FSweepFrequency(3).Number = 4
            .FSweepFrequency(3).Frequency = 50 'Hz
            .FSweepFrequency(4).Number = 5
            .FSweepFrequency(4).Frequency = 135 'Hz
            .FSweepFrequency(5).Number = 6
            .FSweepFrequency(5).Frequency = 220 'Hz
            .FSweepFrequency(6).Number = 7
            .FSweepFrequency(6).Frequency = 305 'Hz
            .FSweepFrequency(7).Number = 8
            .FSweepFrequency(7).Frequency = 400 'Hz
            .FSweepMode = STSPrint.structures.enum_TDMODES.UST_A_
            ' No tests are stored by default. Results are shown as a capacitance curve in table
            ' mode.
            .Tests = Nothing
            .GraphYAxis = STSPrint.structures.enum_TDGRAPH_YAXIS.CAPACITANCE_
            .GraphMode = STSPrint.structures.TD_CURVE_MODE.CURVE_TABLE_
        End With
    End Sub

    ' 07/04/2016
    Private Sub InitDefaultCTBSS()
        ' CT burden defaults: a 5 A test on the 70 V AC output for a 200/5 A CT rated 10 VA,
        ' measured on the 300 V external input.
        With def_CTBSS
            .AutomaticTest = True
            .Evaluation.execution = STSPrint.structures.EXECUTION_.UNDETERMINED_
            .Evaluation.evaluated = STSPrint.structures.EVALUATED_.UNDETERMINED_
            .Evaluation.data = Nothing
            .Evaluation.automaticnote = ""
            .Evaluation.usernote = ""

            ' measures
            .ExternalV = CommonEnums.EXTERNAL_V.V_300V_
            .MeasVManualInput = False
            .MeasISecondary = 0
            .MeasVSecondary = 0
            .MeasVSecondaryAngle = 0

            ' results
            .NomIPrimary = 200
            .NomISecondary = 5
            ' ResBurden starts equal to NomVARating (10 VA), with power factor 1, so an untested
            ' burden reads as nominal.
            .NomVARating = 10
            .Tap = 0
            .ResBurden = 10 ' VA
            .ResPowerFactor = 1
            .TestFrequency = Combos.GetOutputLineFrequencyValue(IniMngr.g_EnvironmentPref.SW_LineFrequency)
            .TestI = 5 ' A
            .TestRange = STSPrint.CommonEnums.RANGE_OUTPUTS.AC_70V_
        End With
    End Sub

    ' 03/04/2016
    Private Sub InitDefaultCTExc()
        ' CT excitation defaults: a test up to 200 V and 1 A starting at 10 V, a nominal knee of
        ' 400 V and 1 A under IEC/BS, and chart test mode.
        With def_CTEXC
            .AutomaticTest = True
            .TestMode = CommonEnums.CTEXC_TEST_MODE.TEST_CHART_
            .GraphMode = CommonEnums.CTEXC_CURVE_MODE.CURVE_CHART_
            .TableMode = CommonEnums.CTEXC_CURVE_MODE.CURVE_TABLE_
            .Evaluation.execution = STSPrint.structures.EXECUTION_.UNDETERMINED_
            .Evaluation.evaluated = STSPrint.structures.EVALUATED_.UNDETERMINED_
            .Evaluation.data = Nothing
            .Evaluation.automaticnote = ""
            .Evaluation.usernote = ""
            .DrawAll = False
            .NomIKnee = 1 ' A
            .NomMethod = STSPrint.CommonEnums.CT_EXT_STANDARD.IEC_BS_
            .NomVKnee = 400 ' V
            ' The knee result starts invalid, with zero voltage and current, until a curve gives
            ' one.
            .CurrentKnee.KneeValid = False
            .CurrentKnee.ResIKnee = 0
            .CurrentKnee.ResVKnee = 0
            .Tap = 0
            .TestFrequency = Combos.GetOutputLineFrequencyValue(IniMngr.g_EnvironmentPref.SW_LineFrequency)
            .TestImax = 1 ' A
            .TestVmax = 200 ' V
            .TestVoltage = 10 ' V
            .MeasVoltage = 0
            .MeasCurrent = 0
            ' New empty lists are created on every call, so the default never shares point lists
            ' with an earlier instance. TestPoints and ChartPoints, by contrast, are left as
            ' Nothing.
            .XValues = New List(Of Double())
            .YValues = New List(Of Double())
            .ResKnee = New List(Of STSPrint.structures.struct_CT_RESKNEE)
            .TestPoints = Nothing
            .ChartPoints = Nothing
            .ResErr100 = False
        End With
    End Sub

    ' 08/04/2016
    Private Sub InitDefaultCTWinding()
        ' CT winding resistance defaults: a 5 A test on the 6 A DC output for a 0.1 ohm copper
        ' winding. Temperature compensation is on, from 25 to 40 degrees Celsius.
        With def_CTWINDING
            .Evaluation.execution = structures.EXECUTION_.UNDETERMINED_
            .Evaluation.evaluated = structures.EVALUATED_.UNDETERMINED_
            .Evaluation.data = Nothing
            .Evaluation.automaticnote = ""
            .Evaluation.usernote = ""

            .NomResistance = 0.1
            .MeasVoltageDC = 0
            .MeasCurrentDC = 0
            .Material = structures.PT_MATERIAL_.CU_
            .TempCompensation = True
            .TempType = structures.TEMP_TYPE.CELSIUS_ ' Celsius = True
            .TempAmbientTemp = 25
            ' Ambient 25 and reference 40 are the two temperatures used for compensation.
            .TempReferenceTemp = 40
            .Tap = 0
            .ResCompensatedRes = 0
            .ResMeasuredRes = 0
            .ResStdDev = 0
            .ResTime = 0
            .TestMinRes = 0
            .TestMaxRes = 0
            .TestI = 5
            .TestRange = STSPrint.CommonEnums.RANGE_OUTPUTS.DC_6A_
            ' Voltage is read on the 300 V input (AC_V1_300V_), and Tmax is 60.
            .InputRange = STSPrint.CommonEnums.RANGE_INPUTS.AC_V1_300V_
            .AutomaticTest = True
            .Tmax = 60
        End With
    End Sub

    Private Sub InitDefaultPTWinding()
        ' PT winding resistance defaults: the same test values as the CT winding, plus a tap
        ' changer held on tap 1 and six measure slots, two per phase, on the HV side.
        With def_PTWINDINGAUTO
            .NomResistance = 0.1
            .Material = structures.PT_MATERIAL_.CU_
            .TempCompensation = True
            .TempType = structures.TEMP_TYPE.CELSIUS_ ' Celsius = True
            .TempAmbientTemp = 25
            .TempReferenceTemp = 40
            .Tap = 0
            .TestI = 5
            .TestRange = STSPrint.CommonEnums.RANGE_OUTPUTS.DC_6A_
            .InputRange = STSPrint.CommonEnums.RANGE_INPUTS.AC_V1_300V_
            .TapChanger.STCS = False
            .TapChanger.AutoTap = CommonEnums.PT_TAPTYPE.NONE_
            ' Actual, start and stop tap are all 1, so an automatic tap run would cover a single
            ' tap. AutoTap NONE_ leaves tap stepping off.
            .TapChanger.ActualTap = 1
            .TapChanger.StartTap = 1
            .TapChanger.StopTap = 1
            .TapChanger.Pulse = 0.5
            .TapChanger.BothDirections = False ' sim the chosen taps in 2 directions
            .TapChanger.AutoPhase = CommonEnums.PT_TAPPHASE.NONE_
            .TapChanger.Phase = STSPrint.structures.PT_PHASE_.PHASE_A
            ' Measures must be dimensioned before the reset calls, which index it. (0 To 5) gives
            ' six slots: 0 and 1 for phase A, 2 and 3 for phase B, 4 and 5 for phase C.
            ReDim .Measures(0 To 5)
            ' These calls come after TestI and NomResistance are set, because
            ' ResetWindingAutoMeasure copies them into each slot. Every slot therefore starts with
            ' Itest 5 and Rnom 0.1.
            ResetWindingAutoMeasure(def_PTWINDINGAUTO, 0, STSPrint.structures.PT_PHASE_.PHASE_A)
            ResetWindingAutoMeasure(def_PTWINDINGAUTO, 1, STSPrint.structures.PT_PHASE_.PHASE_A)
            ResetWindingAutoMeasure(def_PTWINDINGAUTO, 2, STSPrint.structures.PT_PHASE_.PHASE_B)
            ResetWindingAutoMeasure(def_PTWINDINGAUTO, 3, STSPrint.structures.PT_PHASE_.PHASE_B)
            ResetWindingAutoMeasure(def_PTWINDINGAUTO, 4, STSPrint.structures.PT_PHASE_.PHASE_C)
            ResetWindingAutoMeasure(def_PTWINDINGAUTO, 5, STSPrint.structures.PT_PHASE_.PHASE_C)

            .WindingSide = STSPrint.structures.PT_WINDING_SIDE.HV_

            ' All three phase curves are drawn, plotting measured resistance in table mode.
            .GraphA = True ' to draw or not to draw!
            .GraphB = True
            .GraphC = True
            .GraphYAxis = STSPrint.structures.enum_WINDGRAPH_YAXIS.RMEAS_
            .GraphMode = CommonEnums.WINDINGS_CURVE_MODE.CURVE_TABLE_

            .AutomaticTest = True
            .Tmax = 60
        End With
    End Sub

    ' 04/08/2016
    Private Sub InitDefaultPTShortZ()
        ' PT short-circuit impedance defaults: an HV-LV test at 100 V and up to 1 A on the 140 V
        ' AC output at one 50 Hz frequency, with copper temperature correction from 20 to 75
        ' degrees turned off.
        With def_PTSHORTZ
            .ShortZType = CommonEnums.PTSHORTZ_TYPE.HV_LV_
            .MeasureInput = CommonEnums.EXTERNAL_V.V_300V_
            .TapPrimary = 1
            .TapSecondary = 1
            .TapTertiary = 1 ' 1
            .TestRange = STSPrint.CommonEnums.RANGE_OUTPUTS.AC_140V_
            .TestVoltage = 100 ' in sec.
            .MaxCurrent = 1
            ' Nominal and test frequency are a fixed 50 here, not taken from the line-frequency
            ' preference.
            .NominalFrequency = 50
            ' ReDim (0) gives exactly one test frequency entry: number 1, at 50 Hz.
            ReDim .TestFrequencies(0)
            .TestFrequencies(0).Number = 1
            .TestFrequencies(0).Frequency = 50
            .Compensate = False
            .Material = structures.PT_MATERIAL_.CU_
            .TReference = 75
            .TMeasurement = 20
            ' k is 1.22. Compensate is False, so TReference and TMeasurement are only defaults.
            .k = 1.22
            .GraphA = True
            .GraphB = True
            .GraphC = True
            .GraphAB = False
            .GraphBC = False
            .GraphCA = False
            .GraphMode = CommonEnums.PTSHORTZ_CURVE_MODE.CURVE_TABLE_
            .GraphYAxis = STSPrint.structures.enum_PTSHORTZ_YAXIS.RK_
            ' Measurement starts per phase on A, at measure index 0, with no measures or
            ' calculated measures.
            .MeasType = CommonEnums.PTSHORTZ_MEASTYPE.PERPHASE_A_
            .MeasureIndex = 0
            .Measures = Nothing
            .CalcMeasures = Nothing
        End With
    End Sub

    ' 03/04/2016
    Private Sub InitDefaultPTNoLoadI()
        ' PT no-load current defaults: a 2000 V test on the 2 kV AC output for a 380 kV
        ' transformer, one measure slot per phase.
        With def_PTNOLOADI
            ' Copies the header configuration, so InitFactoryDefaultPTHeader must have run first.
            .ptConfiguration = def_PTHEADER.PtConfiguration
            .Tap = 0
            .NominalV = 380000 'V
            .SetReference = False
            ' SetReference is False, so the 10000 V reference voltage is stored but not enabled.
            .ReferenceV = 10000 'V
            .OutputRange = STSPrint.CommonEnums.RANGE_OUTPUTS.AC_2kV_
            .TestVoltage = 2000 'V
            .TestFrequency = Combos.GetOutputLineFrequencyValue(IniMngr.g_EnvironmentPref.SW_LineFrequency)
            .TDMode = STSPrint.structures.enum_TDMODES.UST_A_
            ' Three slots (0 to 2), one per phase A, B, C. ReDim must come before the reset calls,
            ' and TestVoltage must already be set because each slot copies it as Vout.
            ReDim .Measures(2)

            ResetNoLoadIMeasure(def_PTNOLOADI, 0, STSPrint.structures.PT_PHASE_.PHASE_A)
            ResetNoLoadIMeasure(def_PTNOLOADI, 1, STSPrint.structures.PT_PHASE_.PHASE_B)
            ResetNoLoadIMeasure(def_PTNOLOADI, 2, STSPrint.structures.PT_PHASE_.PHASE_C)
        End With
    End Sub

    ''' <summary>
    ''' Clears slot idx of the structure's Measures and tags it with the given phase. The structure
    ''' is passed ByRef so the change lands in the caller's variable. idx must lie within the
    ''' Measures bounds, and TestVoltage should already be set, since Vout copies it.
    ''' </summary>
    Public Sub ResetNoLoadIMeasure(ByRef [struct] As structures.struct_PT_NOLOADI, idx As Integer, phase As structures.PT_PHASE_)
        With [struct]
            ' The execution state is written twice in this routine; the UNDETERMINED_ value set
            ' further down is the one that remains.
            .Measures(idx).evaluation.execution = structures.EXECUTION_.NOT_EXECUTED_
            .Measures(idx).phase = phase
            ' Vout starts at the configured TestVoltage (2000 V for the default), while all
            ' measured values start at 0.
            .Measures(idx).Vout = .TestVoltage
            .Measures(idx).VoutMis = 0
            .Measures(idx).IoutMis = 0
            .Measures(idx).FiIout = 0
            .Measures(idx).IoutAtVRef = 0
            .Measures(idx).WattLoss = 0
            .Measures(idx).WattLossAtVRef = 0
            .Measures(idx).Reactance = 0

            .Measures(idx).evaluation.evaluated = structures.EVALUATED_.UNDETERMINED_
            .Measures(idx).evaluation.execution = structures.EXECUTION_.UNDETERMINED_
            .Measures(idx).evaluation.data = Nothing
            .Measures(idx).evaluation.automaticnote = ""
            .Measures(idx).evaluation.usernote = ""
        End With
    End Sub

    ''' <summary>
    ''' Writes the same def_RESISTANCE as InitDefaultMicroOhm, but with TestI 50, NomResistance 0.1
    ''' and ResMeasuredRes 20. Whichever routine runs later decides the values left;
    ''' InitializeDefaultStructures calls InitDefaultMicroOhm.
    ''' </summary>
    Private Sub InitDefaultResistance()
        With def_RESISTANCE
            .AutomaticTest = True
            .Evaluation.execution = STSPrint.structures.EXECUTION_.UNDETERMINED_
            .Evaluation.evaluated = STSPrint.structures.EVALUATED_.UNDETERMINED_
            .Evaluation.data = Nothing
            .Evaluation.automaticnote = ""
            .Evaluation.usernote = ""
            .NomResistance = 0.1
            .MeasVoltageDC = 0
            .MeasCurrentDC = 0
            .MeasVManInput = False
            .ResMeasuredRes = 20
            .TestMinRes = 0
            .TestMaxRes = 0
            .TestI = 50
            .TestRange = STSPrint.CommonEnums.RANGE_OUTPUTS.DC_400A_
            .InputRange = CommonEnums.RANGE_INPUTS.DC_10V_
        End With
    End Sub

    ''' <summary>
    ''' CT withstand defaults: a 200 V test on the 2 kV AC output for 10 s, switching off at 10 mA.
    ''' </summary>
    Private Sub InitDefaultCTWithstand()
        With def_CTWITHSTAND
            .AutomaticTest = True
            .Evaluation.execution = STSPrint.structures.EXECUTION_.UNDETERMINED_
            .Evaluation.evaluated = STSPrint.structures.EVALUATED_.UNDETERMINED_
            .Evaluation.data = Nothing
            .Evaluation.automaticnote = ""
            .Evaluation.usernote = ""
            .MeasVoltageAC = 0
            .MeasCurrentAC = 0
            .SwitchOffTest = True
            ' 0.010 A is 10 mA. With SwitchOffTest True, this current is the cut-off.
            .MaxIAC = 0.010 ' A
            .TestTime = 10 ' s
            .ResImpedance = 0
            .ResTime = 0
            .ResMaxCurrent = 0
            .TestRange = STSPrint.CommonEnums.RANGE_OUTPUTS.AC_2kV_
            .TestVoltage = 200
            .TestFrequency = Combos.GetOutputLineFrequencyValue(IniMngr.g_EnvironmentPref.SW_LineFrequency)
        End With
    End Sub

    ''' <summary>
    ''' CT voltage-ratio defaults: the same 200/5 A nominal as the current-ratio test, tested with
    ''' 100 V on the 2 kV AC output.
    ''' </summary>
    Private Sub InitDefaultCTRatioV()
        With def_CTRATIOV
            .AutomaticTest = True
            .Evaluation.execution = STSPrint.structures.EXECUTION_.UNDETERMINED_
            .Evaluation.evaluated = STSPrint.structures.EVALUATED_.UNDETERMINED_
            .Evaluation.data = Nothing
            .Evaluation.automaticnote = ""
            .Evaluation.usernote = ""
            .MeasVPrimManualInput = False
            .MeasVPrimary = 0
            .MeasVPrimaryAngle = 0
            .MeasVSecondary = 0
            .MeasVSecCurrent = 0
            .NomIPrimary = 200
            .NomISecondary = 5
            ' 200 / 5 gives 40. The ratio result below starts at this value.
            .NomIRatio = .NomIPrimary / .NomISecondary
            .Tap = 0
            .ResRatio = .NomIRatio
            .ResPolarity = CommonEnums.POLARITY_.OK_
            .ResErrorPer100 = 0
            .TestFrequency = Combos.GetOutputLineFrequencyValue(IniMngr.g_EnvironmentPref.SW_LineFrequency)
            .TestV = 100
            .TestRange = STSPrint.CommonEnums.RANGE_OUTPUTS.AC_2kV_
        End With
    End Sub

    ' 09/04/2016
    Private Sub InitDefaultPTVectorGroup()
        ' PT vector group defaults: two separate evaluation blocks, a 200 V test at 50 Hz on the
        ' 500 V AC output, a nominal turns ratio of 5 that is not applied (SetTurnRatio False),
        ' and empty results.
        With def_PTVECTORGROUP
            .Evaluation.execution = STSPrint.structures.EXECUTION_.UNDETERMINED_
            .Evaluation.evaluated = STSPrint.structures.EVALUATED_.UNDETERMINED_
            .Evaluation.data = Nothing
            .Evaluation.automaticnote = ""
            .Evaluation.usernote = ""
            ' Evaluation2 is reset the same way as Evaluation, so both start undetermined.
            .Evaluation2.execution = STSPrint.structures.EXECUTION_.UNDETERMINED_
            .Evaluation2.evaluated = STSPrint.structures.EVALUATED_.UNDETERMINED_
            .Evaluation2.data = Nothing
            .Evaluation2.automaticnote = ""
            .Evaluation2.usernote = ""

            .MeasGenVRS1 = 0
            .MeasGenVRS2 = 0
            .MeasMeasVRS1 = 0
            .MeasMeasVRS1Fi = 0
            .MeasMeasVRT2 = 0
            .MeasMeasVRT2Fi = 0
            .NeutralPrimary = False
            .NeutralSecondary = False
            .SetTurnRatio = False
            .NomTurnRatio = 5
            .TestV = 200
            ' A fixed 50 Hz, not taken from the line-frequency preference.
            .TestFrequency = 50
            .TestRange = STSPrint.CommonEnums.RANGE_OUTPUTS.AC_500V_
            .STCSPresent = False
            .TestType = STSPrint.structures.PTVECTORGROUP_TYPE.FIRST_
            .ResKb = 0
            .ResKc = 0
            .ResRho = 0
            .ResPhaseDisplacement = 0
            .ResKa = 0
            .ResConnection = ""
        End With
    End Sub

    ''' <summary>
    ''' PT turns-ratio defaults: the header configuration, an HV-LV ratio from its voltages, a tap
    ''' changer on tap 1, a 200 V test on the 500 V AC output, and one measure slot per phase.
    ''' </summary>
    Private Sub InitDefaultPTRatio()
        With def_PTRATIO
            ' Must come after InitFactoryDefaultPTHeader, and before the next line, which reads
            ' the copied voltages.
            .ptConfiguration = def_PTHEADER.PtConfiguration
            .RatioType = CommonEnums.PT_RATIOTYPE.HV_LV_
            ' With the factory header, 380000 / 10000 gives a nominal ratio of 38.
            .NomRatio = .ptConfiguration.PrimaryVoltage / .ptConfiguration.SecondaryVoltage
            .TapPrimary = 1
            .TapSecondary = 1
            .TapTertiary = 1 ' 1
            .TapChanger.STCS = False
            .TapChanger.AutoTap = CommonEnums.PT_TAPTYPE.NONE_
            .TapChanger.ActualTap = 1
            .TapChanger.StartTap = 1
            .TapChanger.StopTap = 1
            .TapChanger.Pulse = 0.5
            .TapChanger.BothDirections = False ' sim the chosen taps in 2 directions
            .TapChanger.AutoPhase = CommonEnums.PT_TAPPHASE.NONE_
            .TapChanger.Phase = structures.PT_PHASE_.PHASE_A
            .TestFrequency = Combos.GetOutputLineFrequencyValue(IniMngr.g_EnvironmentPref.SW_LineFrequency)
            .TestV = 200
            .TestRange = STSPrint.CommonEnums.RANGE_OUTPUTS.AC_500V_
            ' Three slots (0 to 2). They are dimensioned before the resets and after RatioType,
            ' NomRatio and TestV are set, because ResetRatioTapMeasure copies those three fields
            ' into every slot.
            ReDim .Measures(2)

            ResetRatioTapMeasure(def_PTRATIO, 0, STSPrint.structures.PT_PHASE_.PHASE_A)
            ResetRatioTapMeasure(def_PTRATIO, 1, STSPrint.structures.PT_PHASE_.PHASE_B)
            ResetRatioTapMeasure(def_PTRATIO, 2, STSPrint.structures.PT_PHASE_.PHASE_C)
        End With
    End Sub

    ''' <summary>
    ''' Clears no-load slot idx like ResetNoLoadIMeasure, but also copies TestFrequency into the
    ''' slot's Frequency. It writes execution only once, as UNDETERMINED_. idx must be within
    ''' Measures.
    ''' </summary>
    Public Sub ResetNoLoadMeasure(ByRef [struct] As structures.struct_PT_NOLOADI, idx As Integer, phase As structures.PT_PHASE_)
        With [struct]
            .Measures(idx).phase = phase
            .Measures(idx).Reactance = 0
            .Measures(idx).IoutMis = 0
            .Measures(idx).IoutAtVRef = 0
            .Measures(idx).FiIout = 0
            .Measures(idx).Vout = .TestVoltage
            ' Frequency takes the structure's TestFrequency, so that field should be set before
            ' the call.
            .Measures(idx).Frequency = .TestFrequency
            .Measures(idx).VoutMis = 0
            .Measures(idx).WattLoss = 0
            .Measures(idx).WattLossAtVRef = 0
            .Measures(idx).evaluation.evaluated = structures.EVALUATED_.UNDETERMINED_
            .Measures(idx).evaluation.execution = structures.EXECUTION_.UNDETERMINED_
            .Measures(idx).evaluation.data = Nothing
            .Measures(idx).evaluation.automaticnote = ""
            .Measures(idx).evaluation.usernote = ""
        End With
    End Sub

    ''' <summary>
    ''' Clears ratio slot idx and tags it with the phase. RatioType, VPrimNom and the starting Ratio
    ''' come from the owning structure, so a default slot holds HV_LV_, 200 V and 38. idx must be
    ''' within Measures.
    ''' </summary>
    Public Sub ResetRatioTapMeasure(ByRef [struct] As structures.struct_PT_RATIO, idx As Integer, phase As structures.PT_PHASE_)
        With [struct]
            .Measures(idx).RatioType = .RatioType
            .Measures(idx).Phase = phase
            .Measures(idx).VPrimNom = .TestV
            .Measures(idx).VPrim = 0
            .Measures(idx).IPrim = 0
            .Measures(idx).FiIPrim = 0
            .Measures(idx).VSec = 0
            .Measures(idx).FiVSec = 0
            ' Ratio starts at the nominal ratio rather than 0, with Err100 at 0.
            .Measures(idx).Ratio = .NomRatio
            .Measures(idx).Err100 = 0
            .Measures(idx).Evaluation.evaluated = structures.EVALUATED_.UNDETERMINED_
            .Measures(idx).Evaluation.execution = structures.EXECUTION_.UNDETERMINED_
            .Measures(idx).Evaluation.data = Nothing
            .Measures(idx).Evaluation.automaticnote = ""
            .Measures(idx).Evaluation.usernote = ""
        End With
    End Sub

    ''' <summary>
    ''' Clears winding slot idx: measured values are 0, the resistance is NOT_VALID_, the direction
    ''' is NONE_, and the evaluation is undetermined. Itest and Rnom are copied from TestI and
    ''' NomResistance, so those must be set first.
    ''' </summary>
    Public Sub ResetWindingAutoMeasure(ByRef [struct] As structures.struct_PT_WINDINGAUTO, idx As Integer, phase As structures.PT_PHASE_)
        With [struct]
            .Measures(idx).Dev100 = 0
            .Measures(idx).Evaluate.evaluated = STSPrint.structures.EVALUATED_.UNDETERMINED_
            .Measures(idx).Evaluate.execution = STSPrint.structures.EXECUTION_.UNDETERMINED_
            .Measures(idx).Evaluate.data = Nothing
            .Measures(idx).Evaluate.automaticnote = ""
            .Measures(idx).Evaluate.usernote = ""
            .Measures(idx).IDC = 0
            .Measures(idx).Phase = phase
            .Measures(idx).Rcomp = 0
            .Measures(idx).Rmeas = 0
            ' Marked NOT_VALID_ so a cleared slot does not show a resistance as valid.
            .Measures(idx).ResultValidity.Resistance.Validity = structures.VALIDITY_.NOT_VALID_
            .Measures(idx).Ripple = 0
            .Measures(idx).Slope = 0
            .Measures(idx).TestDir = STSPrint.structures.PTWINDING_DIRECTION_.NONE_
            .Measures(idx).Time = 0
            .Measures(idx).VDC = 0
            .Measures(idx).Itest = .TestI
            .Measures(idx).ErrorR = 0
            .Measures(idx).Rnom = .NomResistance
            ' Each array literal builds a new four-element array, so slots never share marker
            ' arrays. The value -1 is written into every position of both arrays.
            .Measures(idx).TimingShiftingMarkerDown = {-1, -1, -1, -1}
            .Measures(idx).TimingShiftingMarkerUp = {-1, -1, -1, -1}
        End With
    End Sub

    ''' <summary>
    ''' Clears magnetic unbalance slot idx. Number is idx + 1, so slots 0 to 2 get numbers 1 to 3.
    ''' The test voltage and frequency are copied from the structure, and all readings and all three
    ''' execution states start undetermined. idx must be within Measures.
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

        struct.Measures(idx).evaluation.evaluated = structures.EVALUATED_.UNDETERMINED_
        struct.Measures(idx).evaluation.execution = structures.EXECUTION_.UNDETERMINED_
        struct.Measures(idx).evaluation.data = Nothing
        struct.Measures(idx).evaluation.automaticnote = ""
        struct.Measures(idx).evaluation.usernote = ""

        ' Besides the main evaluation, the two sub-executions (execution1 and execution2) are
        ' reset to UNDETERMINED_.
        struct.Measures(idx).execution1.execution = structures.EXECUTION_.UNDETERMINED_
        struct.Measures(idx).execution2.execution = structures.EXECUTION_.UNDETERMINED_

    End Sub

    'INIZIALIZZAZIONE STRUTTURE DI DEFAULT SMAGNETIZZATORE
    Private Sub InitDefaultPTDemagnetizer()
        ' The demagnetizer test current is 5.
        def_PTDEMAGNETIZER.TestI = 5
        ' ReDim (8) gives nine elements each in ResTestExecuted and DemagnetizeSamples, with
        ' default element values.
        ReDim def_PTDEMAGNETIZER.ResTestExecuted(8)
        ReDim def_PTDEMAGNETIZER.DemagnetizeSamples(8)
    End Sub

    'INIZIALIZZAZIONE STRUTTURE DI DEFAULT SBILANCIAMENTO MAGNETICO
    Private Sub InitDefaultPTMagneticUnbalance()

        ' Copies the PT header configuration, so InitFactoryDefaultPTHeader must run first.
        def_PTMAGNETICUNBALANCE.ptConfiguration = def_PTHEADER.PtConfiguration
        def_PTMAGNETICUNBALANCE.WindingSide = STSPrint.structures.PTMAGNETICBALANCE_WINDING.HV_
        ' The nominal unbalance is 1, and SetUnbalance True makes it apply, with the HV winding
        ' side.
        def_PTMAGNETICUNBALANCE.NomUnbalance = 1
        def_PTMAGNETICUNBALANCE.SetUnbalance = True
        def_PTMAGNETICUNBALANCE.STCSPresent = False

        'IMPOSTAZIONE DEL TEST
        def_PTMAGNETICUNBALANCE.TestFrequency = Combos.GetOutputLineFrequencyValue(g_EnvironmentPref.SW_LineFrequency)   'Hz
        ' TestV and TestFrequency must be set before the reset calls below, which copy them into
        ' each slot.
        def_PTMAGNETICUNBALANCE.TestV = 200
        def_PTMAGNETICUNBALANCE.TestRange = CommonEnums.RANGE_OUTPUTS.AC_500V_

        ' Three slots, dimensioned before the resets, which index Measures directly.
        ReDim def_PTMAGNETICUNBALANCE.Measures(2)

        ' The slots are numbered 1, 2 and 3 by ResetMagneticUnbalanceMeasure.
        ResetMagneticUnbalanceMeasure(def_PTMAGNETICUNBALANCE, 0)
        ResetMagneticUnbalanceMeasure(def_PTMAGNETICUNBALANCE, 1)
        ResetMagneticUnbalanceMeasure(def_PTMAGNETICUNBALANCE, 2)

    End Sub

    ''' <summary>
    ''' Rogowski coil defaults: a single measurement at 200 A on the 800 A output, for a 200 A to 5
    ''' V nominal at 50 Hz, with results shown as a percent-error curve in table mode.
    ''' </summary>
    Private Sub InitDefaultCTRogowski()
        With def_CTROGOWSKI
            .AutomaticTest = True
            ' AutomaticTestTime is 2 s.
            .AutomaticTestTime = 2 ' s
            .Evaluation.execution = STSPrint.structures.EXECUTION_.UNDETERMINED_
            .Evaluation.evaluated = STSPrint.structures.EVALUATED_.UNDETERMINED_
            .Evaluation.data = Nothing
            .Evaluation.automaticnote = ""
            .Evaluation.usernote = ""
            .MeasType = CommonEnums.CTROGOWSKI_MEASTYPE.SINGLE_
            .GraphMode = CommonEnums.CTROGOWSKI_CURVE_MODE.CURVE_TABLE_
            .GraphYAxis = CommonEnums.enum_CTROGOWSKI_YAXIS.V100ERR_
            .NomIPrimary = 200
            .NomVSecondary = 5
            ' NomFrequency is a fixed 50, while TestFrequency on the next line follows the
            ' line-frequency preference.
            .NomFrequency = 50
            .TestFrequency = Combos.GetOutputLineFrequencyValue(IniMngr.g_EnvironmentPref.SW_LineFrequency)
            .TestI = 200
            .TestRange = STSPrint.CommonEnums.RANGE_OUTPUTS.AC_800A_
            .MeasIPrimary = 0
            .MeasVManualInput = False
            .MeasVSecondary = 0
            .MeasVSecondaryAngle = 0
            ' The corrected values start at the nominals: 200 for the primary and 5 for the
            ' secondary voltage. CorrectedISec also copies NomIPrimary (200), with a 0 angle.
            .CorrectedIPrim = .NomIPrimary
            .CorrectedVSec = .NomVSecondary
            .ResPolarity = CommonEnums.POLARITY_.OK_
            .ResVSecErrorPer100 = 0
            .CorrectedISec = .NomIPrimary
            .CorrectedISecAngle = 0
        End With
    End Sub

    ''' <summary>
    ''' Low-power CT defaults: a 200 A test on the 800 A output for a 200 A to 5 V nominal, with
    ''' results preset rather than zeroed.
    ''' </summary>
    Private Sub InitDefaultCTLowpower()
        With def_CTLOWPOWER
            .AutomaticTest = True
            .Evaluation.execution = STSPrint.structures.EXECUTION_.UNDETERMINED_
            .Evaluation.evaluated = STSPrint.structures.EVALUATED_.UNDETERMINED_
            .Evaluation.data = Nothing
            .Evaluation.automaticnote = ""
            .Evaluation.usernote = ""
            .MeasIPrimary = 0
            .MeasVManualInput = False
            .MeasVSecondary = 0
            .MeasVSecondaryAngle = 0
            .NomIPrimary = 200
            .NomVSecondary = 5
            ' ResCorrectedVSec starts at 200 and ResRatio at 5, fixed numbers rather than values
            ' derived from the nominals above.
            .ResCorrectedVSec = 200
            .ResRatio = 5
            .ResPolarity = CommonEnums.POLARITY_.OK_
            .ResErrorPer100 = 0
            .TestFrequency = Combos.GetOutputLineFrequencyValue(IniMngr.g_EnvironmentPref.SW_LineFrequency)
            .TestI = 200
            .TestRange = STSPrint.CommonEnums.RANGE_OUTPUTS.AC_800A_
        End With
    End Sub

    ' 23/5/2018
    Private Sub InitFactoryDefaultVTHeader()
        ' VT header defaults: blank identification, 2000 V primary and 200 V secondary (both
        ' line-to-neutral), 10 VA at power factor 0.8, a 200 pF and 0.05 % nominal, and tolerance
        ' checks all enabled.
        With def_VTHEADER
            .Feeder = ""
            .Phase = structures.CT_PHASE_.PHASE_A
            .Location = ""
            .Operator_ = ""
            .Manufacturer = ""
            .Model = ""
            .SerialNumber = ""
            .Substation = ""
            .PrimaryVoltage = 2000
            .VPrimType = STSPrint.CommonEnums.NOMINAL_VOLTAGE.LN_
            .SecondaryVoltage = 200
            .VSecType = STSPrint.CommonEnums.NOMINAL_VOLTAGE.LN_
            .VARating = 10
            .PowerFactor = 0.8
            .Cn1 = 200 * 1.0E-12
            ' 0.5 * 1.0E-03 is 0.0005, the same dissipation factor as the CT and CB headers.
            .Td1 = 0.5 * 1.0E-03

            ' These are the same tolerance limits as the CT header, without the knee and
            ' resistance checks.
            .Tolerances.ChkAll = True
            .Tolerances.ChkBurdenCosFi = True
            .Tolerances.ChkBurdenVA = True
            .Tolerances.ChkClamp = True
            .Tolerances.ChkPolarity = True
            .Tolerances.ChkRatio = True
            .Tolerances.ChkCapacitance = True
            .Tolerances.ChkDF = True
            .Tolerances.TolBurdenCosFi = 0.5
            .Tolerances.TolClamp = 2 ' %
            .Tolerances.TolPolarity = 15 ' gradi
            .Tolerances.TolRatio = 1 ' %
            .Tolerances.TolCapacitance = 10 ' %
            .Tolerances.TolDF = 1
        End With
    End Sub

    ' 08/02/2012
    Private Sub InitDefaultVTRatioElectronic()

        ' Electronic VT ratio defaults: the same 380 kV to 100 V nominal as InitDefaultVTRatio,
        ' but on the 3 V external input and the 2 kV AC output, with RatioType RATIOELECTRONIC_.
        With def_VTRATIOELECTRONIC
            .AutomaticTest = True
            .Evaluation.execution = STSPrint.structures.EXECUTION_.UNDETERMINED_
            .Evaluation.evaluated = STSPrint.structures.EVALUATED_.UNDETERMINED_
            .Evaluation.data = Nothing
            .Evaluation.automaticnote = ""
            .Evaluation.usernote = ""

            .MeasVPrimary = 0
            .MeasVSecManualInput = False
            .MeasVSecondary = 0
            .MeasVSecondaryAngle = 0
            .ExternalV = CommonEnums.EXTERNAL_V.V_3V_
            .NomVPrimary = 380 * 1000
            .NomVSecondary = 100
            ' 380000 / 100 gives a nominal ratio of 3800. ResRatio below copies it.
            .NomVRatio = .NomVPrimary / .NomVSecondary
            ' Copies MeasVSecondary, which was just set to 0, so this must stay after that
            ' assignment.
            .ResCorrectedVSec = .MeasVSecondary
            .ResRatio = .NomVRatio
            .ResPolarity = CommonEnums.POLARITY_.OK_
            .ResErrorPer100 = 0
            .RatioType = CommonEnums.RATIO_TYPE.RATIOELECTRONIC_
            .TestFrequency = Combos.GetOutputLineFrequencyValue(IniMngr.g_EnvironmentPref.SW_LineFrequency)
            .TestV = 200 'V
            .TestRange = STSPrint.CommonEnums.RANGE_OUTPUTS.AC_2kV_
        End With
    End Sub

    Private Sub InitDefaultVTRatio()
        ' VT ratio defaults: a 380 kV to 100 V nominal on the 300 V external input and the 500 V
        ' AC output, at 200 V, with RatioType RATIOV_.
        With def_VTRATIO
            .AutomaticTest = True
            .Evaluation.execution = STSPrint.structures.EXECUTION_.UNDETERMINED_
            .Evaluation.evaluated = STSPrint.structures.EVALUATED_.UNDETERMINED_
            .Evaluation.data = Nothing
            .Evaluation.automaticnote = ""
            .Evaluation.usernote = ""

            .MeasVPrimary = 0
            .MeasVSecManualInput = False
            .MeasVSecondary = 0
            .MeasVSecondaryAngle = 0
            .ExternalV = CommonEnums.EXTERNAL_V.V_300V_
            .NomVPrimary = 380 * 1000
            .NomVSecondary = 100
            ' 380000 / 100 gives 3800. The result ratio starts equal to it.
            .NomVRatio = .NomVPrimary / .NomVSecondary
            .ResCorrectedVSec = .MeasVSecondary
            .ResRatio = .NomVRatio
            .ResPolarity = CommonEnums.POLARITY_.OK_
            .ResErrorPer100 = 0
            .RatioType = CommonEnums.RATIO_TYPE.RATIOV_
            .TestFrequency = Combos.GetOutputLineFrequencyValue(IniMngr.g_EnvironmentPref.SW_LineFrequency)
            .TestV = 200 'V
            .TestRange = STSPrint.CommonEnums.RANGE_OUTPUTS.AC_500V_
        End With
    End Sub

    Private Sub InitDefaultManMeasure()
        ' Manual measure defaults: output off at 50 Hz, AC voltage on the 300 V input and AC
        ' current as the two readings, both calculations off, stop and start triggers off, and one
        ' empty measure row.
        With def_MANMEASURE
            .Evaluation.execution = structures.EXECUTION_.UNDETERMINED_
            .Evaluation.evaluated = structures.EVALUATED_.UNDETERMINED_
            .Evaluation.data = Nothing
            .Evaluation.automaticnote = ""
            .Evaluation.usernote = ""

            .Calc1 = STSPrint.CommonEnums.MANMEASURE_CALC.OFF_
            .Calc2 = STSPrint.CommonEnums.MANMEASURE_CALC.OFF_
            .TestSettings.Frequency = 50 'Hz
            ' step measure 09/02/2012
            .Meas1 = STSPrint.CommonEnums.MANMEASURE_MEASURE.INVAC300V_
            .Meas2 = STSPrint.CommonEnums.MANMEASURE_MEASURE.INIAC_
            .TestSettings.Output = STSPrint.CommonEnums.RANGE_OUTPUTS.OFF_
            .TestSettings.OutputValue = 0
            .TestSettings.SwitchOff = False
            .TestSettings.SyncV1AC = False
            ' The stop trigger and the start trigger below share the same defaults: off, threshold
            ' 0, 1 s, and a normally open dry binary input.
            .TestSettings.Trigger = STSPrint.CommonEnums.MANMEASURE_TRIGGER.OFF_
            .TestSettings.TriggerThreshold = 0
            .TestSettings.TriggerTime = 1 ' sec
            .TestSettings.BinaryStatus = STSPrint.CommonEnums.BINARY_STATUS.NORM_OPEN_
            .TestSettings.BinaryType = STSPrint.CommonEnums.BINARY_TYPE.DRY_
            .TestSettings.TriggerStart = STSPrint.CommonEnums.MANMEASURE_TRIGGER.OFF_
            .TestSettings.TriggerThresholdStart = 0
            .TestSettings.TriggerTimeStart = 1 ' sec
            .TestSettings.BinaryStatusStart = STSPrint.CommonEnums.BINARY_STATUS.NORM_OPEN_
            .TestSettings.BinaryTypeStart = STSPrint.CommonEnums.BINARY_TYPE.DRY_

            ' measure feedback
            .TestSettings.TestFeedback = CommonEnums.BUX_FEEDBACK.V_3V_

            ' ReDim (0) leaves one row, numbered 1, whose values and phases start at 0.
            ReDim .Measures(0)
            .Measures(0).Number = 1
            .Measures(0).Meas1.value = 0
            .Measures(0).Meas2.value = 0
            .Measures(0).Meas1.phase = 0
            .Measures(0).Meas2.phase = 0
            .Measures(0).Calc1.value = 0
            .Measures(0).Calc2.value = 0
            .Measures(0).Calc1.phase = 0
            .Measures(0).Calc2.phase = 0
        End With
    End Sub

    Private Sub InitDefaultManSequencer()
        ' Manual sequencer defaults: single-shot cycles (CycleShot True, CycleRamp False, no
        ' repeat) on the 2 kV AC output at 50 Hz, starting from 0 with gradient 5 over 1 s.
        ' Triggers and calculations are off.
        With def_MANSEQUENCER
            .Evaluation.execution = structures.EXECUTION_.UNDETERMINED_
            .Evaluation.evaluated = structures.EVALUATED_.UNDETERMINED_
            .Evaluation.data = Nothing
            .Evaluation.automaticnote = ""
            .Evaluation.usernote = ""

            .Repeat = False
            .CycleShot = True
            .CycleRamp = False
            .RampLock = False
            .RampType = 0
            .Output = STSPrint.CommonEnums.RANGE_OUTPUTS.AC_2kV_
            .Frequency = 50 'Hz
            .FromValue = 0
            ' FromValue 0, Gradient 5 and Time 1 give the starting ramp settings, and RampType is
            ' 0.
            .Gradient = 5
            .Time = 1 ' sec
            .Calc1 = STSPrint.CommonEnums.MANSEQUENCER_CALC.OFF_
            .Calc2 = STSPrint.CommonEnums.MANSEQUENCER_CALC.OFF_
            .Meas1 = STSPrint.CommonEnums.MANSEQUENCER_MEASURE.INVAC_
            .Meas2 = STSPrint.CommonEnums.MANSEQUENCER_MEASURE.INVAC300V_
            .Trigger = STSPrint.CommonEnums.MANSEQUENCER_TRIGGER.OFF_
            .TriggerThreshold = 0
            .SwitchOff = False
            ' Cycles starts as Nothing. Measures gets one row, numbered 1, with zeroed values and
            ' phases.
            .Cycles = Nothing
            ReDim .Measures(0)
            .Measures(0).Number = 1
            .Measures(0).Meas1.value = 0
            .Measures(0).Meas2.value = 0
            .Measures(0).Meas1.phase = 0
            .Measures(0).Meas2.phase = 0
            .Measures(0).Calc1.value = 0
            .Measures(0).Calc2.value = 0
            .Measures(0).Calc1.phase = 0
            .Measures(0).Calc2.phase = 0
        End With
    End Sub

    Private Sub InitDefaultVTBurden()
        ' VT burden defaults: a 100 V test on the 140 V AC output against a 100 V line-to-line
        ' nominal secondary, with the clamp disabled and results at 0.
        With def_VTBURDEN
            .AutomaticTest = True
            .Evaluation.execution = STSPrint.structures.EXECUTION_.UNDETERMINED_
            .Evaluation.evaluated = STSPrint.structures.EVALUATED_.UNDETERMINED_
            .Evaluation.data = Nothing
            .Evaluation.automaticnote = ""
            .Evaluation.usernote = ""

            .MeasCurrentClamp.Enabled = False
            .MeasCurrentClamp.Output = STSPrint.structures.CLAMP_OUTPUT.ACDC_10A_
            .MeasCurrentClamp.Primary = 10 ' 10mV/A
            .MeasCurrentClamp.Secondary = 1 ' 10mV/A
            .MeasVSecondary = 0
            .MeasIManualInput = False
            .MeasISecondary = 0
            .MeasISecondaryAngle = 0
            .NomVSecondary = 100
            ' Unlike the VT header, whose voltages are line-to-neutral, this nominal secondary is
            ' line-to-line.
            .NomVsecType = CommonEnums.NOMINAL_VOLTAGE.LL_
            .ResBurden = 0
            .ResPowerFactor = 0
            .TestFrequency = Combos.GetOutputLineFrequencyValue(IniMngr.g_EnvironmentPref.SW_LineFrequency)
            .TestV = 100 ' V
            .TestRange = STSPrint.CommonEnums.RANGE_OUTPUTS.AC_140V_
        End With
    End Sub

    ' 23/5/2018
    Private Sub InitFactoryDefaultPTHeader()

        ' PT header defaults: a three-phase, three-winding 10 MVA transformer at 380/10/10 kV,
        ' Y-d11-d11. It has nominal capacitances and dissipation factors for every insulation
        ' pair, enabled tolerance checks, an OLTC on HV with three taps, no DETC, and twelve
        ' bushing entries.
        With def_PTHEADER
            .Substation = ""
            .Feeder = ""
            .Location = ""
            .Operator_ = ""
            .Manufacturer = ""
            .Model = ""
            .SerialNumber = ""
            ' InitDefaultPTRatio, InitDefaultPTNoLoadI and InitDefaultPTMagneticUnbalance copy
            ' this PtConfiguration, and the ratio default divides its voltages: 380000 / 10000 =
            ' 38.
            .PtConfiguration.PTPhase = STSPrint.structures.PT_PHASES.THREE_
            .PtConfiguration.PTOnePhase = STSPrint.structures.PT_PHASE_.PHASE_A
            .PtConfiguration.PTType = STSPrint.structures.PT_TYPES.THREEWINDING_
            ' 10 * 1000 * 1000 is 10000000 VA, and the voltages are 380000, 10000 and 10000 V.
            .PtConfiguration.NominalPower = 10 * 1000 * 1000
            .PtConfiguration.PrimaryVoltage = 380 * 1000
            .PtConfiguration.SecondaryVoltage = 10 * 1000
            .PtConfiguration.TertiaryVoltage = 10 * 1000
            ' A Y primary with d secondary and d tertiary, both at group number 11.
            .PtConfiguration.VectorGroup.Primary = Combos.GROUP_PRIMARY_.Y_
            .PtConfiguration.VectorGroup.Secondary = Combos.GROUP_SECONDARY_.d_
            .PtConfiguration.VectorGroup.NumberSecondary = structures.GROUP_NUMBER_._11_
            .PtConfiguration.VectorGroup.Tertiary = Combos.GROUP_TERTIARY_.d_
            .PtConfiguration.VectorGroup.NumberTertiary = structures.GROUP_NUMBER_._11_
            .ZeroSeqPrim = 10
            .ZeroSeqSec = 10
            .ZeroSeqTert = 10
            .WLoss1ph = 10
            .WLoss3ph = 10
            .Zpu1ph = 5
            .Zpu3ph = 5
            ' Each of the six insulation pairs gets 200 pF (200 * 1.0E-12 F) and a dissipation
            ' factor of 50 * 1.0E-06, which is 0.005 %.
            .CnHvGnd = 200 * 1.0E-12
            .CnHvLv = 200 * 1.0E-12
            .CnHvT = 200 * 1.0E-12
            .CnLvGnd = 200 * 1.0E-12
            .CnLvT = 200 * 1.0E-12
            .CnTGnd = 200 * 1.0E-12
            .TDnHvGnd = 50 * 1.0E-06
            .TDnHvLv = 50 * 1.0E-06
            .TDnHvT = 50 * 1.0E-06
            .TDnLvGnd = 50 * 1.0E-06
            .TDnLvT = 50 * 1.0E-06
            .TDnTGnd = 50 * 1.0E-06

            .Tolerances.ChkAll = True
            .Tolerances.ChkRatio = True
            .Tolerances.ChkResistance = True
            .Tolerances.ChkCapacitance = True
            .Tolerances.ChkDF = True
            ' The ratio tolerance is 1 % and the resistance tolerance 5 %, with capacitance and DF
            ' tolerances matching the other headers.
            .Tolerances.TolRatio = 1 ' %
            .Tolerances.TolResistance = 5 ' %
            .Tolerances.TolCapacitance = 10 ' %
            .Tolerances.TolDF = 1

            ' OLTC / DETC
            .OLTCpresent = True
            ' The OLTC sits on the HV side with a switch time of 2 and blank identification.
            .OLTCside = structures.PT_WINDING_SIDE.HV_
            .OLTCSerialNUmber = String.Empty
            .OLTCManufacturer = String.Empty
            .OLTCModel = String.Empty
            .OLTCSwitchTime = 2
            ' ReDim (2) gives three taps built from the primary voltage, which must already be set
            ' above.
            ReDim .OLTCtaps(2)
            .OLTCtaps(0).Number = 1
            ' Tap 1 is 380000 * 1.05 = 399000 V, tap 2 the nominal 380000 V, and tap 3 380000 *
            ' 0.95 = 361000 V.
            .OLTCtaps(0).Voltage = .PtConfiguration.PrimaryVoltage * 1.05
            .OLTCtaps(1).Number = 2
            .OLTCtaps(1).Voltage = .PtConfiguration.PrimaryVoltage
            .OLTCtaps(2).Number = 3
            .OLTCtaps(2).Voltage = .PtConfiguration.PrimaryVoltage * 0.95

            ' No DETC is present and its tap array is Nothing, so no DETC taps exist by default.
            .DETCpresent = False
            .DETCside = structures.PT_WINDING_SIDE.HV_
            .DETCSerialNUmber = String.Empty
            .DETCManufacturer = String.Empty
            .DETCModel = String.Empty
            .DETCSwitchTime = 5
            .DETCtaps = Nothing

            .OilBDV = String.Empty
            ' Oil defaults to 200 pF and 4 * 1.0E-03, with empty BDV and type text.
            .OilCn = 200 * 1.0E-12
            .OilTdn = 4 * 1.0E-03
            .OilType = String.Empty

            ' Five parallel arrays with bounds 0 to 11 give twelve bushing entries. The loop below
            ' must use the same bound.
            ReDim .BushSN(11)
            ReDim .BushC1n(11)
            ReDim .BushC2n(11)
            ReDim .BushTd1n(11)
            ReDim .BushTd2n(11)

            ' Every bushing gets an empty serial number, 200 pF for both C1 and C2, and a
            ' dissipation factor of 0.004 for both.
            For i As Integer = 0 To 11
                .BushSN(i) = String.Empty
                .BushC1n(i) = 200 * 1.0E-12
                .BushC2n(i) = 200 * 1.0E-12
                .BushTd1n(i) = 4 * 1.0E-03
                .BushTd2n(i) = 4 * 1.0E-03
            Next
        End With
    End Sub

    ' 04/08/2016
    Private Sub InitDefaultInputLimits()
        '10V Input
        ranges.def_inputs._10VInput.max = 10
        ' For each input, noise threshold is below signal threshold, which is below max. For the
        ' 10 V input that is 0.001, 0.005 and 10.
        ranges.def_inputs._10VInput.noiseThreshold = 0.001
        ranges.def_inputs._10VInput.signalThreshold = 0.005
        '10A Input
        ranges.def_inputs._10AInput.max = 10
        ' The 10 A input uses a lower noise threshold (0.0001) than the 10 V input, with the same
        ' 0.005 signal threshold.
        ranges.def_inputs._10AInput.noiseThreshold = 0.0001
        ranges.def_inputs._10AInput.signalThreshold = 0.005
        '3V Input
        ranges.def_inputs._3VInput.max = 3
        ' The 3 V input has the same thresholds as the 10 A input, with max 3.
        ranges.def_inputs._3VInput.noiseThreshold = 0.0001
        ranges.def_inputs._3VInput.signalThreshold = 0.005
        '300V Input
        ranges.def_inputs._300VInput.max = 300
        ' The 300 V input has both thresholds ten times higher, 0.001 and 0.05.
        ranges.def_inputs._300VInput.noiseThreshold = 0.001
        ranges.def_inputs._300VInput.signalThreshold = 0.05
    End Sub

    ''' <summary>
    ''' Sets each quantity's min, max and precision, plus three step sizes (fine, medium and large,
    ''' each ten times the previous in most groups).
    ''' </summary>
    Private Sub InitDefaultSteps()

        With def_STEPS
            'Angle
            .Angle.stepfine = 0.1
            .Angle.stepmedium = 1
            .Angle.steplarge = 10
            ' Angle runs from 0 to 360 with steps of 0.1, 1 and 10.
            .Angle.min = 0
            .Angle.max = 360
            .Angle.precision = 1
            'Frequency
            .Frequency.stepfine = 0.01
            .Frequency.stepmedium = 0.1
            .Frequency.steplarge = 1
            ' Frequency runs from 15 to 500. This covers the tan delta sweep frequencies (15 to
            ' 400 Hz) set in InitDefaultTanDeltaAuto.
            .Frequency.min = 15
            .Frequency.max = 500
            .Frequency.precision = 1
            'Time
            .Time.min = 0
            ' Time runs from 0 to 10000 with precision 3.
            .Time.max = 10000
            .Time.precision = 3
            .Time.stepfine = 0.1
            .Time.stepmedium = 1
            .Time.steplarge = 10
            'Temperature
            .Temperature.min = -40
            ' Temperature runs from -40 up to 100.
            .Temperature.max = 100
            .Temperature.precision = 1
            .Temperature.stepfine = 0.1
            .Temperature.stepmedium = 1
            .Temperature.steplarge = 10
            'Resistance
            .Resistance.min = 0
            .Resistance.max = 10000
            .Resistance.precision = 3
            .Resistance.stepfine = 0.1
            .Resistance.stepmedium = 1
            .Resistance.steplarge = 10
            'High IAC
            .HighIAC.stepfine = 0.1
            .HighIAC.stepmedium = 1
            .HighIAC.steplarge = 10
            ' High AC current runs from 0 to 800, matching the AC_800A_ output used by the CT
            ' ratio and polarity defaults.
            .HighIAC.min = 0
            .HighIAC.max = 800
            .HighIAC.precision = 1
            'High IDC
            .HighIDC.stepfine = 0.1
            .HighIDC.stepmedium = 1
            .HighIDC.steplarge = 10
            ' High DC current starts at 6, where the low DC current range ends, and goes up to
            ' 400, matching the DC_400A_ output.
            .HighIDC.min = 6
            .HighIDC.max = 400
            .HighIDC.precision = 1
            'High VAC
            .HighVAC.stepfine = 0.1
            .HighVAC.stepmedium = 1
            .HighVAC.steplarge = 10
            .HighVAC.min = 0
            .HighVAC.max = 2000
            .HighVAC.precision = 1
            'Low IAC
            .LowIAC.min = 0
            ' Low AC and DC currents both run from 0 to 6 with finer steps (0.01, 0.1 and 1) and
            ' precision 3.
            .LowIAC.max = 6
            .LowIAC.precision = 3
            .LowIAC.stepfine = 0.01
            .LowIAC.stepmedium = 0.1
            .LowIAC.steplarge = 1
            'Low IDC
            .LowIDC.min = 0
            .LowIDC.max = 6
            .LowIDC.precision = 3
            .LowIDC.stepfine = 0.01
            .LowIDC.stepmedium = 0.1
            .LowIDC.steplarge = 1
            'Low VAC140
            .LowVAC140.min = 0
            ' Low AC voltage has two ranges, 0 to 140 and 0 to 70, matching the AC_140V_ and
            ' AC_70V_ outputs.
            .LowVAC140.max = 140
            .LowVAC140.precision = 1
            .LowVAC140.stepfine = 0.1
            .LowVAC140.stepmedium = 1
            .LowVAC140.steplarge = 10
            'Low VAC70
            .LowVAC70.min = 0
            .LowVAC70.max = 70
            .LowVAC70.precision = 1
            .LowVAC70.stepfine = 0.1
            .LowVAC70.stepmedium = 1
            .LowVAC70.steplarge = 10
            'Low VDC
            .LowVDC.min = 0
            .LowVDC.max = 10
            .LowVDC.precision = 3
            .LowVDC.stepfine = 0.01
            .LowVDC.stepmedium = 0.1
            .LowVDC.steplarge = 1
            'Power factor
            .PowerFactor.min = 0
            .PowerFactor.max = 1
            .PowerFactor.precision = 3
            ' Power factor runs from 0 to 1 with steps of 0.001, 0.01 and 0.1. The medium step is
            ' assigned after the large one here, which has no effect on the result.
            .PowerFactor.stepfine = 0.001
            .PowerFactor.steplarge = 0.1
            .PowerFactor.stepmedium = 0.01
            'Burden
            .Burden.min = 0
            ' Burden allows values up to 10000000.
            .Burden.max = 10000000
            .Burden.precision = 3
            .Burden.stepfine = 0.1
            .Burden.stepmedium = 1
            .Burden.steplarge = 10
            'High Vac TanDelta
            .HighVACTanDelta.stepfine = 0.1
            .HighVACTanDelta.stepmedium = 1
            .HighVACTanDelta.steplarge = 10
            .HighVACTanDelta.min = 0
            ' Tan delta high voltage runs from 0 to 12000, the top step of the default voltage
            ' sweep.
            .HighVACTanDelta.max = 12000
            .HighVACTanDelta.precision = 1
            'Capacitance
            .Capacitance.stepfine = 0.1
            .Capacitance.stepmedium = 1
            .Capacitance.steplarge = 10
            ' Capacitance and dissipation factor both run from 0 to 10, with precision 4 and 3.
            .Capacitance.min = 0
            .Capacitance.max = 10
            .Capacitance.precision = 4
            'Dissipation factor
            .DissipationFactor.stepfine = 0.1
            .DissipationFactor.stepmedium = 1
            .DissipationFactor.steplarge = 10
            .DissipationFactor.min = 0
            .DissipationFactor.max = 10
            .DissipationFactor.precision = 3
            'High Iac Tan Delta
            .BoosterIAC.stepfine = 0.1
            .BoosterIAC.stepmedium = 1
            .BoosterIAC.steplarge = 10
            ' Booster AC current runs from 100 to 3000, a range that starts well above the other
            ' current groups.
            .BoosterIAC.min = 100
            .BoosterIAC.max = 3000
            .BoosterIAC.precision = 1
        End With

    End Sub

End Module
End Namespace

' Holds the program-wide preferences state: the ini path built from the startup folder and
' STSPRO.ini, the single IniInterface instance, the EnvironmentPreferences structure it fills, and
' the logo image. OpenIniFile creates the interface, loads the file, then loads the logo.
' SaveIniFile reuses that instance, so it must run after OpenIniFile has set g_IniInterface.
Imports STSPrint
Imports System.Drawing
Imports System.IO

Namespace STSPrint
Public Module IniMngr
    Public Const _INIFILENAME As String = "STSPRO.ini"
    Public g_IniFilePath As String
    Public g_IniInterface As IniInterface
    Public g_EnvironmentPref As STSPrint.IniMngr.EnvironmentPreferences
    Public g_LogoImage As Image

    ''' <summary>
    ''' The values are 0, 1 and 2 in order and are stored as integers under the ConnectionType key.
    ''' </summary>
    Public Enum CONNECTION_TYPE
        ETHERNET
        FTDI
        FTP
    End Enum

    ''' <summary>
    ''' IniInterface.OpenIni fills the module field g_EnvironmentPref field by field, and SaveIni
    ''' reads it back from that same field.
    ''' </summary>
    Public Structure EnvironmentPreferences
        'VARIABILI CARICATE CON I VALORI DEL FILE DI INI
        Public Language As CommonEnums.LANGUAGES
        Public IconsType As MD_STSPRO.ICONS_TYPE

        '2017.03.29: CUSTOM AND PLUGIN
        Public PrintLogoPath As String
        Public PrintShowNotes As Boolean
        Public PrintDateTimeOfTest As Boolean
        Public PrintExcitationPoints As Boolean
        Public PrintWindingAutoCharts As Boolean

        Public DefaultRptFile As Integer
        Public HeaderSubstation As String
        Public HeaderFeeder As String
        Public HeaderLocation As String
        Public HeaderManufacturer As String
        Public HeaderModel As String
        Public HeaderSerialNumber As String
        Public HeaderOperator As String
        Public HeaderInstrumentSN As String
        Public DebugMode As Boolean

        '2018.03.31
        Public FileResultOpenPath As String 'Ultimo percorso della cartella da cui sono stati aperti dei file di risultato
        Public FileResultSavePath As String 'Ultimo percorso della cartella in cui sono stati salvati dei file di risultato

        'Connection and communication
        Public ConnectionType As CONNECTION_TYPE
        Public ConnTCPIPAddress As String
        Public ConnTCPPortNumber As Integer
        Public ConnTCPPortRemoteControl As Integer

        'Software options
        Public HW_STSModel As CommonEnums.STSMODEL
        Public HW_TdOption As Boolean
        Public HW_STCSOption As Boolean
        Public HW_BUXOption As Boolean
        Public SW_PhaseNotation As CommonEnums.SWINFO_PHASE_NOTATION
        Public SW_PFNaming As CommonEnums.SWINFO_PF_NAMING
        Public SW_PFValue As CommonEnums.SWINFO_PF_VALUE
        Public SW_LineFrequency As CommonEnums.SWINFO_LINEFREQ

        Public DIAG_V_Voltage As Integer
        Public HW_ExtBUXType As CommonEnums.RANGE_OUTPUTS
    End Structure

    Public Function OpenIniFile() As Boolean
        Try
            g_IniFilePath = Application.StartupPath + "\" + IniMngr._INIFILENAME
            g_IniInterface = New IniInterface
            g_IniInterface.IniPathFile = g_IniFilePath
            ' OpenIni shows its own message on a read error, so that case produces two messages; a
            ' missing file still counts as success.
            If g_IniInterface.OpenIni = False Then
                MessageBox.Show("Error opening ini file:" + g_IniFilePath, "PADS", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            Else

                ' The logo path comes from the preferences just loaded, and a missing file leaves
                ' g_LogoImage as it was. Image.FromFile keeps the file open until the image is
                ' disposed.
                If File.Exists(g_EnvironmentPref.PrintLogoPath) = True Then g_LogoImage = Image.FromFile(g_EnvironmentPref.PrintLogoPath)
                Return True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Source & " " & ex.Message, "PADS", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    Public Function SaveIniFile() As Boolean
        Try
            ' The Boolean from SaveIni is discarded. True here means only that no exception
            ' escaped; write errors are reported by SaveIni's own message.
            g_IniInterface.SaveIni()
            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Source & " " & ex.Message, "PADS", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End Try
    End Function
End Module
End Namespace

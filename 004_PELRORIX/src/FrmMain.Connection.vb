' Handles connecting to the instrument and disconnecting from it, and resolves help-image paths by
' language. TCConnect acts as a toggle. With no instrument connected it asks the user to confirm,
' waits out a pause after an earlier TCP disconnect, and retries until it succeeds or the user
' declines. With an instrument connected it disconnects and releases remote control.
' TCRemoteControl, TCConnect and FormatFileNameAndDateTime each push their name onto gcNomProc on
' entry and pop it at Exit_Proc, with errors routed through GestError, so every path must leave
' through Exit_Proc to keep that stack balanced.
Option Explicit On 
Option Strict On

Imports DPFormLibrary '2011.02.07
Imports Ext_Controls

Imports STSPrint
Imports System.IO
Imports System.IO.FileSystemInfo
Imports NPOI.HSSF.Model
Imports System.Xml.Serialization
Imports Resco
Imports ICSharpCode.SharpZipLib.Zip
Imports System.Linq
Imports System.Security.Cryptography
Imports System.Data.SqlClient
Imports System.Text
Imports OxyPlot
Imports OxyPlot.Axes
Imports OxyPlot.Series
Imports CustomChart

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region "Control Panel"
    Private WithEvents naviGroup4 As DPNavigationBar.NaviGroup
    Private WithEvents NavigationType As DPNavigationBar.NaviBar

#End Region

#Region "Variables"


#End Region

    ''' <summary>
    ''' Protocol client exposed read-only through TCPProtocol, used below to check communication,
    ''' connect to the device and switch remote control on or off.
    ''' </summary>
    Private WithEvents m_Protocol As ClientManager

    Public ReadOnly Property PT_FormIsClosing() As Boolean
        Get
            Return m_FormIsClosing
        End Get
    End Property

    Public ReadOnly Property TCPProtocol() As ClientManager
        Get
            Return m_Protocol
        End Get
    End Property

    ''' <summary>
    ''' TCConnect requests remote control only while this is False, and clears it after releasing
    ''' remote control on disconnect.
    ''' </summary>
    Public Property RemoteControl As Boolean

    Public Property CloseMDIChildrenWithoutAsk As Boolean

    Public Property Translations() As LanguagesManager
        Get
            Return _translations
        End Get
        Set(ByVal value As LanguagesManager)
            _translations = value
        End Set
    End Property

    ''' <summary>
    ''' Default indexed property, so callers can index the form directly by file name. It builds
    ''' HELP_IMAGES_FOLDER\culture\file from the environment language, and languages not listed keep
    ''' en-US. If that file is missing, the en-US path is returned without checking that it exists.
    ''' For example, Italian with "step1.png" gives ...\it-IT\step1.png, or ...\en-US\step1.png when
    ''' the Italian copy is absent.
    ''' </summary>
    Public Default ReadOnly Property GetHelpImageFullPath(ByVal imageFilename As String) As String
        Get
            ' A null or empty name returns an empty string rather than a folder path.
            If String.IsNullOrEmpty(imageFilename) Then
                Return String.Empty
            End If

            Dim helpImagePath As String = Constants.HELP_IMAGES_FOLDER
            Dim cultureName As String = "en-US"

            Select Case IniMngr.g_EnvironmentPref.Language
                Case CommonEnums.LANGUAGES.ENGLISH
                    cultureName = "en-US"
                Case CommonEnums.LANGUAGES.ITALIAN
                    cultureName = "it-IT"
                Case CommonEnums.LANGUAGES.GERMAN
                    cultureName = "de-DE"
                Case CommonEnums.LANGUAGES.FRENCH
                    cultureName = "fr-FR"
                Case CommonEnums.LANGUAGES.SPANISH
                    cultureName = "es-ES"
                Case CommonEnums.LANGUAGES.RUSSIAN
                    cultureName = "ru-RU"
                Case CommonEnums.LANGUAGES.CHINESE
                    cultureName = "zh-CN"
                Case CommonEnums.LANGUAGES.CHINESETRAD
                    cultureName = "zh-HK"
                Case CommonEnums.LANGUAGES.PORTUGUESE
                    cultureName = "pr-PR"
                Case CommonEnums.LANGUAGES.POLISH
                    cultureName = "pl-PL"
                Case CommonEnums.LANGUAGES.BRAZILIAN
                    cultureName = "pt-BR"
                Case CommonEnums.LANGUAGES.TURKISH
                    cultureName = "tr-TR"
                Case CommonEnums.LANGUAGES.KOREAN
                    cultureName = "ko-KR"
                Case CommonEnums.LANGUAGES.BULGARIAN
                    cultureName = "bg-BG"
                Case CommonEnums.LANGUAGES.CROATIAN
                    cultureName = "hr-HR"
            End Select

            helpImagePath = Path.Combine(helpImagePath, cultureName, imageFilename)
            If Not File.Exists(helpImagePath) Then
                helpImagePath = Path.Combine(Constants.HELP_IMAGES_FOLDER, "en-US", imageFilename)
            End If

            Return helpImagePath
        End Get
    End Property

    Private Sub TCRemoteControl(ByVal Active As Boolean)
        gcNomProc.Add("FrmMain:TCRemoteControl", Nothing, Nothing, Nothing)
        On Error GoTo Error_Trap

        ' VB And does not short-circuit, so CheckComunication runs even when Active is False;
        ' reconnecting happens only when activating while communication is down.
        If Not m_Protocol.CheckComunication() And Active Then
            m_Protocol.ConnectToDevice(True)
        End If

        m_IsTicking = False
        SetFormLayout()

        GoTo Exit_Proc

Error_Trap:
        nGestError = GestError(False)
        ' GestError's answer picks the recovery: 1 re-executes the failing statement, 2 continues
        ' after it, and 0 falls through to Exit_Proc so the gcNomProc entry is still removed.
        Select Case nGestError
            Case 1 : Resume      'Interrompi
            Case 2 : Resume Next 'Ignora
            Case 0
        End Select
        '--------------------------------
Exit_Proc:
        ' Pops the name pushed on entry, reached both on success and after error handling.
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    Private Sub TCConnect()
        gcNomProc.Add("FrmMain:TCConnect", Nothing, Nothing, Nothing)
        On Error GoTo Error_Trap

        Dim WaitingTime As Integer = 10           'seconds

        ' Toggle: this branch connects, and the Else branch disconnects.
        If Not Instrument.Connected Then
            Dim MySTR = String.Format("{0}{1}{2}", Translations.GetString("messageBox(29)", ""), Environment.NewLine, Translations.GetString("messageBox(30)", ""))
            If MessageBox.Show(MySTR, "PADS", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
                SetFormLayout()
                GoTo Exit_Proc
            End If

            ' After at least one earlier Ethernet connection, blocks until 30000 ms have passed
            ' since the last TCP disconnect, advancing the bar once per second and wrapping it at
            ' WaitingTime. For example, a disconnect 12 s ago gives about 18 one-second waits,
            ' with the bar showing 1 to 9, then 0, then counting up again.
            If Instrument.ConnProperties.TCPConnCount > 0 Then
                sbLbl1.Text = Translations.GetString("ProtocolMessages(0)", sbLbl1.Text)
                sbPgrBar1.Value = 0
                sbPgrBar1.Maximum = WaitingTime
                sbPgrBar1.Visible = True
                While System.Environment.TickCount - Instrument.ConnProperties.TCPLastDisconnectTickCount < 30000
                    sbPgrBar1.Value += 1
                    If sbPgrBar1.Value = sbPgrBar1.Maximum Then
                        sbPgrBar1.Value = 0
                    End If
                    GenerateDelay(1000, True)
                End While
                sbPgrBar1.Visible = False
            End If

            sbLbl1.Text = Translations.GetString("ProtocolMessages(1)", "")

            ' Retries until the instrument connects or the user answers No; each pass calls
            ' InstrumentConnect and then ConnectToDevice.
            While True
                InstrumentConnect()

                m_Protocol.ConnectToDevice(True)

                If Instrument.Connected = False Then
                    ' Index 0 is the newline, so each of the five messages ends with a line break;
                    ' the non-FTDI hint and a closing line are appended after them.
                    MySTR = String.Format("{1}{0}{2}{0}{3}{0}{4}{0}{5}{0}",
                                          Environment.NewLine,
                                          Translations.GetString("ProtocolMessages(2)", ""),
                                          Translations.GetString("ProtocolMessages(3)", ""),
                                          Translations.GetString("ProtocolMessages(4)", ""),
                                          Translations.GetString("ProtocolMessages(5)", ""),
                                          Translations.GetString("ProtocolMessages(6)", ""))

                    If MDConnection.Instrument.ConnProperties.ConnectionType <> CONNECTION_TYPE.FTDI Then
                        MySTR &= Translations.GetString("ProtocolMessages(7)", "")
                    End If

                    MySTR &= Translations.GetString("ProtocolMessages(8)", "")


                    ' Yes loops for another attempt; No leaves Connected False and ends the loop.
                    If MessageBox.Show(MySTR, "PADS", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
                        Instrument.Connected = False
                        Exit While
                    End If
                ElseIf m_Protocol.CheckComunication Then
                    If Not RemoteControl Then
                        m_Protocol.RemoteControl(True)
                        btnTstripConnect.Enabled = False
                    End If
                    Exit While
                Else
                    Exit While
                End If
            End While
            ' Only Ethernet connections are counted, and a nonzero count is what arms the
            ' 30-second wait on the next connect.
            If Instrument.Connected AndAlso Instrument.ConnProperties.ConnectionType = CONNECTION_TYPE.ETHERNET Then Instrument.ConnProperties.TCPConnCount += 1
        Else
            InstrumentDisconnect()
            ' Remote control is released only while communication still works and it is currently
            ' held.
            If m_Protocol.CheckComunication Then
                If RemoteControl Then
                    m_Protocol.RemoteControl(False)
                    RemoteControl = False
                    btnTstripConnect.Enabled = False
                End If
            End If
        End If
        m_IsTicking = False
        SetFormLayout()

        GoTo Exit_Proc

Error_Trap:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1 : Resume      'Interrompi
            Case 2 : Resume Next 'Ignora
            Case 0
        End Select
        '--------------------------------
Exit_Proc:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    ''' <summary>
    ''' Splits an .sts file name of the form "name yyyyMMddHHmmss.sts" in place: MyName keeps the
    ''' text before the last space ahead of ".sts", and MyDate receives the timestamp as short date
    ''' plus long time. Returns False for null, empty, or a name without ".sts" past index 0. MyDate
    ''' is left unchanged when no valid timestamp is found.
    ''' </summary>
    Private Function FormatFileNameAndDateTime(ByRef MyName As String, ByRef MyDate As String) As Boolean
        gcNomProc.Add("FrmMain:FormatFileNameAndDateTime", Nothing, Nothing, Nothing)
        On Error GoTo Error_Trap

        Dim n1 As Integer, n2 As Integer

        FormatFileNameAndDateTime = False

        If MyName Is Nothing Then GoTo Exit_Proc
        If MyName.Length < 1 Then GoTo Exit_Proc

        n2 = MyName.LastIndexOf(".sts")
        If n2 <= 0 Then GoTo Exit_Proc

        ' Searches backward from just before the extension, giving -1 when there is no space.
        n1 = MyName.LastIndexOf(" ", n2 - 1)

        ' Needs at least 14 characters between the space and the extension. For "Test
        ' 20110207143005.sts", n1 = 4 and n2 = 19, so the year is "2011", the month "02", the day
        ' "07" and the time 14:30:05, and MyName becomes "Test".
        If n2 - n1 > 14 Then
            Dim MyY As String = MyName.Substring(n1 + 1, 4)
            Dim MyMnt As String = MyName.Substring(n1 + 5, 2)
            Dim MyD As String = MyName.Substring(n1 + 7, 2)
            Dim MyH As String = MyName.Substring(n1 + 9, 2)
            Dim MyM As String = MyName.Substring(n1 + 11, 2)
            Dim MyS As String = MyName.Substring(n1 + 13, 2)

            ' The parts are converted with CInt and the Date constructor only after IsValidDate
            ' accepts all six.
            If IsValidDate(MyY, MyMnt, MyD, MyH, MyM, MyS) Then
                Dim lastDate As New Date(CInt(MyY), CInt(MyMnt), CInt(MyD), CInt(MyH), CInt(MyM), CInt(MyS))
                MyDate = Format(lastDate, "Short date")
                MyDate &= " " & Format(lastDate, "Long time")
            End If
        End If

        ' With no space (n1 = -1) or a space at index 0, the name is cut at the extension instead.
        ' So "20110207143005.sts" yields both a date and the bare timestamp as the name.
        If n1 > 0 Then
            MyName = MyName.Substring(0, n1)
        ElseIf n2 > 0 Then
            MyName = MyName.Substring(0, n2)
        Else
            GoTo Exit_Proc
        End If


        FormatFileNameAndDateTime = True

        GoTo Exit_Proc

Error_Trap:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1 : Resume      'Interrompi
            Case 2 : Resume Next 'Ignora
            Case 0
        End Select
        '--------------------------------
Exit_Proc:
        ' Pops the name pushed on entry, on both the success and the error path.
        gcNomProc.Remove(gcNomProc.Count)
    End Function

End Class

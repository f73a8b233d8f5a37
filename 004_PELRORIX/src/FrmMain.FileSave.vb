' Handles the main window's file and help commands: it loads '.sts' result files into read-only
' result windows, saves the active result window to its own path or a chosen one, shows modal
' dialogs, and refreshes the connection and Tan Delta indicators. Most methods push their name on
' Utilities.gcNomProc on entry and pop it at ExitProc. On Error sends failures to
' Utilities.GestError, whose return value picks retry (1), skip to the next statement (2) or leave
' (0). FileSave hands over to FileSaveAs when the active window has no path. Both update the
' window's path, file type and unsaved flag only after SaveToXML succeeds.
Option Compare Text

Partial Public Class FrmMain
   Inherits System.Windows.Forms.Form

   ''' <summary>Carga ficheros '.sts'.</summary>
   Public Sub LoadFileSTS(ByVal arrFiles() As String)
      Dim sFileName As String
      Dim frmHTD As FrmResult
      Dim myDatabase As STSPrint.MDDatabase.structDatabase = New STSPrint.MDDatabase.structDatabase()
      Dim sErrMsg As String = ""
      ' Visits every index of arrFiles. For an empty array, GetUpperBound is below GetLowerBound,
      ' so no file is processed and only plantSTB.PropertyFileName is cleared.
      For i = arrFiles.GetLowerBound(0) To arrFiles.GetUpperBound(0)

         ' Only the first file's folder is stored as the next open location, so picking several
         ' files from one folder stores that folder once.
         If i = arrFiles.GetLowerBound(0) Then
            IniMngr.g_EnvironmentPref.FileResultOpenPath = Utilities.GetFilePath(arrFiles(i))
         End If
         sFileName = GetFileName(arrFiles(i))
         ' The load result picks the branch. Only NO_ERROR opens a window, and the three failure
         ' codes below each build a message that is shown after the Select.
         Dim errLoadFile As ErrorEnums.LOAD_ERRORS = MDDatabase.LoadFromXMLFile(arrFiles(i), myDatabase)
         Select Case errLoadFile
            Case ErrorEnums.LOAD_ERRORS.NO_ERROR
               ' A NOT_VALID result type leaves the whole sub, not just this file. The remaining
               ' files are not loaded, no message is shown and plantSTB.PropertyFileName is not
               ' reset.
               Select Case MD_STSPRO.GetResultType(myDatabase)
                  Case MD_STSPRO.RESULT_TYPE.NOT_VALID
                     Exit Sub
               End Select

               Dim messageErrorCheckToolset As String = String.Empty
               ' The file's model is checked against g_fMain.instrumentModel, but the message
               ' shows the configured HW_STSModel next to the file's model. A mismatch ends the
               ' whole loop, like the invalid-result case.
               If myDatabase.HwInfo.HW_Model <> MDGlobal.g_fMain.instrumentModel Then
                  messageErrorCheckToolset = String.Format(MDMessages.Messages(452), Environment.NewLine, _
                                                   MD_STSPRO.GetToolsetDesc(IniMngr.g_EnvironmentPref.HW_STSModel), _
                                                   MD_STSPRO.GetToolsetDesc(myDatabase.HwInfo.HW_Model))
                  MessageBox.Show(messageErrorCheckToolset, "PADS", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                  'ADDED-20090414

                  myDatabase = New STSPrint.MDDatabase.structDatabase()

                  ' Leaves the sub after discarding the loaded data, so later files in arrFiles
                  ' are never tried.
                  Exit Sub
               End If

               ' A file with no external range output (OFF_) is accepted whatever is configured.
               ' Otherwise its HW_ExtBUXType must match the configured one.
               If (myDatabase.HwInfo.HW_ExtBUXType <> STSPrint.CommonEnums.RANGE_OUTPUTS.OFF_) And (myDatabase.HwInfo.HW_ExtBUXType <> IniMngr.g_EnvironmentPref.HW_ExtBUXType) Then
                  ' Message 527 receives a newline, the configured range output description and
                  ' the file's description, both produced for PT_MANUAL_MEASURE with 1 as the last
                  ' argument.
                  messageErrorCheckToolset = String.Format(MDMessages.Messages(527), Environment.NewLine, _
                                 MD_STSPRO.GetRangeOutputDesc(IniMngr.g_EnvironmentPref.HW_ExtBUXType, structures.MODULE_ID.PT_MANUAL_MEASURE, 1), _
                                 MD_STSPRO.GetRangeOutputDesc(myDatabase.HwInfo.HW_ExtBUXType, structures.MODULE_ID.PT_MANUAL_MEASURE, 1))
                  MessageBox.Show(messageErrorCheckToolset, "PADS", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                  'ADDED-20090414

                  myDatabase = New STSPrint.MDDatabase.structDatabase()
                  Exit Sub
               End If
               ' These two key steps run on the database before it is handed to the result window,
               ' and only for files that passed both hardware checks.
               myDatabase.FixZeroOrdinalKey()
               myDatabase.ResetOrdinalKey()
               frmHTD = New FrmResult
               With frmHTD
                  .TestType = GetTestTypeFromDB(myDatabase)
                  ' Files opened from disk are marked read-only twice, on the window and in the
                  ' database header.
                  .PT_ReadOnly = True
                  myDatabase.FileHeader.ReadOnly_ = True
                  .PT_MyDatabase = myDatabase
                  .PT_FileType = FrmResult.FILE_TYPE.OPEN_
                  .PT_FilePath = arrFiles(i)
                  ' Each file gets its own maximized MDI child of this form, so selecting three
                  ' valid files opens three windows.
                  .MdiParent = Me
                  .WindowState = FormWindowState.Maximized
                  .Show()
               End With
               ' The navigation bar ends up matching the test type of the last file opened.
               UpdateNavigationBarItemsByTestType(frmHTD.TestType)

               ' Clearing sErrMsg here stops a message from an earlier failed file from being
               ' shown again after a success.
               sErrMsg = ""
            Case ErrorEnums.LOAD_ERRORS.NOT_VALID_FORMAT
               ' The error text is ProtocolMessages(11), the full path, a period and a newline,
               ' followed by the reason message: 12 for NOT_VALID_FORMAT, 13 for FILE_NOT_EXISTS
               ' and 14 for ERROR_DESERIALIZING.
               sErrMsg = String.Format("{0}{1}.{2}{3}", Translations.GetString("ProtocolMessages(11)", ""), arrFiles(i), System.Environment.NewLine, _
                                                        Translations.GetString("ProtocolMessages(12)", ""))
            Case ErrorEnums.LOAD_ERRORS.FILE_NOT_EXISTS
               sErrMsg = String.Format("{0}{1}.{2}{3}", Translations.GetString("ProtocolMessages(11)", ""), arrFiles(i), System.Environment.NewLine, _
                                                        Translations.GetString("ProtocolMessages(13)", ""))
            Case ErrorEnums.LOAD_ERRORS.ERROR_DESERIALIZING
               sErrMsg = String.Format("{0}{1}.{2}{3}", Translations.GetString("ProtocolMessages(11)", ""), arrFiles(i), System.Environment.NewLine, _
                                                        Translations.GetString("ProtocolMessages(14)", ""))
         End Select

         ' Failures are reported one file at a time, and the loop goes on with the next file.
         If sErrMsg <> "" Then
            MessageBox.Show(sErrMsg, "PADS", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
         End If
      Next 'i

      plantSTB.PropertyFileName = Nothing
   End Sub
   ''' <summary>Graba fichero '.sts', si no existe lo crea.</summary>

   Private Sub FileSave()
      ' Pushes the procedure name. Every exit path must reach ExitProc so that the matching pop
      ' runs.
      Utilities.gcNomProc.Add("FrmMain:FileSave")
      On Error GoTo MsgError
      Dim frmHtd As FrmResult
      Dim myDatabase As STSPrint.MDDatabase.structDatabase
      Dim sFilePath As String

      ' MdiChildren.Length is converted to Boolean, so any count other than 0 passes.
      If Me.MdiChildren.Length Then
         If TypeOf Me.ActiveMdiChild Is FrmResult Then

            frmHtd = DirectCast(ActiveMdiChild, FrmResult)

            ' A window whose path is Nothing or empty goes to FileSaveAs, which asks for a name.
            If IsNothing(frmHtd.PT_FilePath) OrElse frmHtd.PT_FilePath = "" Then
               ' save as
               FileSaveAs()
            Else
               ' SaveBeforeSwitch is called first, before PT_MyDatabase and PT_FilePath are read
               ' for the write.
               frmHtd.SaveBeforeSwitch()
               myDatabase = frmHtd.PT_MyDatabase
               sFilePath = frmHtd.PT_FilePath
               ' When the write fails, the updates below are skipped, so the window keeps its
               ' unsaved flag and file type.
               If Not MDDatabase.SaveToXML(sFilePath, myDatabase, False) Then
                  MessageBox.Show(Translations.GetString("ProtocolMessages(22)", ""), "PADS", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                  GoTo ExitProc
               End If
               ' A downloaded result is treated as an opened file once it has been written to
               ' disk.
               If frmHtd.PT_FileType = FrmResult.FILE_TYPE.DOWNLOAD_ Then
                  frmHtd.PT_FileType = FrmResult.FILE_TYPE.OPEN_
               End If
               frmHtd.PT_FilePath = sFilePath
               frmHtd.PT_UnsavedChanges = False
               ' Refreshes the navigation bar now that the save state has changed.
               UpdateNavigationBarItems()
            End If
         End If
      End If
      GoTo ExitProc
MsgError:
      ' GestError decides the recovery. 1 retries the failing statement with Resume, 2 carries on
      ' after it with Resume Next, and 0 falls through to ExitProc.
      Utilities.nGestError = Utilities.GestError(False)
      Select Case Utilities.nGestError
         Case 1
            Resume
         Case 2
            Resume Next
         Case 0
      End Select
ExitProc:
      ' Removes the entry at position Count, which pairs it with the Add made on entry.
      gcNomProc.Remove(Utilities.gcNomProc.Count)
   End Sub
   ''' <summary>Graba fichero '.sts' con un nuevo nombre.</summary>

   Private Sub FileSaveAs()
      Utilities.gcNomProc.Add("FrmMain:FileSaveAs")
      On Error GoTo MsgError
      Dim frmHtd As FrmResult
      Dim myDatabase As STSPrint.MDDatabase.structDatabase
      Dim sdfFileCall As SaveFileDialog
      Dim sFilePath As String

      If Me.MdiChildren.Length Then
         If TypeOf Me.ActiveMdiChild Is FrmResult Then

            frmHtd = DirectCast(ActiveMdiChild, FrmResult)
            ' Uses the same order as FileSave: SaveBeforeSwitch runs before the database is read.
            frmHtd.SaveBeforeSwitch()
            myDatabase = frmHtd.PT_MyDatabase
            sdfFileCall = New SaveFileDialog
            sFilePath = ""

            With sdfFileCall
               ' Save as ..........................................................
               .Title = Me.mnuFileSaveAs.Text '"Save as"
               .Filter = "STS file (*.sts)|*.sts"
               ' The suggested name comes from the database header, not from the window's current
               ' path.
               .FileName = myDatabase.FileHeader.FileName
               .DefaultExt = "sts"
               .OverwritePrompt = True
               ' An empty save-folder preference is replaced by a Results folder under the
               ' application start path, and that value is written back into the preferences.
               If IniMngr.g_EnvironmentPref.FileResultSavePath = "" Then
                  IniMngr.g_EnvironmentPref.FileResultSavePath = Application.StartupPath & "\\Results"
               End If
               .InitialDirectory = IniMngr.g_EnvironmentPref.FileResultSavePath

               ' Cancel exits without changing the window's path, type or unsaved flag.
               If .ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                  GoTo ExitProc
               End If

               sFilePath = .FileName
               ' The extension is added only when '.sts' appears nowhere in the name, ignoring
               ' case. For example, 'run1' becomes 'run1.sts', while 'Run1.STS' is kept as it is.
               If sFilePath.IndexOf(".sts", StringComparison.OrdinalIgnoreCase) = -1 Then
                  sFilePath += ".sts"
               End If

               If Not MDDatabase.SaveToXML(sFilePath, myDatabase, False) Then
                  MessageBox.Show(Translations.GetString("ProtocolMessages(22)", ""), "PADS", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                  GoTo ExitProc
               End If
               If frmHtd.PT_FileType = FrmResult.FILE_TYPE.DOWNLOAD_ Then
                  frmHtd.PT_FileType = FrmResult.FILE_TYPE.OPEN_
               End If
               ' The window takes the new path only after a successful write, so later FileSave
               ' calls write straight to it.
               frmHtd.PT_FilePath = sFilePath
               frmHtd.PT_UnsavedChanges = False
            End With
            UpdateNavigationBarItems()
         End If
      End If
      GoTo ExitProc
MsgError:
      Utilities.nGestError = Utilities.GestError(False)
      Select Case Utilities.nGestError
         Case 1
            Resume
         Case 2
            Resume Next
         Case 0
      End Select
ExitProc:
      ' Pops the name pushed on entry. Both the Cancel and the failed-save exits also pass through
      ' here.
      gcNomProc.Remove(Utilities.gcNomProc.Count)
   End Sub
   ''' <summary>Llama al formulario 'FrmSettings'.</summary>

   Private Sub ShowSettings()
      Utilities.gcNomProc.Add("FrmMain:ShowSettings")
      On Error GoTo MsgError
      Dim frmSettings As FrmSettings

      frmSettings = New FrmSettings
      With frmSettings
         ' Opens the dialog modally with this form as its owner, so the next line runs only after
         ' the dialog closes.
         .ShowDialog(Me)
         ' Dispose is called explicitly because a form shown with ShowDialog is hidden, not
         ' disposed, when it closes.
         .Dispose()
      End With
      frmSettings = Nothing
      GoTo ExitProc
MsgError:
      Utilities.nGestError = Utilities.GestError(False)
      Select Case Utilities.nGestError
         Case 1
            Resume
         Case 2
            Resume Next
         Case 0
      End Select
ExitProc:
      Utilities.gcNomProc.Remove(Utilities.gcNomProc.Count)
   End Sub

   Private Sub HelpOnLine()
      ' Only pushes and pops its name on gcNomProc; nothing else runs between the two.
      Utilities.gcNomProc.Add("FrmMain:HelpOnLine")
      On Error GoTo MsgError
      GoTo ExitProc
MsgError:
      Utilities.nGestError = Utilities.GestError(False)
      Select Case Utilities.nGestError
         Case 1
            Resume
         Case 2
            Resume Next
         Case 0
      End Select
ExitProc:
      Utilities.gcNomProc.Remove(Utilities.gcNomProc.Count)
   End Sub
   ''' <summary>Llamada al formulario 'FrmInstrumentInfo'.</summary>

   Private Sub HelpInstrumentInfo()
      Utilities.gcNomProc.Add("FrmMain:HelpInstrumentInfo")
      On Error GoTo MsgError

      Dim frmInstrumentInfo As FrmInstrumentInfo

      frmInstrumentInfo = New FrmInstrumentInfo
      With frmInstrumentInfo
         ' Uses the same modal-then-Dispose pattern as ShowSettings.
         .ShowDialog(Me)
         .Dispose()
      End With
      frmInstrumentInfo = Nothing
      GoTo ExitProc
MsgError:
      Utilities.nGestError = Utilities.GestError(False)
      Select Case Utilities.nGestError
         Case 1
            Resume
         Case 2
            Resume Next
         Case 0
      End Select
ExitProc:
      Utilities.gcNomProc.Remove(Utilities.gcNomProc.Count)
   End Sub
   ''' <summary>Llamada al formulario 'FrmAbout'.</summary>
   Private Sub HelpAbout()
      Utilities.gcNomProc.Add("FrmMain:HelpAbout")
      On Error GoTo MsgError

      Dim frmAbout As FrmAbout

      frmAbout = New FrmAbout
      With frmAbout
         ' Uses the same modal-then-Dispose pattern as ShowSettings.
         .ShowDialog(Me)
         .Dispose()
      End With
      frmAbout = Nothing
      GoTo ExitProc
MsgError:
      Utilities.nGestError = Utilities.GestError(False)
      Select Case Utilities.nGestError
         Case 1
            Resume
         Case 2
            Resume Next
         Case 0
      End Select
ExitProc:
      Utilities.gcNomProc.Remove(Utilities.gcNomProc.Count)
   End Sub

   Private Sub SetFormLayout()
      Utilities.gcNomProc.Add("FrmMain:SetFormLayout")
      On Error GoTo MsgError

      ' Each connection-dependent control follows MDConnection.Instrument.Connected, which is read
      ' again for each property.
      Me.btnTstripConnect.Checked = MDConnection.Instrument.Connected
      Me.btnTstripResultsDel.Enabled = MDConnection.Instrument.Connected
      Me.btnTstripResultsDwn.Enabled = MDConnection.Instrument.Connected
      Me.btnTstripHeaderUpl.Enabled = MDConnection.Instrument.Connected
      Me.mnuTCHeader.Enabled = MDConnection.Instrument.Connected
      ' The test plans and firmware update menu items are disabled whether or not an instrument is
      ' connected.
      Me.mnuTCTestplans.Enabled = False
      Me.mnuTCResults.Enabled = MDConnection.Instrument.Connected
      Me.mnuTCFirmwareUpd.Enabled = False

      ' The connection timer ticks every 5000 ms (5 s) and runs only while an instrument is
      ' connected.
      Me.tmrConnection.Interval = 5000
      Me.tmrConnection.Enabled = MDConnection.Instrument.Connected
      If MDConnection.Instrument.Connected Then
         Me.mnuTCConnect.Checked = True
         Me.mnuTCConnect.Text = Translations.GetString("ProtocolMessages(25)", "")
         ' When connected, the status label shows DecodeDeviceStatus. When not connected, it shows
         ' ProtocolMessages(26).
         Me.sbLbl1.Text = DecodeDeviceStatus()


         ' Image 0 of imgConnected marks the connected state and image 1 the disconnected state,
         ' on both the toolbar button and the status bar button.
         Me.btnTstripConnect.Image = imgConnected.Images(0)
         Me.btnTstripConnect.ToolTipText = Translations.GetString("ProtocolMessages(25)", "")

         Me.sbBtnConnect.Image = imgConnected.Images(0)
         Me.sbBtnConnect.ToolTipText = Translations.GetString("ProtocolMessages(25)", "")
      Else
         Me.mnuTCConnect.Checked = False
         ' Menu text and tooltips use ProtocolMessages(24) when disconnected and
         ' ProtocolMessages(25) when connected.
         Me.mnuTCConnect.Text = Translations.GetString("ProtocolMessages(24)", "")
         Me.sbLbl1.Text = Translations.GetString("ProtocolMessages(26)", "")


         Me.btnTstripConnect.Image = imgConnected.Images(1)
         Me.btnTstripConnect.ToolTipText = Translations.GetString("ProtocolMessages(24)", "")

         Me.sbBtnConnect.Image = imgConnected.Images(1)
         Me.sbBtnConnect.ToolTipText = Translations.GetString("ProtocolMessages(24)", "")
      End If

      'Update TanDelta reactors images
      SetTanDeltaReactorImages()

      'Update Results Menu Items images
      RefreshResultsState()


      ' The progress bar is hidden at the end of every layout refresh.
      Me.sbPgrBar1.Visible = False
      GoTo ExitProc
MsgError:
      Utilities.nGestError = Utilities.GestError(False)
      Select Case Utilities.nGestError
         Case 1
            Resume
         Case 2
            Resume Next
         Case 0
      End Select
ExitProc:
      Utilities.gcNomProc.Remove(Utilities.gcNomProc.Count)
   End Sub
   Private Sub SetTanDeltaReactorImages()
      Utilities.gcNomProc.Add("FrmMenu:SetTanDeltaReactorImages")

      On Error GoTo cError

      If g_fMain.isTDConnected <> 0 Then
         ' A tdDiagnosticError other than 0 selects the warning images, and 0 (no error) selects
         ' the connected images. An isTDConnected of 0 selects the not-connected set.
         If g_fMain.tdDiagnosticError <> 0 Then
            ' In every state, both navigation items use the TanDelta small images. Only the big
            ' picture boxes get images specific to TanDelta or Reactor.
            NavigationTD.LargeImage = My.Resources.TanDeltaWarning_Small
            NavigationTD.SmallImage = My.Resources.TanDeltaWarning_Small
            NavigationReactor.LargeImage = My.Resources.TanDeltaWarning_Small
            NavigationReactor.SmallImage = My.Resources.TanDeltaWarning_Small
            pbTD.Image = My.Resources.TanDeltaWarning_Big
            pbReactor.Image = My.Resources.ReactorWarning_Big
         Else
            NavigationTD.LargeImage = My.Resources.TanDeltaConnected_Small
            NavigationTD.SmallImage = My.Resources.TanDeltaConnected_Small
            NavigationReactor.LargeImage = My.Resources.TanDeltaConnected_Small
            NavigationReactor.SmallImage = My.Resources.TanDeltaConnected_Small
            pbTD.Image = My.Resources.TanDeltaConnected_Big
            pbReactor.Image = My.Resources.ReactorConnected_Big
         End If
      Else
         NavigationTD.LargeImage = My.Resources.TanDeltaNotConnected_Small
         NavigationTD.SmallImage = My.Resources.TanDeltaNotConnected_Small
         NavigationReactor.LargeImage = My.Resources.TanDeltaNotConnected_Small
         NavigationReactor.SmallImage = My.Resources.TanDeltaNotConnected_Small
         pbTD.Image = My.Resources.TanDeltaNotConnected_Big
         pbReactor.Image = My.Resources.ReactorNotConnected_Big
      End If

      GoTo ExitProc
cError:
      ' Uses the same GestError recovery choice as the other handlers in this file.
      Utilities.nGestError = Utilities.GestError(False)
      Select Case Utilities.nGestError
         Case 1
            Resume
         Case 2
            Resume Next
         Case 0
      End Select
ExitProc:
      ' Pops the entry pushed on entry, which keeps gcNomProc balanced.
      gcNomProc.Remove(Utilities.gcNomProc.Count)
   End Sub
End Class

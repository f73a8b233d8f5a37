' Lets the main window move test results between the connected instrument and the PC: it lists,
' downloads and deletes result files on the instrument, uploads the active result's header, prints
' the active result, and opens result files from disk. Download and delete both call ShowFileList,
' which fills the caller's array with the instrument's file list and marks the entries the user
' picked. The caller then walks that array while a FrmOperation progress window stays in
' operation. Each routine pushes its name on gcNomProc on entry and pops it at ExitProc. On error
' it goes to GestError, whose return code picks a retry (1), a skip to the next statement (2) or
' an immediate exit (0). Option Compare Text makes = and <> on strings, such as the MsgError <> ""
' checks, ignore case.
Option Compare Text

Imports System.Runtime.InteropServices
Imports System.IO

Imports STSPrint
Imports STSPrint.structures
Imports STSPrint.MDDatabase
Imports STSPrint.ErrorEnums
Imports STSPrint.Consts
Imports STSPrint.translate
Imports STSPrint.IniManager
Imports STSPrint.CommonEnums

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the result list from the instrument into FileList and shows it in FrmResultsList for
    ''' selection. It returns True only when the dialog ends with OK. The dialog gets a formatted
    ''' copy of the list, but FileList keeps the raw names, indices and lengths that the instrument
    ''' calls need. Only the FileSelected flags are copied back into it. When GestError returns 0,
    ''' Exit Function returns the default False.
    ''' </summary>
    Private Function ShowFileList(ByRef FileList() As MDDatabase.st_FileHeader,
                                  ByVal FileDelete As Boolean) As Boolean
        ' The name pushed here is popped at ExitProc, so every normal exit must pass through that
        ' label.
        gcNomProc.Add("FrmMain:ShowFileList", , , )
        On Error GoTo GestError

        Dim cFileList As FrmResultsList
        Dim i As Integer
        Dim ReadFileList() As MDDatabase.st_FileHeader
        Dim TempFileDate As String
        Dim TempFileName As String

        Dim bReturn As Boolean = False

        ' Clearing the ByRef array first means a failed listing never leaves the caller with stale
        ' entries.
        FileList = Nothing
        ReadFileList = Nothing

        'leggiamo l'elenco dei files
        If InstrumentResultsGetList(FileList) = 0 Then GoTo ExitProc
        ' A listing call that reports success but returns no array is treated as having no files,
        ' and the dialog is not shown.
        If FileList Is Nothing Then GoTo ExitProc

        'formattiamo i nomi e le date
        ReDim ReadFileList(FileList.GetUpperBound(0))
        ' Both arrays use the same indices, so entry i in the dialog always matches entry i in
        ' FileList when the selections are copied back.
        For i = FileList.GetLowerBound(0) To FileList.GetUpperBound(0)
            ReadFileList(i) = FileList(i)
            TempFileName = ReadFileList(i).FileName
            TempFileDate = ""
            ' If FormatFileNameAndDateTime cannot split the name, the entry keeps its original
            ' name and date rather than showing partial text.
            If FormatFileNameAndDateTime(TempFileName, TempFileDate) Then
                ReadFileList(i).FileName = TempFileName
                ReadFileList(i).FileDate = TempFileDate
            Else
                ReadFileList(i).FileName = FileList(i).FileName
                ReadFileList(i).FileDate = FileList(i).FileDate
            End If
        Next

        'carichiamo la form
        cFileList = New FrmResultsList
        With cFileList
            .PT_FormType = FrmResultsList.FORM_TYPE.RESULTS
            ' The dialog works on ReadFileList, so any change it makes to names stays out of
            ' FileList.
            .PT_FileList = ReadFileList
            .PT_DeleteFile = FileDelete
            ' Cancel or close leaves FileList filled but with no selection copied, and the
            ' function returns False, so callers do nothing.
            If .ShowDialog <> DialogResult.OK Then
                cFileList = Nothing
                GoTo ExitProc
            End If

            ' Only the selection flags travel back. The indices line up because ReadFileList was
            ' built one to one from FileList.
            For i = .PT_FileList.GetLowerBound(0) To .PT_FileList.GetUpperBound(0)
                FileList(i).FileSelected = .PT_FileList(i).FileSelected
            Next
        End With
        cFileList = Nothing

        If FileList Is Nothing Then GoTo ExitProc

        bReturn = True
        '********************
ExitProc:
        '********************
        gcNomProc.Remove(gcNomProc.Count)
        Return bReturn

GestError:

        ' GestError decides the recovery: 1 retries the failing statement, 2 continues after it,
        ' and 0 abandons the function.
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                Exit Function
        End Select
    End Function

    ''' <summary>
    ''' Downloads each selected result file from the instrument's results folder and opens each
    ''' valid one in its own read-only FrmResult window. Load failures are shown one message at a
    ''' time. Files whose external hardware type conflicts with the local preference are collected
    ''' and reported together at the end.
    ''' </summary>
    Private Sub TCResults_Download()
        gcNomProc.Add("FrmMain:TCResults_Download", , , )
        On Error GoTo GestError

        Dim Frm As FrmResult
        Dim fileList() As MDDatabase.st_FileHeader
        Dim Fop As FrmOperation = Nothing
        Dim i As Integer
        Dim readDb As STSPrint.MDDatabase.structDatabase
        Dim FileContent() As Byte
        Dim msFile As IO.MemoryStream
        Dim MsgError As String = ""
        Dim ErrorList As List(Of String)
        Dim TypeDES As String
        Dim ListError As String

        If Not Instrument.Connected Then GoTo ExitProc
        ' The listing and the FileGet calls below work on the instrument's current directory, so
        ' the results folder must be selected before ShowFileList runs.
        If Not InstrumentSetCurrentDir(FTP_SET_CURRENT_DIR.RESULTS_) Then
            MsgError = Translations.GetString("ProtocolMessages(9)", "")
            MessageBox.Show(MsgError, "PADS", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            GoTo ExitProc
        End If

        fileList = Nothing
        If Not ShowFileList(fileList, False) Then GoTo ExitProc

        'scarichiamo i files selezionati
        readDb = Nothing

        Fop = New FrmOperation
        With Fop
            .PT_AbortMsg = "Abort operation?"
            .PT_PBMaximum = 0
            ' The progress maximum counts only the selected files.
            For i = fileList.GetLowerBound(0) To fileList.GetUpperBound(0)
                If fileList(i).FileSelected Then
                    .PT_PBMaximum += 1
                End If
            Next
            .PT_OperationInProgr = True
            .Show(Me)

            ErrorList = New List(Of String)
            MsgError = ""
            i = fileList.GetLowerBound(0)
            ' The user can end the loop through the progress window by clearing
            ' PT_OperationInProgr. The flag is checked before each file.
            While .PT_OperationInProgr
                If fileList(i).FileSelected Then
                    MsgError = ""
                    msFile = Nothing
                    ' The file arrives in a memory stream. It is decoded as UTF-8 text because
                    ' LoadFromXMLString parses XML held in a string.
                    If InstrumentFileGet(fileList(i).FileIdx, fileList(i).FileName, fileList(i).FileLength, msFile) Then
                        FileContent = msFile.ToArray
                        If FileContent Is Nothing Then GoTo ContinueSubItems

                        Dim Data As String
                        Data = System.Text.Encoding.UTF8.GetString(FileContent)
                        Select Case LoadFromXMLString(Data, readDb)
                            Case ErrorEnums.LOAD_ERRORS.NO_ERROR
                                ' A file with a nonzero external hardware type that differs from
                                ' the preference is not opened. It is listed as the first
                                ' space-separated word of its name plus a description of both
                                ' types, for example "RES001 - <desc>". HW_ExtBUXType 0 in the
                                ' file always passes.
                                If Not (readDb.HwInfo.HW_ExtBUXType = 0) And readDb.HwInfo.HW_ExtBUXType <> g_EnvironmentPref.HW_ExtBUXType Then
                                    TypeDES = String.Format(Messages(527), Environment.NewLine, GetRangeOutputDesc(g_EnvironmentPref.HW_ExtBUXType, structures.MODULE_ID.PT_MANUAL_MEASURE, 1),
                                                                                                GetRangeOutputDesc(readDb.HwInfo.HW_ExtBUXType, structures.MODULE_ID.PT_MANUAL_MEASURE, 1))
                                    ErrorList.Add(fileList(i).FileName.Split(New Char() {CChar(" ")})(0) + " - " + TypeDES)
                                    readDb = Nothing
                                    GoTo ContinueSubItems
                                End If
                                'check if file type is coherent with GUI type
                                If MD_STSPRO.GetResultType(readDb) = MD_STSPRO.RESULT_TYPE.NOT_VALID Then
                                    ' Results that GetResultType classes as NOT_VALID are skipped
                                    ' with no message.
                                    GoTo ContinueSubItems
                                End If

                                ' The ordinal keys are repaired first and then renumbered. Both
                                ' run before the database is handed to the form.
                                readDb.FixZeroOrdinalKey()
                                readDb.ResetOrdinalKey()

                                Frm = New FrmResult
                                With Frm
                                    .TestType = GetTestTypeFromDB(readDb)
                                    ' Both the form and the database's own header are marked
                                    ' read-only, so downloaded results open as view-only copies.
                                    .PT_ReadOnly = True
                                    readDb.FileHeader.ReadOnly_ = True
                                    .PT_MyDatabase = readDb
                                    .PT_FileType = FrmResult.FILE_TYPE.DOWNLOAD_
                                    .MdiParent = Me
                                    .WindowState = FormWindowState.Maximized
                                    .Show()
                                End With
                                MsgError = ""
                                ' Refreshes the navigation bar for the test type of the window
                                ' just opened. With several files, the last one opened decides
                                ' what it shows.
                                UpdateNavigationBarItemsByTestType(Frm.TestType)

                            Case ErrorEnums.LOAD_ERRORS.NOT_VALID_FORMAT
                                MsgError = String.Format("{0}{1}.{2}{3}", Translations.GetString("ProtocolMessages(11)", ""), fileList(i).FileName, Environment.NewLine, Translations.GetString("ProtocolMessages(12)", ""))

                            Case ErrorEnums.LOAD_ERRORS.FILE_NOT_EXISTS
                                MsgError = String.Format("{0}{1}.{2}{3}", Translations.GetString("ProtocolMessages(11)", ""), fileList(i).FileName, Environment.NewLine, Translations.GetString("ProtocolMessages(13)", ""))

                            Case ErrorEnums.LOAD_ERRORS.ERROR_DESERIALIZING
                                MsgError = String.Format("{0}{1}.{2}{3}", Translations.GetString("ProtocolMessages(11)", ""), fileList(i).FileName, Environment.NewLine, Translations.GetString("ProtocolMessages(14)", ""))
                        End Select
                    End If

                    ' Each load error found by the Select Case above gets its own message box. The
                    ' counters below then advance to the next file.
                    If MsgError <> "" Then
                        MessageBox.Show(MsgError, "PADS", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                End If
                ' DoEvents lets the progress window repaint and process an abort click between
                ' files.
                .MT_IncValue()
                Application.DoEvents()
ContinueSubItems:

                i += 1
                ' The loop also ends once the last index has been processed, even if the user
                ' never aborted.
                If i > fileList.GetUpperBound(0) Then Exit While
            End While

            ' All hardware-type conflicts are reported in one MsgBox after the loop, one file per
            ' line, under the heading from Messages(536).
            If ErrorList.Count > 0 Then
                ListError = String.Empty
                For Each errorItem As String In ErrorList
                    ListError += errorItem & Environment.NewLine
                Next
                MsgBox(Messages(536) & Environment.NewLine & ListError)
            Else
                GoTo ExitProc
            End If
        End With

        '********************
ExitProc:
        '********************
        If Fop IsNot Nothing Then
            Fop.Close()
            Fop.Dispose()
            Fop = Nothing
        End If

        gcNomProc.Remove(gcNomProc.Count)
        Exit Sub

GestError:

        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                Exit Sub
        End Select
    End Sub

    ''' <summary>
    ''' Sends only the header of the active result window to the instrument's headers folder. It
    ''' builds a database holding just the file header and the one header that matches the result
    ''' type. That database is saved as a temporary .sts file next to the executable, uploaded, and
    ''' then the temporary file is deleted.
    ''' </summary>
    Private Sub TCHeader_Upload()
        gcNomProc.Add("FrmMain:TCHeader_Upload", , , )
        On Error GoTo GestError

        Dim cFrm As FrmResult
        Dim readDb As STSPrint.MDDatabase.structDatabase
        Dim writeDb As STSPrint.MDDatabase.structDatabase
        Dim tempFileName As String
        Dim resultType As MD_STSPRO.RESULT_TYPE

        If Not Instrument.Connected Then GoTo ExitProc
        ' Nothing happens unless the active MDI child is a result window.
        If MdiChildren.Length = 0 Then GoTo ExitProc
        If Not TypeOf (ActiveMdiChild) Is FrmResult Then GoTo ExitProc

        'recuperiamo i dati della head attuale
        cFrm = CType(ActiveMdiChild, FrmResult)
        readDb = cFrm.PT_MyDatabase
        ' Resetting writeDb gives an empty database, so the only data uploaded is the file header
        ' and the header copied below.
        writeDb = Nothing
        resultType = MD_STSPRO.GetResultType(readDb)
        writeDb.FileHeader = readDb.FileHeader

        ' The header is cloned, not assigned, so the upload copy is separate from the data shown
        ' in the open form. Result types without a header case get an error message and nothing is
        ' written.
        Select Case resultType
            Case MD_STSPRO.RESULT_TYPE.CIRCUIT_BREAKER
                ReDim writeDb.CB_Header(0)
                writeDb.CB_Header(0) = CType(readDb.CB_Header(0).Clone, struct_CB_HEADER)
            Case MD_STSPRO.RESULT_TYPE.CURRENT_TRANSFORMER
                ReDim writeDb.CT_Header(0)
                writeDb.CT_Header(0) = CType(readDb.CT_Header(0).Clone, struct_CT_HEADER)
            Case MD_STSPRO.RESULT_TYPE.VOLTAGE_TRANSFORMER
                ReDim writeDb.VT_Header(0)
                writeDb.VT_Header(0) = CType(readDb.VT_Header(0).Clone, struct_VT_HEADER)
            Case MD_STSPRO.RESULT_TYPE.POWER_TRANSFORMER
                ReDim writeDb.PT_Header(0)
                writeDb.PT_Header(0) = CType(readDb.PT_Header(0).Clone, struct_PT_HEADER)
            Case MD_STSPRO.RESULT_TYPE.GROUND_GRID
                ReDim writeDb.GG_Header(0)
                writeDb.GG_Header(0) = CType(readDb.GG_Header(0).Clone, struct_GG_HEADER)
            Case Else
                MessageBox.Show(String.Format("{0}{1}{2}", Translations.GetString("ProtocolMessages(15)", ""), Environment.NewLine, Translations.GetString("ProtocolMessages(16)", "")), "PADS", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                GoTo ExitProc
        End Select

        'scriviamo il file sullo temp
        tempFileName = Application.StartupPath
        ' Example: with FileName "Bay1", the temporary path becomes the startup folder plus
        ' "Bay1.sts". A name already containing ".sts" anywhere, in any case, is used unchanged.
        AddDirSep(tempFileName)
        tempFileName += readDb.FileHeader.FileName
        If readDb.FileHeader.FileName.IndexOf(".sts", StringComparison.OrdinalIgnoreCase) = -1 Then
            tempFileName = tempFileName + ".sts"
        End If

        ' Any earlier file with the same name is removed first, so SaveToXML always writes a fresh
        ' file.
        If File.Exists(tempFileName) Then File.Delete(tempFileName)

        If Not SaveToXML(tempFileName, writeDb, False) Then
            MessageBox.Show(Translations.GetString("ProtocolMessages(17)", ""), "PADS", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            GoTo ExitProc
        End If

        ' Switching to the headers folder is needed so that InstrumentFilePut stores the file
        ' there and not in the results folder.
        If Not InstrumentSetCurrentDir(FTP_SET_CURRENT_DIR.HEADERS_) Then
            MessageBox.Show(Translations.GetString("ProtocolMessages(18)", ""), "PADS", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            GoTo ExitProc
        End If

        If InstrumentFilePut(tempFileName) Then
            MessageBox.Show(Translations.GetString("ProtocolMessages(19)", ""), "PADS", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show(Translations.GetString("ProtocolMessages(20)", ""), "PADS", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        ' The temporary file is deleted whether the upload succeeded or failed. The early exits
        ' above leave it on disk.
        File.Delete(tempFileName)

        '********************
ExitProc:
        '********************
        gcNomProc.Remove(gcNomProc.Count)
        Exit Sub

GestError:

        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                Exit Sub
        End Select
    End Sub

    ''' <summary>
    ''' Lets the user pick result files on the instrument and deletes each selected one, showing a
    ''' message for each deletion that fails.
    ''' </summary>
    Private Sub TCResults_Delete()
        gcNomProc.Add("FrmMain:TCResults_Delete", , , )
        On Error GoTo GestError

        Dim fileList() As MDDatabase.st_FileHeader
        Dim Fop As FrmOperation = Nothing
        Dim i As Integer

        If Not Instrument.Connected Then GoTo ExitProc
        If Not InstrumentSetCurrentDir(FTP_SET_CURRENT_DIR.RESULTS_) Then
            MessageBox.Show(Translations.GetString("ProtocolMessages(18)", ""), "PADS", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            GoTo ExitProc
        End If

        'leggiamo l'elenco dei file
        fileList = Nothing
        ' Passing True tells the list dialog that it is being used for deletion.
        If Not ShowFileList(fileList, True) Then GoTo ExitProc

        'cancelliamo i files selezionati
        Fop = New FrmOperation
        With Fop
            .PT_AbortMsg = Translations.GetString("ProtocolMessages(10)", "")
            .PT_PBMaximum = 0
            For i = fileList.GetLowerBound(0) To fileList.GetUpperBound(0)
                If fileList(i).FileSelected Then
                    .PT_PBMaximum += 1
                End If
            Next
            .PT_OperationInProgr = True
            .Show(Me)

            Dim TextOut As String = ""
            i = fileList.GetLowerBound(0)
            ' As in the download loop, PT_OperationInProgr can stop the deletion before the next
            ' file is processed.
            While .PT_OperationInProgr
                If fileList(i).FileSelected Then
                    If InstrumentFileDelete(fileList(i).FileIdx, fileList(i).FileName, fileList(i).FileLength) Then
                        TextOut = ""
                    Else
                        TextOut = String.Format("{0}: {1}{2}{3}", Translations.GetString("ProtocolMessages(11)", ""), fileList(i).FileName, Environment.NewLine, Translations.GetString("ProtocolMessages(21)", ""))
                    End If
                    If TextOut <> "" Then
                        MessageBox.Show(TextOut, "PADS", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                End If
                .MT_IncValue()
                Application.DoEvents()

                i += 1
                ' After the last index, control jumps straight to ExitProc, which closes and
                ' disposes the progress window.
                If i > fileList.GetUpperBound(0) Then GoTo ExitProc
            End While
        End With

        '********************
ExitProc:
        '********************
        If Not Fop Is Nothing Then
            Fop.Close()
            Fop.Dispose()
            Fop = Nothing
        End If

        gcNomProc.Remove(gcNomProc.Count)
        Exit Sub

GestError:

        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                Exit Sub
        End Select
    End Sub

    ''' <summary>
    ''' Does no work beyond the name stack handling, apart from calling RefreshResultsState on the
    ''' way out.
    ''' </summary>
    Private Sub FileNew()
        gcNomProc.Add("FrmMain:FileNew", , , )
        On Error GoTo GestError

        '********************
ExitProc:
        '********************
        gcNomProc.Remove(gcNomProc.Count)
        RefreshResultsState()
        Exit Sub

GestError:

        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                Exit Sub
        End Select
    End Sub

    ''' <summary>
    ''' Prints the active result window through the shared cSTSPrint component. A copy of its
    ''' database is prepared so that print-only changes never reach the open form. Print settings
    ''' are written back to the globals only when PrintData reports True.
    ''' </summary>
    Private Sub FilePrint()
        gcNomProc.Add("FrmMain:FilePrint", , , )
        On Error GoTo GestError

        Dim TmpDbs As STSPrint.MDDatabase.structDatabase
        Dim resultForm As FrmResult

        If MdiChildren.Length = 0 Then GoTo ExitProc
        If Not TypeOf (ActiveMdiChild) Is FrmResult Then GoTo ExitProc
        resultForm = CType(ActiveMdiChild, FrmResult)
        If resultForm Is Nothing Then GoTo ExitProc

        With resultForm.PT_MyDatabase
            ' Working on a clone keeps the filename and power factor overrides below out of the
            ' form's database.
            TmpDbs = CType(.Clone, STSPrint.MDDatabase.structDatabase)

            ' A result opened from disk prints with its actual file name instead of the name
            ' stored in its header.
            If Trim(resultForm.PT_FilePath) <> "" Then
                TmpDbs.FileHeader.FileName = GetFileName(resultForm.PT_FilePath)
            End If
        End With

        With cSTSPrint
            .InitializeResources(g_EnvironmentPref.SW_PhaseNotation)
            .ResourcesFilename = _resourcesFilename

            .PT_PrintNotes = g_PrintNotes
            .PT_IniMngr = g_EnvironmentPref

            ' Excitation point charts are printed only when the result contains at least one CT
            ' header. Winding charts, below, are printed only when it contains at least one PT
            ' header.
            If Not (IsNothing(TmpDbs.CT_Header)) AndAlso (TmpDbs.CT_Header.GetLength(0) > 0) Then
                cSTSPrint.PT_ShowPrintExcitationPoints = True
            Else
                cSTSPrint.PT_ShowPrintExcitationPoints = False
            End If

            If Not (IsNothing(TmpDbs.PT_Header)) AndAlso (TmpDbs.PT_Header.GetLength(0) > 0) Then
                cSTSPrint.PT_ShowPrintWindingAutoCharts = True
            Else
                cSTSPrint.PT_ShowPrintWindingAutoCharts = False
            End If

            ' Power factor naming and value settings come from the current preferences, not from
            ' the saved result.
            TmpDbs.SwInfo.SW_PFNaming = g_EnvironmentPref.SW_PFNaming
            TmpDbs.SwInfo.SW_PFValue = g_EnvironmentPref.SW_PFValue

            ' The component gets yet another clone, so anything it changes cannot reach TmpDbs.
            .PT_PrintData = CType(TmpDbs.Clone, STSPrint.MDDatabase.structDatabase)

            ' When PrintData returns True, the component's ini manager and notes replace the
            ' globals, keeping any changes it made to them.
            If .PrintData Then
                g_EnvironmentPref = .PT_IniMngr
                g_PrintNotes = .PT_PrintNotes
            End If
        End With

        '********************
ExitProc:
        '********************
        gcNomProc.Remove(gcNomProc.Count)
        Exit Sub

GestError:

        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                Exit Sub
        End Select
    End Sub

    ''' <summary>
    ''' Opens result files from disk. If arrFiles is supplied, those files are loaded directly. If
    ''' it is Nothing, the user picks either one .sts file, loaded at once, or an .stb substation
    ''' file, which is browsed in plantSTB to choose an .sts file to load.
    ''' </summary>
    Private Sub FileOpen(ByRef arrFiles() As String)
        gcNomProc.Add("FrmMain:FileOpen", , , )
        On Error GoTo GestError

        ' A ByRef array means the .sts path chosen in the dialog is handed back to the caller.
        If arrFiles Is Nothing Then
            Dim dlgOpenResult As New OpenFileDialog()
            With dlgOpenResult
                .Title = mnuFileOpen.Text
                .Filter = "STS file (*.sts)|*.sts|STB file (*.stb)|*.stb"
                .FileName = ""
                .DefaultExt = "sts"
                ' An empty remembered folder is replaced by the Results folder under the startup
                ' path. The new value is stored in the preferences, so later dialogs open there.
                If g_EnvironmentPref.FileResultOpenPath = "" Then
                    g_EnvironmentPref.FileResultOpenPath = Application.StartupPath + "\\Results"
                End If
                .InitialDirectory = g_EnvironmentPref.FileResultOpenPath
                .Multiselect = False
            End With

            If dlgOpenResult.ShowDialog = Windows.Forms.DialogResult.Cancel Then GoTo ExitProc
            If dlgOpenResult.FileName Is Nothing Then
                GoTo ExitProc
            End If
            ' String.Equals is ordinal and is not affected by Option Compare Text. Only the exact
            ' lowercase ".sts" takes this branch; every other extension goes to the STB loader.
            If Path.GetExtension(dlgOpenResult.FileName).Equals(".sts") Then
                ReDim arrFiles(0)
                arrFiles(0) = dlgOpenResult.FileName
                LoadFileSTS(arrFiles)
            Else
                plantSTB.LoadSubStation(dlgOpenResult.FileName)
                btnTreeSTB.Enabled = True

                ' PropertyFileName is cleared before the dialog opens, so a value that is still
                ' Nothing afterwards means no result was picked and nothing is loaded.
                plantSTB.PropertyFileName = Nothing
                plantSTB.ShowDialog()
                Dim fileList(0) As String
                If plantSTB.PropertyFileName IsNot Nothing Then
                    fileList(0) = plantSTB.PropertyFileName
                    LoadFileSTS(fileList)
                End If
            End If
        Else
            LoadFileSTS(arrFiles)
        End If

        '********************
ExitProc:
        '********************
        gcNomProc.Remove(gcNomProc.Count)
        ' RefreshResultsState runs on every exit through ExitProc, including when the dialog is
        ' cancelled.
        RefreshResultsState()
        Exit Sub

GestError:

        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                Exit Sub
        End Select
    End Sub
End Class

' Shows the entries of a caller-supplied file header array in a grid, lets the user pick rows, and
' marks the matching entries by setting their FileSelected flag before closing with OK or Cancel.
' The caller sets PT_FileList, PT_FormType and PT_DeleteFile before showing the form. The Load
' handler then translates the captions, builds the grid columns and adds one row per array entry.
' The Download click maps the selected rows back to array entries through the hidden ID column.
' Every routine pushes its name onto gcNomProc on entry and removes the last entry on exit;
' GestError decides how errors continue.
Option Compare Text

Partial Public Class FrmResultsList

    ''' <summary>
    ''' Chooses between two sets of captions, column headers and confirmation messages; the same
    ''' grid and selection logic serves both.
    ''' </summary>
    Public Enum FORM_TYPE
        TPLAN
        RESULTS
    End Enum

    ''' <summary>
    ''' Column positions in the grid; _LAST is the column count, used both for ColumnCount and to
    ''' size the row buffer filled on load.
    ''' </summary>
    Private Enum TESTS_DATA_COLIDX
        TEST_ID = 0
        TEST_NAME = 1
        TEST_DATE = 2
        _LAST = 3
    End Enum

    ''' <summary>
    ''' Flags set by the Download handler are written into this array, so they can be read back
    ''' through PT_FileList once the dialog closes.
    ''' </summary>
    Private m_FileList() As st_FileHeader

    Property PT_FileList() As st_FileHeader()
        Set(value As st_FileHeader())
            m_FileList = value
        End Set
        Get
            Return m_FileList
        End Get
    End Property

    ''' <summary>
    ''' When True, the button gets a different caption and Download asks for Yes/No confirmation
    ''' before returning OK.
    ''' </summary>
    Private m_DeleteFile As Boolean
    WriteOnly Property PT_DeleteFile() As Boolean
        Set(value As Boolean)
            m_DeleteFile = value
        End Set
    End Property

    ''' <summary>
    ''' Defaults to TPLAN, the first enum member, if the caller never sets PT_FormType.
    ''' </summary>
    Dim m_FormType As FORM_TYPE
    WriteOnly Property PT_FormType() As FORM_TYPE
        Set(Value As FORM_TYPE)
            m_FormType = Value
        End Set
    End Property


    ''' <summary>
    ''' Reads both m_FormType and m_DeleteFile, so it only gives the right captions once the
    ''' properties are set; Load calls it after that point.
    ''' </summary>
    Private Sub ChangeMessages()

        gcNomProc.Add("FrmResultsList:ChangeMessages")

        On Error GoTo ErrManager

        If m_FormType = FORM_TYPE.TPLAN Then
            Me.Text = g_fMain.Translations.GetString("FrmResultsList.Caption", "")
        Else
            Me.Text = g_fMain.Translations.GetString("FrmResultsList.Caption1", "")
        End If
        If Not (m_DeleteFile) Then
            btnDownload.Text = g_fMain.Translations.GetString("FrmResultsList.Caption2", "")
        Else
            btnDownload.Text = g_fMain.Translations.GetString("FrmResultsList.Caption3", "")
        End If
        btnCancel.Text = g_fMain.Translations.GetString("FrmResultsList.Caption4", "")

        Me.mnuSelectAll.Text = g_fMain.Translations.GetString("FrmResultsList.Caption5", "")
        Me.mnuInvertSelection.Text = g_fMain.Translations.GetString("FrmResultsList.Caption6", "")

        GoTo ExitSub

' GestError's result selects the path: 1 retries the failing line, 2 continues with the next line,
' and 0 falls through to ExitSub so the procedure name is still removed.
ErrManager:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select

ExitSub:

        ' Removes the entry added on entry, keeping gcNomProc balanced on normal exit and on the
        ' error path that falls through.
        gcNomProc.Remove(gcNomProc.Count)

    End Sub

    ''' <summary>
    ''' Must run before any row is added, because rows need the three columns it creates.
    ''' </summary>
    Private Sub SetupDataGridView()
        '------------------------------
        Dim i As Integer

        gcNomProc.Add("FrmResultsList:SetupDataGridView")

        On Error GoTo ErrManager

        With Me.DataGridView1
            '--- Setto il numero di colonne che voglio visualizzare
            .ColumnCount = TESTS_DATA_COLIDX._LAST
            .ColumnHeadersDefaultCellStyle.BackColor = Color.Navy
            .ColumnHeadersDefaultCellStyle.ForeColor = Color.White

            .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Name = "TestsData"
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
            .CellBorderStyle = DataGridViewCellBorderStyle.Single

            .GridColor = Color.Black
            .RowHeadersVisible = False ' Toglie la prima colonna che di solito contiene simboli tipo stella per inserimento e cosi via

            'TEST ID 
            i = TESTS_DATA_COLIDX.TEST_ID
            .Columns(i).Name = "Test_ID"
            .Columns(i).HeaderText = g_fMain.Translations.GetString("FrmResultsList.Test_ID.HeaderText", "" & "")
            .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ' The ID column is hidden but holds the link between a row and an array entry. Its
            ' Int32 type keeps the values numeric for sorting and matching.
            .Columns(i).Visible = False
            .Columns(i).ValueType = System.Type.GetType("System.Int32")

            'TEST NAME 
            i = TESTS_DATA_COLIDX.TEST_NAME
            .Columns(i).Name = "Test_Name"
            If Me.m_FormType = FORM_TYPE.TPLAN Then
                .Columns(i).HeaderText = g_fMain.Translations.GetString("FrmResultsList.Test_Name.HeaderText", "" & "")
            Else
                .Columns(i).HeaderText = g_fMain.Translations.GetString("FrmResultsList.Test_Name.HeaderText1", "" & "")
            End If
            .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(i).Width = 230

            'TEST DATE
            i = TESTS_DATA_COLIDX.TEST_DATE
            .Columns(i).Name = "Test_Date"
            If Me.m_FormType = FORM_TYPE.TPLAN Then
                .Columns(i).HeaderText = g_fMain.Translations.GetString("FrmResultsList.Test_Date.HeaderText", "" & "")
            Else
                .Columns(i).HeaderText = g_fMain.Translations.GetString("FrmResultsList.Test_Date.HeaderText1", "" & "")
            End If
            .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(i).Width = 200
            ' Fill lets the date column take whatever width the name column leaves over.
            .Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            ' Full-row multi-selection lets several entries be marked at once and gives the Select
            ' All and Invert menu items something to act on.
            .MultiSelect = True
        End With

        GoTo ExitSub

ErrManager:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select

ExitSub:

        gcNomProc.Remove(gcNomProc.Count)

    End Sub

    Private Sub EventClick_btnDownload(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDownload.Click
        '-----------------------------------------------------------------------------------
        Dim j, i As Integer
        Dim TestID As Integer
        Dim MsgStr As String

        gcNomProc.Add("FrmResultsList:EventClick_btnDownload")

        On Error GoTo ErrManager

        If DataGridView1.SelectedRows IsNot Nothing Then
            If DataGridView1.SelectedRows.Count > 0 Then

                For j = 0 To DataGridView1.SelectedRows.Count - 1

                    ' Cells(0) is the hidden TEST_ID column. For example, selecting the row with
                    ' ID 3 marks every entry whose FileIdx equals 3. Flags are only set to True
                    ' here, never cleared.
                    TestID = DataGridView1.SelectedRows(j).Cells(0).Value
                    For i = m_FileList.GetLowerBound(0) To m_FileList.GetUpperBound(0)
                        If m_FileList(i).FileIdx = TestID Then
                            m_FileList(i).FileSelected = True
                        End If
                    Next

                Next
            End If
        End If

        ' In plain mode the selection is accepted without asking.
        If Not (m_DeleteFile) Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Else
            If m_FormType = FORM_TYPE.TPLAN Then
                MsgStr = g_fMain.Translations.GetString("messageBox(16)", "")
            Else
                MsgStr = g_fMain.Translations.GetString("messageBox(17)", "")
            End If

            ' Yes returns OK and No returns Cancel. In both cases the FileSelected flags have
            ' already been set by the loop above.
            If MessageBox.Show(MsgStr, "PADS", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = System.Windows.Forms.DialogResult.Yes Then
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Else
                Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
            End If
        End If

        ' DialogResult is set before Close, so the caller of ShowDialog sees the chosen result.
        Me.Close()

        GoTo ExitSub

ErrManager:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select

ExitSub:

        gcNomProc.Remove(gcNomProc.Count)

    End Sub

    Private Sub EventClick_btnCancel(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        '----------------------------------------------------------------------------------
        gcNomProc.Add("FrmResultsList:EventClick_btnCancel")

        On Error GoTo ErrManager

        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()

        GoTo ExitSub

ErrManager:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select

ExitSub:

        gcNomProc.Remove(gcNomProc.Count)

    End Sub

    ''' <summary>
    ''' The order matters: translation and captions come first, then the column setup, and only then
    ''' are rows added to the columns that now exist.
    ''' </summary>
    Private Sub EventLoad_FrmResultsList(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        '-----------------------------------------------------------------------------------
        Dim i As Integer
        ' A single three-element buffer is refilled and passed to Rows.Add for each entry, which
        ' copies its values into a new row.
        Dim ItemDataRow(TESTS_DATA_COLIDX._LAST - 1) As Object

        gcNomProc.Add("FrmResultsList:EventLoad_FrmResultsList")

        On Error GoTo ErrManager

        g_fMain.Translations.TranslateControls(Me.Name, Me) 'eseguo la traduzione dei controlli del form

        ChangeMessages()
        SetupDataGridView()

        ' With no array supplied, the grid stays empty and Download marks nothing.
        If m_FileList Is Nothing Then GoTo ExitSub

        For i = m_FileList.GetLowerBound(0) To m_FileList.GetUpperBound(0)
            ' IDs are 1-based array positions: an array with bounds 0 to 2 gives rows with IDs 1,
            ' 2 and 3. These are the numbers Download compares against FileIdx.
            ItemDataRow(TESTS_DATA_COLIDX.TEST_ID) = (i + 1)
            ItemDataRow(TESTS_DATA_COLIDX.TEST_NAME) = m_FileList(i).FileName
            ItemDataRow(TESTS_DATA_COLIDX.TEST_DATE) = m_FileList(i).FileDate
            Me.DataGridView1.Rows.Add(ItemDataRow)
        Next
        ' Sorting ascending on the ID column keeps the rows in array order.
        Me.DataGridView1.Sort(Me.DataGridView1.Columns(0), System.ComponentModel.ListSortDirection.Ascending)

        'Deseleziono lo status selected delle righe
        For i = 0 To DataGridView1.Rows.Count - 1
            DataGridView1.Rows(i).Selected = False
        Next


        GoTo ExitSub

ErrManager:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select

ExitSub:

        gcNomProc.Remove(gcNomProc.Count)

    End Sub

    ''' <summary>
    ''' One handler serves both menu items and tells them apart by the sender.
    ''' </summary>
    Private Sub EventClick_mnuSelectAll(sender As Object, e As System.EventArgs) _
    Handles mnuSelectAll.Click, mnuInvertSelection.Click

        gcNomProc.Add("FrmResultsList:EventClick_mnuSelectAll")

        On Error GoTo ErrManager

        Dim i As Integer

        If sender Is Me.mnuSelectAll Then
            For i = 0 To DataGridView1.Rows.Count - 1
                DataGridView1.Rows(i).Selected = True
            Next
        ElseIf sender Is Me.mnuInvertSelection Then
            For i = 0 To DataGridView1.Rows.Count - 1
                ' Toggles each row on its own: with rows 1 and 3 of three selected, only row 2
                ' ends up selected.
                DataGridView1.Rows(i).Selected = Not DataGridView1.Rows(i).Selected
            Next
        End If
        GoTo ExitSub

ErrManager:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select

ExitSub:

        gcNomProc.Remove(gcNomProc.Count)

    End Sub


End Class

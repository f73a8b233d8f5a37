' Handles the main form's navigation bar, loads translations, decides whether a module may start,
' and opens the plant tree. Switching bands re-activates the active result window. Choosing a test
' type selects its band and then refreshes the bar's items. LoadTranslations builds the language
' manager first and then overwrites the shared text arrays in MDMessages, so those arrays hold
' translated text only after it has run.
Option Explicit On
Imports DPNavigationBar
Imports NLog
Imports System.Text
Imports STSPrint

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region "MDI_Variables"
#End Region

#Region "Navigation Controls"
#End Region

    Private Sub NavigationType_ActiveBandChanging(sender As Object, e As NaviBandEventArgs) Handles NavigationType.ActiveBandChanging
        Try
            ' Band changes are ignored until the form has loaded. After that, a result window that
            ' is the active child is re-activated using its own test type and tag.
            If _isLoaded Then
                If TypeOf Me.ActiveMdiChild Is FrmResult Then
                    Dim currentForm As FrmResult = CType(Me.ActiveMdiChild, FrmResult)

                    ActivatedResult(currentForm.TestType, currentForm.Tag)
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub UpdateNavigationBarItemsByTestType(testType As RESULT_TYPE)
        Try

            ' Test types not listed here leave the current band unchanged, and the item refresh
            ' below still runs for them.
            Select Case testType
                Case testType.CIRCUIT_BREAKER
                    NavigationType.ActiveBand = NavigationCB

                Case testType.CURRENT_TRANSFORMER
                    NavigationType.ActiveBand = NavigationCT

                Case testType.POWER_TRANSFORMER
                    NavigationType.ActiveBand = NavigationPT

                Case testType.VOLTAGE_TRANSFORMER
                    NavigationType.ActiveBand = NavigationVT

                Case testType.REACTOR
                    NavigationType.ActiveBand = NavigationReactor

                Case testType.TANDELTA
                    NavigationType.ActiveBand = NavigationTD

                Case testType.GROUND_GRID
                    NavigationType.ActiveBand = NavigationResistance

                Case testType.MANUAL_MEASURES
                    NavigationType.ActiveBand = NavigationManualMeasure

            End Select

            UpdateNavigationBarItems()

        Catch ex As Exception

        End Try
    End Sub

#Region "TRANSLATION"

    Public Sub LoadTranslations(fileName As String)
        Try
            ' The manager must exist before TranslateMessages runs, because every key is read
            ' through Translations. Any failure is reported through ManageInternalError instead of
            ' reaching the caller.
            _translations = New LanguagesManager(fileName)
            TranslateMessages()
        Catch ex As Exception
            ManageInternalError(ex)
        End Try
    End Sub

    Private Sub TranslateMessages()

        Try
            Dim i As Integer = 0
            Dim rowText As String = String.Empty

            ' Each entry is looked up by a key built from a fixed prefix and its index; for
            ' example, entry 3 of Combos uses the key combos(3). A missing key returns Nothing, so
            ' the current text is kept and untranslated entries keep their default.
            For i = 0 To MDMessages.Combos.Length - 1
                rowText = Translations.GetString($"combos({i})", Nothing)
                MDMessages.Combos(i) = IIf(IsNothing(rowText), MDMessages.Combos(i), rowText)
            Next i

            For i = 0 To MDMessages.UnitOfMeasures.Length - 1
                rowText = Translations.GetString($"unitofmeas({i})", Nothing)
                MDMessages.UnitOfMeasures(i) = IIf(IsNothing(rowText), MDMessages.UnitOfMeasures(i), rowText)
            Next i

            For i = 0 To MDMessages.Messages.Length - 1
                rowText = Translations.GetString($"Messages({i})", Nothing)
                MDMessages.Messages(i) = IIf(IsNothing(rowText), MDMessages.Messages(i), rowText)
            Next i

            For i = 0 To MDMessages.ExecutionMessages.Length - 1
                rowText = Translations.GetString($"execmsg({i})", Nothing)
                MDMessages.ExecutionMessages(i) = IIf(IsNothing(rowText), MDMessages.ExecutionMessages(i), rowText)
            Next i

            For i = 0 To MDMessages.VariacMessages.Length - 1
                rowText = Translations.GetString($"variacmsg({i})", Nothing)
                MDMessages.VariacMessages(i) = IIf(IsNothing(rowText), MDMessages.VariacMessages(i), rowText)
            Next i

            For i = 0 To MDMessages.Months.Length - 1
                rowText = Translations.GetString($"Months({i})", Nothing)
                MDMessages.Months(i) = IIf(IsNothing(rowText), MDMessages.Months(i), rowText)
            Next i

            For i = 0 To MDMessages._reportMessages.Length - 1
                rowText = Translations.GetString($"reportMessages({i})", Nothing)
                MDMessages.ReportMessages(i) = IIf(IsNothing(rowText), MDMessages.ReportMessages(i), rowText)
            Next i
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try

    End Sub

    Public Sub WriteTranslationsFile(texts As List(Of String))
        Dim fileWriter As IO.StreamWriter = Nothing

        Try

            ' CodeBase is a URI, so the directory taken from it begins with a file: prefix.
            ' Stripping that prefix leaves a plain folder path next to the executable.
            Dim path As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().CodeBase)
            path = path.Replace("file:\", String.Empty)
            Dim fileName As String = IO.Path.Combine(path, "TextsForResources.txt")

            ' The file is created on first use. Later calls append to it, writing an empty line
            ' first so that each batch of texts stays separate.
            If Not IO.File.Exists(fileName) Then
                fileWriter = IO.File.CreateText(fileName)
            Else
                fileWriter = IO.File.AppendText(fileName)
                fileWriter.WriteLine()
            End If

            For Each item As String In texts
                fileWriter.WriteLine(item)
            Next item

            fileWriter.Flush()
            fileWriter.Close()

        Catch ex As Exception
            ' On failure the writer is closed if it was opened, and the error is not passed on to
            ' the caller.
            If Not IsNothing(fileWriter) Then
                fileWriter.Close()
            End If
        End Try
    End Sub

#End Region


    Private Sub InitializeNavigatorBar()

        Try


        Catch ex As Exception

        End Try
    End Sub

    Public Function IsStartEnabled(database As MDDatabase.structDatabase, testModule As MODULE_ID, testType As OBJECT_TYPE) As Boolean
        Try
            ' STS Analyst per MT è sempre abilitato a partire
            ' quando si richiama un modulo, mentre STS Viewer
            ' non lo è mai.
            If database.HwInfo.HW_Model = 5 Then ' MT
                Select Case testModule
                    Case MODULE_ID.CT_RATIO_POLARITY_CURRENT_MODE
                        IsStartEnabled = True
                    Case MODULE_ID.CT_RATIO_POLARITY_IEC9
                        IsStartEnabled = True
                    Case MODULE_ID.MANUAL_MEASURE
                        IsStartEnabled = ((testType = OBJECT_TYPE.CT_ Or testType = OBJECT_TYPE.CB_ Or testType = OBJECT_TYPE.NOTYPE_))
                    Case Else
                        IsStartEnabled = False
                End Select
            ElseIf database.HwInfo.HW_Model = 6 Then ' CPC100 attivo per CT
                Select Case testModule
                    Case MODULE_ID.PT_NO_LOAD_CURRENT
                        IsStartEnabled = True
                    Case MODULE_ID.TANGENT_DELTAAUTO, MODULE_ID.CT_TANGENT_DELTAAUTO, MODULE_ID.VT_TANGENT_DELTAAUTO, MODULE_ID.PT_TANGENT_DELTAAUTO, MODULE_ID.CB_TANGENT_DELTAAUTO
                        IsStartEnabled = True
                    Case MODULE_ID.VT_HEADER, MODULE_ID.VT_RATIO, MODULE_ID.VT_BURDEN, MODULE_ID.VT_RATIO_ELECTRONICS,
                         MODULE_ID.VT_VOLTAGE_WITHSTAND, MODULE_ID.VT_POLARITY_BY_IMPULSES, MODULE_ID.PT_HEADER, MODULE_ID.PT_RATIO,
                         MODULE_ID.PT_WINDING_RESISTANCE, MODULE_ID.PT_WINDING_RESISTANCE_AUTO, MODULE_ID.PT_VOLTAGE_WITHSTAND,
                         MODULE_ID.PT_SHORT_CIRCUIT_IMPEDANCE, MODULE_ID.PT_VECTORGROUP, MODULE_ID.CT_HEADER,
                         MODULE_ID.CT_RATIO_POLARITY_CURRENT_MODE, MODULE_ID.CT_BURDEN_SECONDARY_SIDE, MODULE_ID.CT_EXCITATION_CURVE,
                         MODULE_ID.CT_WINDING_OR_BURDEN_RESISTANCE, MODULE_ID.CT_VOLTAGE_WITHSTAND, MODULE_ID.CT_POLARITY_BY_IMPULSES,
                         MODULE_ID.CT_RATIO_POLARITY_VOLTAGE_MODE, MODULE_ID.CT_ROGOWSKY_RATIO, MODULE_ID.CT_LOW_POWER_RATIO, MODULE_ID.CB_MANUAL_MEASURE, MODULE_ID.CB_RESISTANCE
                        Return False
                    Case Else
                        Return False
                End Select
            Else
                ' Every other hardware model may start any module.
                Return True
            End If

        Catch ex As Exception
            ' When an error occurs, the start is refused.
            ManageInternalError(ex)
            Return False
        End Try


    End Function

    Private Sub btnTreeSTB_Click(sender As Object, e As EventArgs) Handles btnTreeSTB.Click

        If plantSTB Is Nothing Then Exit Sub

        ' The file name is cleared first so that closing the dialog without a choice leaves it
        ' Nothing, which keeps a previously chosen plant file from being loaded again.
        plantSTB.PropertyFileName = Nothing
        plantSTB.ShowDialog()

        ' LoadFileSTS takes an array, so the single chosen file is wrapped in a one-element array.
        Dim fileNames(0) As String
        If plantSTB.PropertyFileName IsNot Nothing Then
            fileNames(0) = plantSTB.PropertyFileName
            LoadFileSTS(fileNames)
        End If

    End Sub

End Class

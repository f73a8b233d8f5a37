' Builds demonstration data: it picks a random output range allowed by a module's mask, loads CT
' excitation curve points from text files in the startup folder, and fills manual-measure and
' polarity result structures with random settings and formula-derived readings. Both generators
' seed Rnd with Randomize and then call GetOutputRandomRange, which draws from that sequence. The
' three Demo functions push their name onto gcNomProc on entry and remove it at ExitForm. Errors
' are passed to GestError, whose answer decides whether to retry the line, skip it or leave
' through ExitForm.
Option Compare Text

Imports System
Imports System.IO
Imports System.Text


Imports System.IO.Ports

Imports System.Math

Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports System.Drawing.FontFamily
Imports System.Windows.Forms

Imports System.Data.Odbc

Imports Microsoft.VisualBasic
Imports Microsoft.Win32
Imports System.Runtime.InteropServices


Imports Ext_Controls

Imports System.Reflection

Imports STSPrint
Imports STSPrint.PrintJobs
Imports STSPrint.Utilities
Imports STSPrint.CommonEnums
Imports STSPrint.structures
Imports STSPrint.modShowUnits

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns a range index chosen at random among the bits set in the mask from
    ''' ComboOutputsHIGHIACGetMask; the per-module value set by the Select Case is only a fallback
    ''' kept when the random search finds no set bit.
    ''' </summary>
    Private Function GetOutputRandomRange(ByVal ModuleID As MODULE_ID, ByVal MyData As MDDatabase.structDatabase) As RANGE_OUTPUTS

        Dim i As Integer
        Dim aux_mask As Integer

        ' retrieve the possible outputs according to module type and the available drivers
        aux_mask = ComboOutputsHIGHIACGetMask(ModuleID, MyData)
        ' Default in case no branch below assigns a value.
        GetOutputRandomRange = RANGE_OUTPUTS.AC_800A_

        Select Case ModuleID

            'SPECIFIC COMBOS
            Case MODULE_ID.MANUAL_MEASURE, MODULE_ID.CT_MANUAL_MEASURE, _
            MODULE_ID.VT_MANUAL_MEASURE, _
             MODULE_ID.PT_MANUAL_MEASURE, _
             MODULE_ID.CB_MANUAL_MEASURE
                GetOutputRandomRange = RANGE_OUTPUTS.AC_800A_

            Case MODULE_ID.CT_RATIO_POLARITY_CURRENT_MODE
                GetOutputRandomRange = RANGE_OUTPUTS.AC_800A_
            Case MODULE_ID.CT_BURDEN_SECONDARY_SIDE
                GetOutputRandomRange = RANGE_OUTPUTS.AC_6A_
            Case MODULE_ID.CT_EXCITATION_CURVE
                GetOutputRandomRange = RANGE_OUTPUTS.OFF_
            Case MODULE_ID.CT_WINDING_OR_BURDEN_RESISTANCE
                GetOutputRandomRange = RANGE_OUTPUTS.AC_800A_
            Case MODULE_ID.CT_VOLTAGE_WITHSTAND
                GetOutputRandomRange = RANGE_OUTPUTS.AC_2kV_

            Case MODULE_ID.CT_POLARITY_BY_IMPULSES, MODULE_ID.VT_POLARITY_BY_IMPULSES
                GetOutputRandomRange = RANGE_OUTPUTS.AC_2kV_
            Case MODULE_ID.CT_RATIO_POLARITY_VOLTAGE_MODE
                GetOutputRandomRange = RANGE_OUTPUTS.OFF_

            Case MODULE_ID.CT_ROGOWSKY_RATIO
                GetOutputRandomRange = RANGE_OUTPUTS.AC_800A_
            Case MODULE_ID.CT_LOW_POWER_RATIO
                GetOutputRandomRange = RANGE_OUTPUTS.AC_800A_

            Case MODULE_ID.VT_RATIO, MODULE_ID.VT_RATIO_ELECTRONICS
                GetOutputRandomRange = RANGE_OUTPUTS.AC_500V_
            Case MODULE_ID.VT_BURDEN
                GetOutputRandomRange = RANGE_OUTPUTS.AC_140V_
            Case MODULE_ID.VT_VOLTAGE_WITHSTAND
                GetOutputRandomRange = RANGE_OUTPUTS.AC_2kV_

            'AUTOMATICS
            'TAN DELTA
            Case MODULE_ID.TANGENT_DELTAAUTO, MODULE_ID.CT_TANGENT_DELTAAUTO, _
            MODULE_ID.VT_TANGENT_DELTAAUTO, MODULE_ID.PT_TANGENT_DELTAAUTO, _
             MODULE_ID.CB_TANGENT_DELTAAUTO
                GetOutputRandomRange = RANGE_OUTPUTS.OFF_
                'PT
            Case MODULE_ID.PT_NO_LOAD_CURRENT
                GetOutputRandomRange = RANGE_OUTPUTS.AC_2kV_

            Case MODULE_ID.PT_WINDING_RESISTANCE, MODULE_ID.PT_WINDING_RESISTANCE_AUTO
                GetOutputRandomRange = RANGE_OUTPUTS.DC_6A_


            ' Modules not listed fall back to OFF_.
            Case Else
                GetOutputRandomRange = RANGE_OUTPUTS.OFF_
        End Select

        'get a random output among the available ones
        Do
            ' Draws an index from 0 to 25, because Rnd is below 1; Rnd is not reseeded here and
            ' relies on the caller's Randomize.
            Dim num As Integer = CInt(Math.Floor(26 * Rnd())) + 0
            ' Bit test: with a mask of 136 (bits 3 and 7), a draw of 7 gives 136 And 128 = 128, so
            ' range index 7 is returned.
            If (aux_mask And CLng(2 ^ num)) = 2 ^ num Then
                GetOutputRandomRange = CType(num, RANGE_OUTPUTS)
                Exit Do
            Else
                i += 1
                ' Only misses are counted, so after 51 misses the per-module fallback stands; a
                ' mask of 0 always ends here.
                If i > 50 Then
                    Exit Do
                End If
            End If
        Loop

    End Function
    ''' <summary>
    ''' Reads XAxes&lt;Idx&gt;.txt and YAxes&lt;Idx&gt;.txt from the startup folder into XValues and
    ''' YValues, splitting on ";", and returns the number of X points, or 0 when no X file is found.
    ''' </summary>
    Private Function DemoLoadCTExc_XYValues(ByVal Idx As Integer, ByRef XValues() As Double, ByRef YValues() As Double) As Integer

        gcNomProc.Add("FrmMenu:DemoLoadCTExc_XYValues")
        On Error GoTo Errore

        Dim CTData As String
        Dim FullFileName() As String
        Dim i As Integer
        Dim FileIdx As Integer
        Dim fsNom As System.IO.FileStream 'Used for reading 

        Dim swCTData As System.IO.StreamReader
        Dim dataValues() As String

        ' Stays 0 if either file is missing, so callers can treat 0 as no data.
        DemoLoadCTExc_XYValues = 0

        ReDim FullFileName(1)
        FullFileName(0) = Application.StartupPath
        AddDirSep(FullFileName(0))
        FullFileName(0) &= "XAxes" & Idx & ".txt"
        ' A missing file for the requested index falls back to index 0; if that is missing too,
        ' nothing is read.
        If Not System.IO.File.Exists(FullFileName(0)) Then
            Idx = 0
            FullFileName(0) = Application.StartupPath
            AddDirSep(FullFileName(0))
            FullFileName(0) &= "XAxes" & Idx & ".txt"
            If Not System.IO.File.Exists(FullFileName(0)) Then
                GoTo ExitForm
            End If
        End If

        FullFileName(1) = Application.StartupPath
        AddDirSep(FullFileName(1))
        FullFileName(1) &= "YAxes" & Idx & ".txt"
        ' The Y file is looked up separately, so an X file at Idx can be paired with YAxes0.txt.
        If Not System.IO.File.Exists(FullFileName(1)) Then
            Idx = 0
            FullFileName(1) = Application.StartupPath
            AddDirSep(FullFileName(1))
            FullFileName(1) &= "YAxes" & Idx & ".txt"
            If Not System.IO.File.Exists(FullFileName(1)) Then
                GoTo ExitForm
            End If
        End If

        ' Pass 0 reads X and fixes the point count; pass 1 reads Y and fits it to that count.
        For FileIdx = 0 To 1
            'READ THE  ASCII FILE
            fsNom = New System.IO.FileStream(FullFileName(FileIdx), IO.FileMode.Open)
            swCTData = New System.IO.StreamReader(fsNom)

            'LEGGO IL FILE COMPLETO
            CTData = swCTData.ReadToEnd
            swCTData.Close()
            fsNom.Close()

            'dataValue DIVIDE I DATI IN MODO DA AVERE UN ARRAY CON UN DATO PER ELEMENTO (";" COME DIVISORE)
            dataValues = Split(CTData, ";")
            If dataValues Is Nothing Then GoTo ExitForm

            If FileIdx = 0 Then
                ReDim XValues(0 To dataValues.GetUpperBound(0))
                ' The X field count becomes the return value and the target length for Y.
                DemoLoadCTExc_XYValues = dataValues.GetUpperBound(0) + 1
            Else
                ReDim YValues(0 To dataValues.GetUpperBound(0))
            End If


            For i = dataValues.GetLowerBound(0) To dataValues.GetUpperBound(0)
                'PUREMENTE X
                If FileIdx = 0 Then
                    XValues(i) = ourVal(dataValues(i))
                Else
                    'QUI DEVO RIDIMENSIONARE IN MODO DA AVERE SEMPRE LO STESSO NUMERO DI PUNTI
                    If i < DemoLoadCTExc_XYValues Then YValues(i) = ourVal(dataValues(i))
                    ' Trims or pads Y to the X count: with 5 X and 3 Y fields, Y is grown to 5 at
                    ' i = 0 and entries 3 and 4 stay 0; with 7 Y fields it shrinks to 5 and the i
                    ' check skips fields 5 and 6.
                    If YValues.GetUpperBound(0) <> DemoLoadCTExc_XYValues - 1 Then
                        ReDim Preserve YValues(0 To DemoLoadCTExc_XYValues - 1)
                    End If
                End If
            Next i

        Next

        GoTo ExitForm

Errore:

        ' GestError result 1 retries the failing line, 2 continues after it, and any other value
        ' falls through to ExitForm.
        nGestError = GestError()
        If nGestError = 1 Then
            Resume
        ElseIf nGestError = 2 Then
            Resume Next
        ElseIf nGestError = 0 Then
        End If

ExitForm:
        ' Removes the entry at position Count, pairing with the Add made on entry so gcNomProc
        ' mirrors the call chain.
        gcNomProc.Remove(gcNomProc.Count)

    End Function
    ''' <summary>
    ''' Fills MM with random manual-measure settings and 1 to 10 measures built from fixed formulas;
    ''' returns True only when the end of the body is reached.
    ''' </summary>
    Private Function DemoGenerateManMeasures(ByVal ResultType As RESULT_TYPE, ByVal MyData As STSPrint.MDDatabase.structDatabase, ByRef MM As STSPrint.structures.struct_MANMEASURE) As Boolean
        gcNomProc.Add("FrmMenu:DemoGenerateManMeasures")
        On Error GoTo Errore

        Dim Idx As Integer
        Dim aux_value As Integer

        DemoGenerateManMeasures = False

        Randomize()

        '[3] RESULT CHARACTERISTICS

        aux_value = CInt(Math.Floor(5 * Rnd())) + 1
        MM.OrdinalKey = 0


        ' Floor(1 * Rnd()) is always 0, so evaluated always gets the enum's 0 value.
        aux_value = CInt(Math.Floor(1 * Rnd())) + 0
        MM.Evaluation.evaluated = CType(aux_value, EVALUATED_)

        aux_value = CInt(Math.Floor(4 * Rnd())) + 0
        MM.Evaluation.execution = CType(aux_value, EXECUTION_)

        MM.Evaluation.data = Now


        '[337] MANUAL MEASURE COMBO
        'PROVA LOADED A FALSE PER DEFAULT
        MM.isLoaded = False
        ' Uses the MANUAL_MEASURE fallback (AC_800A_) only if the random mask search fails.
        MM.TestSettings.Output = GetOutputRandomRange(MODULE_ID.MANUAL_MEASURE, MyData)
        MM.TestSettings.Frequency = 50

        ' A value of 0 or 1, so SyncV1AC is True about half the time.
        aux_value = CInt(Math.Floor(2 * Rnd()))
        MM.TestSettings.SyncV1AC = IIf(aux_value = 0, True, False)

        MM.TestSettings.OutputValue = 200

        aux_value = CInt(Math.Floor(15 * Rnd())) + 0
        MM.TestSettings.Trigger = CType(aux_value, MANMEASURE_TRIGGER)

        ' The threshold runs from 0.0 to 1.0 in steps of 0.1.
        MM.TestSettings.TriggerThreshold = CInt(Math.Floor(11 * Rnd())) / 10


        MM.TestSettings.BinaryStatus = 0
        MM.TestSettings.BinaryType = 0

        ' TriggerTime runs from 0.0 to 100.0 in steps of 0.1.
        MM.TestSettings.TriggerTime = CInt(Math.Floor(1001 * Rnd())) / 10

        aux_value = CInt(Math.Floor(2 * Rnd()))
        MM.TestSettings.SwitchOff = IIf(aux_value = 0, True, False)

        ' aux_value is Integer, so the 0.000 to 1.000 quotient is rounded on assignment and
        ' TriggerResult gets 0 or 1 (0.734 becomes 1).
        aux_value = CInt(Math.Floor(1001 * Rnd())) / 1000
        MM.TestSettings.TriggerResult = aux_value


        'VERO E PROPIO MANUAL MEAS
        MM.Meas1 = 10
        MM.Meas2 = 4
        MM.Calc1 = 0
        MM.Calc2 = 0

        ' Int of a value from 1 up to just under 11 gives 1 to 10 measures.
        Idx = Int(10 * Rnd() + 1)
        If Idx = 0 Then Idx = 1

        ReDim MM.Measures(0 To Idx - 1)

        ' For the first entry (Idx = 0): TriggerResult 1.15, Meas1 7.875 at 0.8833, Meas2 about
        ' 9.443; for Idx = 1, TriggerResult 0.4 and Meas1 15.75 at 3.5332.
        For Idx = MM.Measures.GetLowerBound(0) To MM.Measures.GetUpperBound(0)

            'ORDINAL NUMBER CELL SELECTED
            MM.Measures(Idx).Number = Idx + 1

            'TRIGGER
            MM.Measures(Idx).TriggerResult = (0.15 + 1 / (Idx + 1) ^ 2)

            'MEAS1
            MM.Measures(Idx).Meas1.Value = 15.75 * (Idx + 1) / 2
            MM.Measures(Idx).Meas1.Phase = 0.8833 * (Idx + 1) ^ 2

            'MEAS2
            MM.Measures(Idx).Meas2.Value = 28.33 * (1 / (Idx + 3))
            MM.Measures(Idx).Meas2.Phase = 98.33

            'CALC1
            MM.Measures(Idx).Calc1.Value = 25.12
            ' CastTo360 is applied to the negative phases, -3.77 here for Idx = 0.
            MM.Measures(Idx).Calc1.Phase = CastTo360(-18.85 * (1 / (Idx + 5)))

            'CALC2
            MM.Measures(Idx).Calc2.Value = 47.88
            MM.Measures(Idx).Calc2.Phase = CastTo360(-29.33 * (Idx + 3))

        Next Idx

        ' Reached only when no error jumped to Errore, or when GestError chose to resume.
        DemoGenerateManMeasures = True

        GoTo ExitForm
Errore:

        nGestError = GestError()
        If nGestError = 1 Then
            Resume
        ElseIf nGestError = 2 Then
            Resume Next
        ElseIf nGestError = 0 Then
        End If
ExitForm:

        gcNomProc.Remove(gcNomProc.Count)

    End Function
    ''' <summary>
    ''' Fills Pol with random polarity settings and 0 to 5 test points, each with a label, a phase
    ''' shift and a random execution state.
    ''' </summary>
    Private Function DemoGeneratePolarity(ByVal ResultType As RESULT_TYPE, ByVal MyData As STSPrint.MDDatabase.structDatabase, ByRef Pol As STSPrint.structures.struct_POLARITY) As Boolean
        gcNomProc.Add("FrmMenu:DemoGeneratePolarity")
        On Error GoTo Errore

        Dim Idx As Integer
        Dim Value As Integer

        DemoGeneratePolarity = False

        Randomize()

        '[3] RESULT CHARACTERISTICS

        Pol.OrdinalKey = 0

        'PROVA LOADED A FALSE PER DEFAULT
        Pol.isLoaded = False

        ' Uses the VT_POLARITY_BY_IMPULSES fallback (AC_2kV_) only if the random mask search
        ' fails.
        Pol.Range = GetOutputRandomRange(MODULE_ID.VT_POLARITY_BY_IMPULSES, MyData)

        ' Gives 0.0 to 4.9 in steps of 0.1.
        Pol.TestCurrent = Math.Floor(50 * Rnd()) / 10

        Pol.Detector = 0

        ' Ton and Toff each take 0.000 to 1.000 in steps of 0.001.
        Pol.Ton = CInt(Math.Floor(1001 * Rnd())) / 1000
        Pol.Toff = CInt(Math.Floor(1001 * Rnd())) / 1000

        ' Gives 0 to 5 test points.
        Idx = CInt(Math.Floor(6 * Rnd()))

        ' When Idx is 0 this declares bounds 0 To -1, an empty array, and the loop below runs no
        ' times.
        ReDim Pol.TestPoints(0 To Idx - 1)

        For Idx = Pol.TestPoints.GetLowerBound(0) To Pol.TestPoints.GetUpperBound(0)
            'ORDINAL NUMBER CELL SELECTED
            Pol.TestPoints(Idx).Number = Idx + 1
            Pol.TestPoints(Idx).Location = "DEMO POL " & Idx + 1
            ' Point n gets 30 * n degrees, so five points span 30 to 150.
            Pol.TestPoints(Idx).PhaseShift = CastTo360(30 * (Idx + 1))

            Value = CInt(Math.Floor(4 * Rnd())) + 0
            Pol.TestPoints(Idx).Evaluate.execution = CType(Value, EXECUTION_)

            Value = CInt(Math.Floor(1 * Rnd())) + 0
            Pol.TestPoints(Idx).Evaluate.evaluated = CType(Value, EVALUATED_)

            Pol.TestPoints(Idx).Evaluate.data = Now
        Next Idx


        ' Reached only when no error jumped to Errore, or when GestError chose to resume.
        DemoGeneratePolarity = True

        GoTo ExitForm
Errore:

        nGestError = GestError()
        If nGestError = 1 Then
            Resume
        ElseIf nGestError = 2 Then
            Resume Next
        ElseIf nGestError = 0 Then
        End If
ExitForm:

        gcNomProc.Remove(gcNomProc.Count)

    End Function

End Class

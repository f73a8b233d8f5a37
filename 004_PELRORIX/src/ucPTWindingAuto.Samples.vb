Imports OxyPlot

Partial Public Class ucPTWindingAuto
    Inherits UserControl

    ''' <summary>
    ''' The dynamic-measure samples of one measure for the .xls export, from sample firstSample on:
    ''' lstTime gets the plotted current (A) and lstResistance the corrected resistance (Ω), both
    ''' against time in seconds. The values are the ones GetDataPoints plots: samples in millionths,
    ''' current as a magnitude floored at 0.0001 A, the FFT or plain current as CheckFFTUse decides.
    ''' A measure without waves adds nothing. The FFT window follows the record's SW_Version, which
    ''' CalculateImpedanceWithMovingFFT reads from m_MyData (the caller passes the same version);
    ''' the samples are read the same way for every testRange.
    ''' </summary>
    Private Sub GetPTWindingAutoSamples(ByVal swVersion As Integer, ByVal item As structures.struct_PTWinding_Measures, ByVal testRange As CommonEnums.RANGE_OUTPUTS, ByVal firstSample As Integer, ByVal lstTime As List(Of DataPoint), ByVal lstResistance As List(Of DataPoint))
        If item.WaveCurrentValues Is Nothing OrElse item.WaveCurrentValues.Length = 0 OrElse item.WaveVoltageValues Is Nothing Then Exit Sub

        Dim divisor As Integer = item.WaveDivisor
        ' A stored divisor of 0 means 2, as in GetDataPoints.
        If divisor = 0 Then divisor = 2

        Dim bytesV() As Byte = Decompress(item.WaveVoltageValues)
        Dim bytesI() As Byte = Decompress(item.WaveCurrentValues)
        Dim rawV(Buffer.ByteLength(bytesV) \ 4 - 1) As Integer
        Dim rawI(Buffer.ByteLength(bytesI) \ 4 - 1) As Integer
        Buffer.BlockCopy(bytesV, 0, rawV, 0, Buffer.ByteLength(bytesV))
        Buffer.BlockCopy(bytesI, 0, rawI, 0, Buffer.ByteLength(bytesI))

        ' The voltage wave sets the length, so the current wave must have at least as many samples.
        Dim n As Integer = rawV.Length
        If n = 0 Then Exit Sub
        Dim volts(n - 1), amps(n - 1), offsetV(n - 1), offsetI(n - 1), impFFT(n - 1), impLoading(n - 1) As Double
        For k As Integer = 0 To n - 1
            volts(k) = rawV(k) / 1000000
            amps(k) = Math.Abs(rawI(k)) / 1000000
            If amps(k) < 0.0001 Then amps(k) = 0.0001
        Next

        CalculateImpedanceWithMovingFFT(divisor, volts, amps, offsetV, offsetI, impFFT, impLoading)

        Dim plotI() As Double = amps
        If CheckFFTUse(True, divisor, amps) Then plotI = offsetI
        Dim resistance(n - 1) As Double
        CalculateCorrectedImpedance(resistance, plotI, offsetV(0))

        ' Samples per second; with divisor 2, sample 625 is at 0.1 s.
        Dim rate As Integer = 12500 / divisor
        For k As Integer = Math.Max(firstSample, 0) To n - 1
            lstTime.Add(New DataPoint(k / rate, plotI(k)))
            lstResistance.Add(New DataPoint(k / rate, resistance(k)))
        Next
    End Sub

End Class

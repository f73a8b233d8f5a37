Option Compare Text

Public Class ArrayTools

    'Reverses the byte array with endianness https://mcmap.net/q/349203/-net-howto-convert-endian-big-to-little-and-vice-versa
    Public Shared Function ReverseBytes(ByVal inArray() As Byte) As Byte()
        Try
            Dim highCtr As Integer = inArray.Length - 1
            Dim temp As Byte

            ' Reverses in place and returns the same array, so the caller's array is changed too.
            ' With an odd length the middle byte stays put, and an empty array comes back
            ' unchanged.
            For ctr As Integer = 0 To inArray.Length \ 2 - 1
                temp = inArray(ctr)
                inArray(ctr) = inArray(highCtr)
                inArray(highCtr) = temp
                highCtr -= 1
            Next
            Return inArray
        Catch ex As Exception
        End Try
        ' Reached only after an exception. A Nothing input fails on Length, so Nothing is
        ' returned.
        Return inArray
    End Function


    'Returns the checksum on the array
    Public Shared Function CheckSum(ByVal inArray() As Byte, len As Integer) As Byte
        ' XOR of the first Math.Min(len, Length) bytes, skipping an EOT that directly follows an
        ' STX. For example, {2,4,3} gives 2 Xor 3 = 1. A len of zero or less returns 0.
        Try
            Dim temp As Byte = 0
            Dim prevTemp As Byte = 0

            For ctr As Integer = 0 To (Math.Min(len, inArray.Length) - 1)
                ' The skipped 4 becomes prevTemp, so in {2,4,4} the second 4 is counted.
                If prevTemp = 2 AndAlso inArray(ctr) = 4 Then
                    prevTemp = inArray(ctr)
                Else
                    prevTemp = inArray(ctr)
                    temp = temp Xor inArray(ctr)
                End If
            Next

            Return temp


        Catch ex As Exception
        End Try
        Return 0
    End Function

    'Search for the control char STX(2) and add additional EOT(4) char
    Public Shared Function CheckControlChar(ByVal inArray() As Byte) As Byte()
        Dim outArray As New List(Of Byte)()
        Try
            ' Every STX is followed by an EOT, so {2,3} becomes {2,4,3}. CheckSum and
            ' SizeWithoutEOT skip that added byte again.
            For index As Integer = 0 To inArray.Length - 1
                outArray.Add(inArray(index))
                If inArray(index) = &H2 Then
                    outArray.Add(&H4)
                End If
            Next
        Catch ex As Exception
        End Try
        ' An empty input gives an empty array. A Nothing input gives an empty array too, because
        ' the exception is caught.
        Return outArray.ToArray()
    End Function

    ''' <summary>
    ''' Counts bytes as they were before EOTs were added, so {2,4,3} gives 2.
    ''' </summary>
    Public Shared Function SizeWithoutEOT(ByVal inArray() As Byte) As UInt32
        Try
            Dim temp As UInt32 = 0
            Dim prevTemp As Byte = 0

            For ctr As Integer = 0 To (inArray.Length - 1)
                If prevTemp = &H2 AndAlso inArray(ctr) = &H4 Then
                    prevTemp = inArray(ctr)
                Else
                    prevTemp = inArray(ctr)
                    temp += 1
                End If
            Next

            Return temp


        Catch ex As Exception
        End Try
        Return 0
    End Function

End Class

Public Class Complex

    Public Structure ComplexPoint
        Public x, y As Double
    End Structure
    ''' <summary>
    ''' ComplexPoint is a value type, so cp returns a copy. To change a value, assign a whole
    ''' ComplexPoint to cp.
    ''' </summary>
    Private m_complex As ComplexPoint

    Public Sub New()

        m_complex.x = 0.0
        m_complex.y = 0.0
    End Sub

    Public Sub New(ByVal re As Double, ByVal im As Double)

        m_complex.x = re
        m_complex.y = im
    End Sub

    Public Property cp() As ComplexPoint
        Get
            Return m_complex
        End Get
        Set(ByVal value As ComplexPoint)
            m_complex.x = value.x
            m_complex.y = value.y
        End Set
    End Property


    Public ReadOnly Property Magnitude() As Double
        Get
            '# magnitude is the modulus of a complex number (absolute value)
            Return Math.Sqrt(m_complex.x ^ 2 + m_complex.y ^ 2)
        End Get
    End Property

    Public ReadOnly Property Phase() As Double
        Get
            '# phase is the angle of the complex number measured in radians
            If m_complex.x = 0.0 Then
                If (m_complex.y > 0) Then
                    Return Math.PI / 2.0
                ElseIf m_complex.y = 0.0 Then
                    Return 0
                Else
                    Return -Math.PI / 2.0
                End If
            Else
                Return Math.Atan2(m_complex.y, m_complex.x)
            End If
        End Get
    End Property
End Class

Public Module complexcalculations

    ' the addition operator adds two complex numbers
    Public Function ComplexSum(ByVal a As Complex, ByVal b As Complex) As Complex

        Return New Complex(a.cp.x + b.cp.x, a.cp.y + b.cp.y)

    End Function

    ' the subtraction operator subtracts two complex numbers
    Public Function ComplexSubtract(ByVal a As Complex, ByVal b As Complex) As Complex

        Return New Complex(a.cp.x - b.cp.x, a.cp.y - b.cp.y)
    End Function

    ' the multiplication operator multiplies two complex numbers
    Public Function ComplexMultiply(ByVal a As Complex, ByVal b As Complex) As Complex

        Return New Complex(a.cp.x * b.cp.x - a.cp.y * b.cp.y, a.cp.y * b.cp.x + a.cp.x * b.cp.y)
    End Function


    '# inversereal returns a complex number whose real part has been
    '# replaced by its additive inverse
    Public Function ComplexInvertReal(ByVal a As Complex) As Complex
        Return New Complex(-a.cp.x, a.cp.y)
    End Function


    '# inverseimag returns a complex number whose imaginary part has
    '# been replaced by its additive inverse
    Public Function ComplexInvertImag(ByVal a As Complex) As Complex
        Return New Complex(a.cp.x, -a.cp.y)
    End Function

    ' the division operator divides two complex numbers
    Public Function ComplexDivide(ByVal a As Complex, ByVal b As Complex) As Complex
        '# division uses the definition

        '#     a   a*conj(b)       a.x*b.x + a.y*b.y     a.y*b.x - a.x*b.y
        '#     - = --------------- = ----------------- + --------------------i
        '#     b   bmag^2          b.x^2 + b.y^2         b.x^2 + b.y^2

        '#  Implementation note: we could divide a by b using the
        '#  statement 'a * inverse(b)' instead of the explicit
        '#  calculation below.  However, the following implementation
        '#  avoids an extra call to the complex subtraction method

        Dim temp1 = New Complex()
        ' b times conj(b) is |b|^2 with a zero imaginary part, so only its real part is used as
        ' the divisor.
        temp1 = ComplexMultiply(b, ComplexInvertImag(b))

        Dim temp2 = New Complex()
        temp2 = ComplexMultiply(a, ComplexInvertImag(b))

        ' (1+2i)/(1+i): temp1 = 2, temp2 = 3+i, result 1.5+0.5i. A zero b divides Doubles by zero
        ' and gives NaN or Infinity, with no exception.
        Return New Complex(temp2.cp.x / temp1.cp.x, temp2.cp.y / temp1.cp.x)

    End Function

    '# complexinvert returns the multiplicative inverse of a complex number
    Public Function ComplexInvert(ByVal a As Complex) As Complex
        Dim temp1 = New Complex()
        ' A zero input gives NaN parts.
        temp1 = ComplexDivide(New Complex(1.0, 0.0), a)
        Return temp1
    End Function


End Module

#Region " Constants "

''' <summary>
''' Class hold default constants that is being used across the solutions
''' </summary>
''' <remarks></remarks>
Public Class Constants

    '''''''Common protocol according to [OBEX] part'''''''''''
    ' Header :      <ENQ 05>
    ' Status :      <ACK 06>
    ' DataStart:    <STX 02>
    ' DataEnd:      <ETX 03>
    ' EOT :         <SKIP 04> : <STX 02> followed by <EOT 04> denotes that <STX 02> is part of the data
    Public Const ENQ As Byte = &H5
    Public Const ETX As Byte = &H3
    Public Const ACK As Byte = &H6
    ''' <summary>
    ''' Inside data, STX is sent as STX EOT, the pair CheckControlChar produces.
    ''' </summary>
    Public Const STX As Byte = &H2
    Public Const EOT As Byte = &H4

    Public Const DEVICE_ORDINAL_KEY As Byte = &H0

    Public Const INVALID_ID_OPERATION As Integer = 0 'No operation Id or unknown opeartion id
    ''' <summary>
    ''' Scan states are 1 to 4 and capture states are 5 to 8. The two sets never share a value, and
    ''' 0 means no operation or an unknown one.
    ''' </summary>
    Public Const SCAN_IN_PROGRESS As Integer = 1 'Scann is in progress
    Public Const SCAN_COMPLETED As Integer = 2 'Scan process completed
    Public Const SCAN_READY As Integer = 3 'Scan file if available and ready to fetch
    Public Const SCAN_FAIL As Integer = 4 'Scan File Failure

    Public Const CAPTUREINPROGRESS As Integer = 5 'Capture is in progress
    Public Const CAPTURECOMPLETED As Integer = 6 'Capture process completed
    Public Const CAPTUREFILEREADY As Integer = 7 'Capture file if available and ready to fetch
    Public Const CAPTUREFILEFAILURE As Integer = 8 'Capture file failure


    Public Shared ReadOnly IEC9_FOLDER As String = Application.StartupPath & "\IEC9"
    Public Const IEC9_ADAPTER_FILENAME As String = "NetworkAdapters.csv"
    Public Const IEC9_FILENAME As String = "Streams.csv"
    Public Const IEC9_FILE_EXTENSION As String = ".csv"
    Public Const IEC9_LOG_FILE_EXTENSION As String = ".log"

    ''' <summary>
    ''' This path ends in a separator, but IEC9_FOLDER does not, so joining a file name differs
    ''' between the two.
    ''' </summary>
    Public Shared ReadOnly HELP_IMAGES_FOLDER As String = Application.StartupPath & IO.Path.DirectorySeparatorChar & "HelpImages" & IO.Path.DirectorySeparatorChar
End Class
#End Region

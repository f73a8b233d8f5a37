' Declares nested helper types for the control: a class pairing an OxyPlot point with a separate X
' reference, and a structure of real and imaginary voltage and current arrays for input and
' output.
Imports OxyPlot
Imports OxyPlot.Axes
Imports OxyPlot.Series

Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel



Partial Public Class ucPTWindingAuto
    Inherits UserControl

    Partial Friend Class l
        Public cg As DataPoint
        Public ch As Double

        ''' <summary>
        ''' Measures from ch, not cg.X; for example X=3 and ch=5 gives 2.
        ''' </summary>
        Public Function GetDistanceToX(ByVal argPoint As DataPoint) As Double
            Return Math.Abs(argPoint.X - ch)
        End Function

        ''' <summary>
        ''' Uses exact Double equality, so X values that differ only by rounding do not match.
        ''' </summary>
        Public Function HasSameX(ByVal argPoint As DataPoint) As Boolean
            Return argPoint.X = cg.X
        End Function

    End Class

    Private Structure structDSPCalculations
        Public arrInRealVin() As Double
        Public arrInRealIin() As Double
        Public arrInImagVin() As Double
        Public arrInImagIin() As Double

        Public arrOutRealVin() As Double
        Public arrOutRealIin() As Double
        Public arrOutImagVin() As Double
        Public arrOutImagIin() As Double
    End Structure

End Class

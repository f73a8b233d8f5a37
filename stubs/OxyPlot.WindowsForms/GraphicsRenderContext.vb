' Stand-in for outside code that can't be had (the Windows Forms part of a plotting library): a
' render context that draws what the plot model asks for with System.Drawing.
Imports System.Drawing.Drawing2D
Imports System.Linq
Imports OxyPlot

''' <summary>
''' Draws an OxyPlot model's primitives onto a System.Drawing Graphics, which the caller must set
''' before each render because every method draws on it. Each draw call converts OxyPlot colours,
''' points and rectangles to their System.Drawing forms. It skips invisible colours, fewer than two
''' points or non-positive thickness, and creates and disposes its pen, brush and font within that
''' call. Text is measured first, shifted back by its alignment, and rotated about its anchor inside
''' a saved and restored Graphics state.
''' </summary>
Friend Class GraphicsRenderContext
    Inherits RenderContextBase

    Private Shared ReadOnly TextFormat As StringFormat = CreateTextFormat()

    ' Set by the control before each render.
    Public Property Graphics As Graphics

    Public Sub New()
        RendersToScreen = True
    End Sub

    Private Shared Function CreateTextFormat() As StringFormat
        Dim f As StringFormat = DirectCast(StringFormat.GenericTypographic.Clone(), StringFormat)
        f.FormatFlags = f.FormatFlags Or StringFormatFlags.MeasureTrailingSpaces
        Return f
    End Function

    Private Shared Function ToColor(ByVal c As OxyColor) As Color
        Return Color.FromArgb(c.A, c.R, c.G, c.B)
    End Function

    Private Shared Function ToPoints(ByVal points As IList(Of ScreenPoint)) As PointF()
        Return points.Select(Function(p) New PointF(CSng(p.X), CSng(p.Y))).ToArray()
    End Function

    Private Shared Function ToRectangle(ByVal r As OxyRect) As RectangleF
        Return New RectangleF(CSng(r.Left), CSng(r.Top), CSng(r.Width), CSng(r.Height))
    End Function

    Private Shared Function CreatePen(ByVal stroke As OxyColor, ByVal thickness As Double, Optional ByVal dashArray() As Double = Nothing, Optional ByVal lineJoin As OxyPlot.LineJoin = OxyPlot.LineJoin.Miter) As Pen
        Dim pen As New Pen(ToColor(stroke), CSng(thickness))
        ' The dash lengths are in pen widths; zero lengths are not allowed.
        If dashArray IsNot Nothing AndAlso dashArray.Length > 0 Then
            pen.DashPattern = dashArray.Select(Function(d) CSng(Math.Max(d, 0.1))).ToArray()
        End If
        Select Case lineJoin
            Case OxyPlot.LineJoin.Round : pen.LineJoin = Drawing2D.LineJoin.Round
            Case OxyPlot.LineJoin.Bevel : pen.LineJoin = Drawing2D.LineJoin.Bevel
            Case Else : pen.LineJoin = Drawing2D.LineJoin.Miter
        End Select
        Return pen
    End Function

    Private Shared Function CreateFont(ByVal fontFamily As String, ByVal fontSize As Double, ByVal fontWeight As Double) As Font
        ' Sizes are in 1/96 inch, that is pixels at 96 dpi; 700 and more is bold.
        Dim style As FontStyle = If(fontWeight >= 700, FontStyle.Bold, FontStyle.Regular)
        Return New Font(If(String.IsNullOrEmpty(fontFamily), "Segoe UI", fontFamily), CSng(Math.Max(fontSize, 1)), style, GraphicsUnit.Pixel)
    End Function

    Private Sub SetSmoothing(ByVal aliased As Boolean)
        Graphics.SmoothingMode = If(aliased, SmoothingMode.None, SmoothingMode.AntiAlias)
    End Sub

    Public Overrides Sub DrawLine(ByVal points As IList(Of ScreenPoint), ByVal stroke As OxyColor, ByVal thickness As Double, ByVal dashArray() As Double, ByVal lineJoin As OxyPlot.LineJoin, ByVal aliased As Boolean)
        If points.Count < 2 OrElse stroke.IsInvisible() OrElse thickness <= 0 Then Return
        SetSmoothing(aliased)
        Using pen As Pen = CreatePen(stroke, thickness, dashArray, lineJoin)
            Graphics.DrawLines(pen, ToPoints(points))
        End Using
    End Sub

    Public Overrides Sub DrawPolygon(ByVal points As IList(Of ScreenPoint), ByVal fill As OxyColor, ByVal stroke As OxyColor, ByVal thickness As Double, ByVal dashArray() As Double, ByVal lineJoin As OxyPlot.LineJoin, ByVal aliased As Boolean)
        If points.Count < 2 Then Return
        SetSmoothing(aliased)
        Dim pts() As PointF = ToPoints(points)
        If fill.IsVisible() Then
            Using b As New SolidBrush(ToColor(fill))
                Graphics.FillPolygon(b, pts)
            End Using
        End If
        If stroke.IsVisible() AndAlso thickness > 0 Then
            Using pen As Pen = CreatePen(stroke, thickness, dashArray, lineJoin)
                Graphics.DrawPolygon(pen, pts)
            End Using
        End If
    End Sub

    Public Overrides Sub DrawEllipse(ByVal rect As OxyRect, ByVal fill As OxyColor, ByVal stroke As OxyColor, ByVal thickness As Double)
        Dim r As RectangleF = ToRectangle(rect)
        SetSmoothing(False)
        If fill.IsVisible() Then
            Using b As New SolidBrush(ToColor(fill))
                Graphics.FillEllipse(b, r)
            End Using
        End If
        If stroke.IsVisible() AndAlso thickness > 0 Then
            Using pen As Pen = CreatePen(stroke, thickness)
                Graphics.DrawEllipse(pen, r)
            End Using
        End If
    End Sub

    Public Overrides Sub DrawRectangle(ByVal rect As OxyRect, ByVal fill As OxyColor, ByVal stroke As OxyColor, ByVal thickness As Double)
        Dim r As RectangleF = ToRectangle(rect)
        SetSmoothing(True)
        If fill.IsVisible() Then
            Using b As New SolidBrush(ToColor(fill))
                Graphics.FillRectangle(b, r)
            End Using
        End If
        If stroke.IsVisible() AndAlso thickness > 0 Then
            Using pen As Pen = CreatePen(stroke, thickness)
                Graphics.DrawRectangle(pen, r.X, r.Y, r.Width, r.Height)
            End Using
        End If
    End Sub

    Public Overrides Sub DrawText(ByVal p As ScreenPoint, ByVal text As String, ByVal fill As OxyColor, ByVal fontFamily As String, ByVal fontSize As Double, ByVal fontWeight As Double, ByVal rotate As Double, ByVal halign As OxyPlot.HorizontalAlignment, ByVal valign As OxyPlot.VerticalAlignment, ByVal maxSize As OxySize?)
        If String.IsNullOrEmpty(text) OrElse fill.IsInvisible() Then Return
        Using font As Font = CreateFont(fontFamily, fontSize, fontWeight), brush As New SolidBrush(ToColor(fill))
            Dim size As SizeF = Graphics.MeasureString(text, font, PointF.Empty, TextFormat)
            If maxSize.HasValue Then
                size = New SizeF(Math.Min(size.Width, CSng(maxSize.Value.Width)), Math.Min(size.Height, CSng(maxSize.Value.Height)))
            End If
            ' Left/Top are -1, Center/Middle 0, Right/Bottom 1: the text moves back by 0, 1/2 or all of its size.
            Dim dx As Single = -(CInt(halign) + 1) / 2.0F * size.Width
            Dim dy As Single = -(CInt(valign) + 1) / 2.0F * size.Height
            Dim state As GraphicsState = Graphics.Save()
            Graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
            Graphics.TranslateTransform(CSng(p.X), CSng(p.Y))
            If rotate <> 0 Then Graphics.RotateTransform(CSng(rotate))
            Graphics.TranslateTransform(dx, dy)
            Graphics.DrawString(text, font, brush, New RectangleF(0, 0, size.Width + 1, size.Height + 1), TextFormat)
            Graphics.Restore(state)
        End Using
    End Sub

    Public Overrides Function MeasureText(ByVal text As String, ByVal fontFamily As String, ByVal fontSize As Double, ByVal fontWeight As Double) As OxySize
        If String.IsNullOrEmpty(text) Then Return New OxySize(0, 0)
        Using font As Font = CreateFont(fontFamily, fontSize, fontWeight)
            Dim size As SizeF = Graphics.MeasureString(text, font, PointF.Empty, TextFormat)
            Return New OxySize(size.Width, size.Height)
        End Using
    End Function

    Public Overrides Function SetClip(ByVal rect As OxyRect) As Boolean
        Graphics.SetClip(ToRectangle(rect))
        Return True
    End Function

    Public Overrides Sub ResetClip()
        Graphics.ResetClip()
    End Sub

End Class

' Stand-in for outside code that can't be had (a navigation bar of a third-party library): a
' header with the active band's text, the active band below it, then a large button per band
' (VisibleLargeButtons of them) and a row of small buttons for the rest. Clicking a button makes
' its band active.
Imports System.ComponentModel
Imports System.Linq

Public Class NaviBar
    Inherits ScrollableControl
    Implements ISupportInitialize

    ' A grip line between the band and the buttons, and the bottom border.
    Private Const GripHeight As Integer = 4
    Private Const BorderWidth As Integer = 1

    Private m_ActiveBand As NaviBand
    Private m_ButtonHeight As Integer = 32
    Private m_HeaderHeight As Integer = 28
    Private m_VisibleLargeButtons As Integer = 3
    Private m_LayoutStyle As NaviLayoutStyle

    Public Event ActiveBandChanging(ByVal sender As Object, ByVal e As NaviBandEventArgs)
    Public Event ActiveBandChanged(ByVal sender As Object, ByVal e As EventArgs)

    Public Sub New(ByVal container As IContainer)
        container.Add(Me)
        SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint, True)
    End Sub

    Public Property MinimizedButtonWidth As Integer
    Public Property ShowMinimizeButton As Boolean
    Public Property ShowMoreOptionsButton As Boolean

    Public Property ButtonHeight As Integer
        Get
            Return m_ButtonHeight
        End Get
        Set(ByVal value As Integer)
            m_ButtonHeight = value
            PerformLayout()
        End Set
    End Property

    Public Property HeaderHeight As Integer
        Get
            Return m_HeaderHeight
        End Get
        Set(ByVal value As Integer)
            m_HeaderHeight = value
            PerformLayout()
        End Set
    End Property

    Public Property VisibleLargeButtons As Integer
        Get
            Return m_VisibleLargeButtons
        End Get
        Set(ByVal value As Integer)
            m_VisibleLargeButtons = value
            PerformLayout()
        End Set
    End Property

    Public Property LayoutStyle As NaviLayoutStyle
        Get
            Return m_LayoutStyle
        End Get
        Set(ByVal value As NaviLayoutStyle)
            m_LayoutStyle = value
            Invalidate()
        End Set
    End Property

    ' Setting it raises ActiveBandChanging (a handler may cancel), then shows the band and raises
    ' ActiveBandChanged.
    Public Property ActiveBand As NaviBand
        Get
            Return m_ActiveBand
        End Get
        Set(ByVal value As NaviBand)
            If value Is m_ActiveBand Then Return
            Dim e As New NaviBandEventArgs(value)
            RaiseEvent ActiveBandChanging(Me, e)
            If e.Canceled Then Return
            m_ActiveBand = value
            ShowActiveBand()
            RaiseEvent ActiveBandChanged(Me, EventArgs.Empty)
        End Set
    End Property

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        SuspendLayout()
    End Sub

    Public Sub EndInit() Implements ISupportInitialize.EndInit
        ResumeLayout(True)
    End Sub

    Private Function Bands() As List(Of NaviBand)
        Return Controls.OfType(Of NaviBand)().ToList()
    End Function

    Private Function LargeCount() As Integer
        Return Math.Max(0, Math.Min(m_VisibleLargeButtons, Bands().Count))
    End Function

    ' Top of the first large button.
    Private Function ButtonsTop() As Integer
        Return Height - BorderWidth - (LargeCount() + 1) * m_ButtonHeight
    End Function

    Private Sub ShowActiveBand()
        For Each band As NaviBand In Bands()
            band.Visible = band Is m_ActiveBand
        Next
        PerformLayout()
        Invalidate()
    End Sub

    Protected Overrides Sub OnControlAdded(ByVal e As ControlEventArgs)
        MyBase.OnControlAdded(e)
        If TypeOf e.Control Is NaviBand Then
            If m_ActiveBand Is Nothing Then m_ActiveBand = DirectCast(e.Control, NaviBand)
            ShowActiveBand()
        End If
    End Sub

    Protected Overrides Sub OnControlRemoved(ByVal e As ControlEventArgs)
        MyBase.OnControlRemoved(e)
        If e.Control Is m_ActiveBand Then
            m_ActiveBand = Bands().FirstOrDefault()
            ShowActiveBand()
        End If
    End Sub

    Protected Overrides Sub OnLayout(ByVal levent As LayoutEventArgs)
        MyBase.OnLayout(levent)
        If m_ActiveBand IsNot Nothing Then
            Dim bandHeight As Integer = Math.Max(0, ButtonsTop() - GripHeight - m_HeaderHeight)
            m_ActiveBand.SetBounds(BorderWidth, m_HeaderHeight, Math.Max(0, Width - 2 * BorderWidth), bandHeight)
        End If
    End Sub

    ' The band whose button is at a point, or Nothing.
    Private Function BandAt(ByVal p As Point) As NaviBand
        Dim list As List(Of NaviBand) = Bands()
        Dim large As Integer = LargeCount()
        Dim top As Integer = ButtonsTop()
        If p.Y >= top AndAlso p.Y < top + large * m_ButtonHeight Then
            Return list((p.Y - top) \ m_ButtonHeight)
        End If
        If p.Y >= top + large * m_ButtonHeight AndAlso p.Y < Height - BorderWidth Then
            ' Small buttons are square and sit from the right edge, in band order.
            Dim fromRight As Integer = (Width - BorderWidth - 1 - p.X) \ m_ButtonHeight
            Dim index As Integer = list.Count - 1 - fromRight
            If fromRight >= 0 AndAlso index >= large Then Return list(index)
        End If
        Return Nothing
    End Function

    Protected Overrides Sub OnMouseClick(ByVal e As MouseEventArgs)
        MyBase.OnMouseClick(e)
        If e.Button <> MouseButtons.Left Then Return
        Dim band As NaviBand = BandAt(e.Location)
        If band IsNot Nothing Then ActiveBand = band
    End Sub

    Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
        MyBase.OnMouseMove(e)
        Cursor = If(BandAt(e.Location) Is Nothing, Cursors.Default, Cursors.Hand)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim g As Graphics = e.Graphics
        Dim list As List(Of NaviBand) = Bands()
        Dim large As Integer = LargeCount()
        Dim top As Integer = ButtonsTop()
        Dim lineColor As Color = SystemColors.ControlDark
        Dim activeColor As Color = If(m_LayoutStyle = NaviLayoutStyle.OneColumn, SystemColors.ControlLight, Color.FromArgb(201, 222, 245))
        Dim boldFont As New Font(Font, FontStyle.Bold)

        ' Header with the active band's text.
        Dim header As New Rectangle(0, 0, Width, m_HeaderHeight)
        Using b As New SolidBrush(SystemColors.Control)
            g.FillRectangle(b, header)
        End Using
        If m_ActiveBand IsNot Nothing Then
            TextRenderer.DrawText(g, m_ActiveBand.Text, boldFont, New Rectangle(6, 0, Width - 12, m_HeaderHeight), ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.Left Or TextFormatFlags.EndEllipsis)
        End If

        ' Grip and large buttons: image, then text.
        Using b As New SolidBrush(SystemColors.Control)
            g.FillRectangle(b, 0, top - GripHeight, Width, GripHeight)
        End Using
        Using pen As New Pen(lineColor)
            For i As Integer = 0 To large - 1
                Dim r As New Rectangle(0, top + i * m_ButtonHeight, Width, m_ButtonHeight)
                If list(i) Is m_ActiveBand Then
                    Using b As New SolidBrush(activeColor)
                        g.FillRectangle(b, r)
                    End Using
                End If
                Dim textLeft As Integer = 8
                If list(i).LargeImage IsNot Nothing Then
                    Dim size As Integer = m_ButtonHeight - 8
                    g.DrawImage(list(i).LargeImage, New Rectangle(6, r.Top + 4, size, size))
                    textLeft = size + 12
                End If
                TextRenderer.DrawText(g, list(i).Text, If(list(i) Is m_ActiveBand, boldFont, Font), New Rectangle(textLeft, r.Top, Width - textLeft - 4, m_ButtonHeight), ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.Left Or TextFormatFlags.EndEllipsis)
                g.DrawLine(pen, 0, r.Top, Width, r.Top)
            Next

            ' Small buttons for the bands beyond the large ones, from the right edge.
            Dim rowTop As Integer = top + large * m_ButtonHeight
            Using b As New SolidBrush(SystemColors.Control)
                g.FillRectangle(b, 0, rowTop, Width, m_ButtonHeight)
            End Using
            For i As Integer = large To list.Count - 1
                Dim r As New Rectangle(Width - BorderWidth - (list.Count - i) * m_ButtonHeight, rowTop, m_ButtonHeight, m_ButtonHeight)
                If list(i) Is m_ActiveBand Then
                    Using b As New SolidBrush(activeColor)
                        g.FillRectangle(b, r)
                    End Using
                End If
                If list(i).SmallImage IsNot Nothing Then
                    g.DrawImage(list(i).SmallImage, Rectangle.Inflate(r, -6, -6))
                ElseIf list(i).Text.Length > 0 Then
                    TextRenderer.DrawText(g, list(i).Text.Substring(0, 1), boldFont, r, ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
                End If
            Next
            g.DrawLine(pen, 0, rowTop, Width, rowTop)
            g.DrawRectangle(pen, 0, 0, Width - 1, Height - 1)
        End Using
        boldFont.Dispose()
    End Sub

End Class

' Stand-in for outside code that can't be had (the Windows Forms part of a plotting library): a
' control that shows an OxyPlot.Core PlotModel (axes, series, annotations, title, legend) through
' GraphicsRenderContext, and passes the mouse to the core PlotController for zoom, pan and tracker.
Imports OxyPlot

''' <summary>
''' Shows a PlotModel in a Windows Forms control. InvalidatePlot only marks the model for update,
''' and the next OnPaint runs that update and renders the model under the model's SyncRoot. Mouse
''' events go to the core controller, which calls back ShowZoomRectangle, ShowTracker and
''' SetCursorType. Those calls store the overlay state and repaint, and OnPaint draws the overlays
''' after the model.
''' </summary>
Public Class Plot
    Inherits Control
    Implements IPlotView

    Private ReadOnly m_RenderContext As New GraphicsRenderContext
    Private m_Model As PlotModel
    Private m_Controller As IPlotController
    Private m_ZoomRectangle As Rectangle = Rectangle.Empty
    Private m_Tracker As TrackerHitResult
    Private m_UpdateDue As Boolean
    Private m_UpdateData As Boolean

    Public Sub New()
        SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
    End Sub

    Public Property PanCursor As Cursor = Cursors.Hand
    Public Property ZoomHorizontalCursor As Cursor = Cursors.SizeWE
    Public Property ZoomRectangleCursor As Cursor = Cursors.SizeNWSE
    Public Property ZoomVerticalCursor As Cursor = Cursors.SizeNS

    ' A model shows in one view at a time: the old one is let go, the new one attached and drawn.
    Public Property Model As PlotModel
        Get
            Return m_Model
        End Get
        Set(ByVal value As PlotModel)
            If m_Model IsNot Nothing Then DirectCast(m_Model, IPlotModel).AttachPlotView(Nothing)
            m_Model = value
            If m_Model IsNot Nothing Then DirectCast(m_Model, IPlotModel).AttachPlotView(Me)
            InvalidatePlot(True)
        End Set
    End Property

    Public ReadOnly Property ActualModel As PlotModel Implements IPlotView.ActualModel
        Get
            Return m_Model
        End Get
    End Property

    Private ReadOnly Property ActualViewModel As Model Implements IView.ActualModel
        Get
            Return m_Model
        End Get
    End Property

    Public ReadOnly Property ActualController As IController Implements IView.ActualController
        Get
            If m_Controller Is Nothing Then m_Controller = New PlotController
            Return m_Controller
        End Get
    End Property

    Public ReadOnly Property ClientArea As OxyRect Implements IView.ClientArea
        Get
            Return New OxyRect(0, 0, Width, Height)
        End Get
    End Property

    ' As a plot view does: the model is updated when the view next paints, once its caller has
    ' built it (axes, series), not at once.
    Public Sub InvalidatePlot(Optional ByVal updateData As Boolean = True) Implements IPlotView.InvalidatePlot
        m_UpdateData = m_UpdateData OrElse updateData
        m_UpdateDue = True
        If InvokeRequired Then
            BeginInvoke(New MethodInvoker(AddressOf Invalidate))
        Else
            Invalidate()
        End If
    End Sub

    Public Sub SetCursorType(ByVal cursorType As CursorType) Implements IView.SetCursorType
        Select Case cursorType
            Case CursorType.Pan : Cursor = PanCursor
            Case CursorType.ZoomRectangle : Cursor = ZoomRectangleCursor
            Case CursorType.ZoomHorizontal : Cursor = ZoomHorizontalCursor
            Case CursorType.ZoomVertical : Cursor = ZoomVerticalCursor
            Case Else : Cursor = Cursors.Arrow
        End Select
    End Sub

    Public Sub ShowZoomRectangle(ByVal rectangle As OxyRect) Implements IView.ShowZoomRectangle
        m_ZoomRectangle = New Rectangle(CInt(rectangle.Left), CInt(rectangle.Top), CInt(rectangle.Width), CInt(rectangle.Height))
        Invalidate()
    End Sub

    Public Sub HideZoomRectangle() Implements IView.HideZoomRectangle
        m_ZoomRectangle = Rectangle.Empty
        Invalidate()
    End Sub

    Public Sub ShowTracker(ByVal trackerHitResult As TrackerHitResult) Implements IPlotView.ShowTracker
        m_Tracker = trackerHitResult
        Invalidate()
    End Sub

    Public Sub HideTracker() Implements IPlotView.HideTracker
        m_Tracker = Nothing
        Invalidate()
    End Sub

    Public Sub SetClipboardText(ByVal text As String) Implements IPlotView.SetClipboardText
        Clipboard.SetText(text)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim m As PlotModel = m_Model
        If m Is Nothing Then Return
        SyncLock m.SyncRoot
            If m_UpdateDue Then
                m_UpdateDue = False
                DirectCast(m, IPlotModel).Update(m_UpdateData)
                m_UpdateData = False
            End If
            If m.Background.IsVisible() Then
                Using b As New SolidBrush(Color.FromArgb(m.Background.A, m.Background.R, m.Background.G, m.Background.B))
                    e.Graphics.FillRectangle(b, ClientRectangle)
                End Using
            End If
            m_RenderContext.Graphics = e.Graphics
            DirectCast(m, IPlotModel).Render(m_RenderContext, Width, Height)
        End SyncLock

        If Not m_ZoomRectangle.IsEmpty Then
            Using b As New SolidBrush(Color.FromArgb(40, Color.Gold)), pen As New Pen(Color.Black) With {.DashStyle = Drawing2D.DashStyle.Dot}
                e.Graphics.FillRectangle(b, m_ZoomRectangle)
                e.Graphics.DrawRectangle(pen, m_ZoomRectangle)
            End Using
        End If

        ' The tracker: the text of the nearest point in a box beside it.
        If m_Tracker IsNot Nothing AndAlso Not String.IsNullOrEmpty(m_Tracker.Text) Then
            Dim p As New Point(CInt(m_Tracker.Position.X), CInt(m_Tracker.Position.Y))
            Dim size As Size = TextRenderer.MeasureText(m_Tracker.Text, Font)
            Dim box As New Rectangle(p.X + 8, p.Y - size.Height - 8, size.Width + 6, size.Height + 4)
            If box.Right > Width Then box.X = p.X - box.Width - 8
            If box.Top < 0 Then box.Y = p.Y + 8
            e.Graphics.FillRectangle(SystemBrushes.Info, box)
            e.Graphics.DrawRectangle(SystemPens.InfoText, box)
            TextRenderer.DrawText(e.Graphics, m_Tracker.Text, Font, box, SystemColors.InfoText, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
            e.Graphics.DrawEllipse(SystemPens.InfoText, p.X - 3, p.Y - 3, 6, 6)
        End If
    End Sub

    Private Shared Function ToModifierKeys() As OxyModifierKeys
        Dim result As OxyModifierKeys = OxyModifierKeys.None
        If (ModifierKeys And Keys.Control) = Keys.Control Then result = result Or OxyModifierKeys.Control
        If (ModifierKeys And Keys.Alt) = Keys.Alt Then result = result Or OxyModifierKeys.Alt
        If (ModifierKeys And Keys.Shift) = Keys.Shift Then result = result Or OxyModifierKeys.Shift
        Return result
    End Function

    Private Shared Function ToMouseButton(ByVal button As MouseButtons) As OxyMouseButton
        Select Case button
            Case MouseButtons.Left : Return OxyMouseButton.Left
            Case MouseButtons.Middle : Return OxyMouseButton.Middle
            Case MouseButtons.Right : Return OxyMouseButton.Right
            Case MouseButtons.XButton1 : Return OxyMouseButton.XButton1
            Case MouseButtons.XButton2 : Return OxyMouseButton.XButton2
            Case Else : Return OxyMouseButton.None
        End Select
    End Function

    Private Function ToMouseArgs(ByVal location As Point) As OxyMouseEventArgs
        Return New OxyMouseEventArgs With {.Position = New ScreenPoint(location.X, location.Y), .ModifierKeys = ToModifierKeys()}
    End Function

    ''' <summary>
    ''' Only mouse input reaches the controller in this stub, which has no key handler, unlike the
    ''' library's view, which also hands key presses to the controller.
    ''' </summary>
    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        MyBase.OnMouseDown(e)
        Focus()
        Capture = True
        ActualController.HandleMouseDown(Me, New OxyMouseDownEventArgs With {.ChangedButton = ToMouseButton(e.Button), .ClickCount = e.Clicks, .Position = New ScreenPoint(e.X, e.Y), .ModifierKeys = ToModifierKeys()})
    End Sub

    Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
        MyBase.OnMouseMove(e)
        ActualController.HandleMouseMove(Me, ToMouseArgs(e.Location))
    End Sub

    Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
        MyBase.OnMouseUp(e)
        ActualController.HandleMouseUp(Me, ToMouseArgs(e.Location))
        Capture = False
    End Sub

    Protected Overrides Sub OnMouseEnter(ByVal e As EventArgs)
        MyBase.OnMouseEnter(e)
        ActualController.HandleMouseEnter(Me, ToMouseArgs(PointToClient(MousePosition)))
    End Sub

    Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
        MyBase.OnMouseLeave(e)
        ActualController.HandleMouseLeave(Me, ToMouseArgs(PointToClient(MousePosition)))
    End Sub

    Protected Overrides Sub OnMouseWheel(ByVal e As MouseEventArgs)
        MyBase.OnMouseWheel(e)
        ActualController.HandleMouseWheel(Me, New OxyMouseWheelEventArgs With {.Delta = e.Delta, .Position = New ScreenPoint(e.X, e.Y), .ModifierKeys = ToModifierKeys()})
    End Sub

End Class

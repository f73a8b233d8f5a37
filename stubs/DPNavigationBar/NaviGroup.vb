' Stand-in for outside code that can't be had (a collapsible group of a third-party navigation
' bar): a panel with a caption header (Padding.Top high) that folds to its header when not expanded.
Imports System.ComponentModel

Public Class NaviGroup
    Inherits Panel
    Implements ISupportInitialize

    Private m_Caption As String = ""
    Private m_Expanded As Boolean = True
    Private m_ExpandedHeight As Integer
    Private m_Initializing As Boolean

    Public Sub New(ByVal container As IContainer)
        container.Add(Me)
        SetStyle(ControlStyles.ResizeRedraw, True)
    End Sub

    Public Property HeaderContextMenuStrip As ContextMenuStrip
    Public Property LayoutStyle As NaviLayoutStyle

    Public Property Caption As String
        Get
            Return m_Caption
        End Get
        Set(ByVal value As String)
            m_Caption = value
            Invalidate()
        End Set
    End Property

    Public Property Expanded As Boolean
        Get
            Return m_Expanded
        End Get
        Set(ByVal value As Boolean)
            If value = m_Expanded Then Return
            m_Expanded = value
            If Not m_Initializing Then ApplyExpanded()
        End Set
    End Property

    Private Function HeaderHeight() As Integer
        Return Math.Max(Padding.Top - 2, 0)
    End Function

    Private Sub ApplyExpanded()
        If m_Expanded Then
            If m_ExpandedHeight > HeaderHeight() Then Height = m_ExpandedHeight
        Else
            m_ExpandedHeight = Height
            Height = HeaderHeight()
        End If
        Invalidate()
    End Sub

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        m_Initializing = True
    End Sub

    Public Sub EndInit() Implements ISupportInitialize.EndInit
        m_Initializing = False
        If Not m_Expanded Then ApplyExpanded()
    End Sub

    ' A left click on the header folds or unfolds the group; a right click opens its menu.
    Protected Overrides Sub OnMouseClick(ByVal e As MouseEventArgs)
        MyBase.OnMouseClick(e)
        If e.Y >= HeaderHeight() Then Return
        If e.Button = MouseButtons.Left Then
            Expanded = Not Expanded
        ElseIf e.Button = MouseButtons.Right AndAlso HeaderContextMenuStrip IsNot Nothing Then
            HeaderContextMenuStrip.Show(Me, e.Location)
        End If
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim header As New Rectangle(0, 0, Width, HeaderHeight())
        Using b As New SolidBrush(SystemColors.Control)
            e.Graphics.FillRectangle(b, header)
        End Using
        TextRenderer.DrawText(e.Graphics, If(m_Expanded, "- ", "+ ") & Caption, Font, header, ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.Left Or TextFormatFlags.EndEllipsis)
    End Sub

End Class

' Paints a DataGrid column as a status image instead of text. Each cell is cleared to WhiteSmoke,
' and for a three-character value the first character chooses which of two images to draw. The
' images come from PT_ImgShowMsg and PT_ImgNotShowMsg, and all Paint overloads go to _Paint.
Imports System.Drawing
Imports System.Windows.Forms

Public Class Ext_MessageTxtCol
    Inherits DataGridTextBoxColumn

    Dim m_ImgShowMsg, m_ImgNotShowMsg As Image

    Property PT_ImgShowMsg As Image
        Get
            Return m_ImgShowMsg
        End Get
        Set(value As Image)
            m_ImgShowMsg = value
        End Set
    End Property
    Property PT_ImgNotShowMsg As Image
        Get
            Return m_ImgNotShowMsg
        End Get
        Set(value As Image)
            m_ImgNotShowMsg = value
        End Set
    End Property

    Private m_BackBrush As SolidBrush

    Private Sub _Paint(ByVal g As System.Drawing.Graphics, ByVal bounds As System.Drawing.Rectangle, ByVal source As System.Windows.Forms.CurrencyManager, ByVal rowNum As Integer)
        Dim _Res As String

        m_BackBrush.Color = Color.WhiteSmoke

        g.FillRectangle(m_BackBrush, bounds)
        _Res = CStr(GetColumnValueAtRow(source, rowNum)).ToString
        ' Values of any other length leave the cell blank. Only the first character is checked, so
        ' "1ab" and "100" draw the same image.
        If _Res.Length <> 3 Then Exit Sub
        If Mid(_Res, 1, 1) = "1" Then
            ' The image is drawn at the cell's top-left corner at its own size, not scaled to the
            ' bounds. A first character other than "1" or "2" draws nothing.
            g.DrawImage(m_ImgShowMsg, bounds.X, bounds.Y)
        ElseIf Mid(_Res, 1, 1) = "2" Then
            g.DrawImage(m_ImgNotShowMsg, bounds.X, bounds.Y)
        End If
    End Sub

    Protected Overloads Overrides Sub Paint(ByVal g As System.Drawing.Graphics, ByVal bounds As System.Drawing.Rectangle, ByVal source As System.Windows.Forms.CurrencyManager, ByVal rowNum As Integer)
        _Paint(g, bounds, source, rowNum)
    End Sub

    Protected Overloads Overrides Sub Paint(ByVal g As System.Drawing.Graphics, ByVal bounds As System.Drawing.Rectangle, ByVal source As System.Windows.Forms.CurrencyManager, ByVal rowNum As Integer, ByVal backBrush As System.Drawing.Brush, ByVal foreBrush As System.Drawing.Brush, ByVal alignToRight As Boolean)
        _Paint(g, bounds, source, rowNum)
    End Sub

    Protected Overloads Overrides Sub Paint(ByVal g As System.Drawing.Graphics, ByVal bounds As System.Drawing.Rectangle, ByVal source As System.Windows.Forms.CurrencyManager, ByVal rowNum As Integer, ByVal alignToRight As Boolean)
        _Paint(g, bounds, source, rowNum)
    End Sub

    Public Sub New()
        ' This starting color is replaced with WhiteSmoke on every paint.
        m_BackBrush = New SolidBrush(TextBox.BackColor)
    End Sub
End Class

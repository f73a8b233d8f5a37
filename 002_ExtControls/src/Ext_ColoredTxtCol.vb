' Paints a DataGrid text column whose cell value can carry its own background color after a line
' feed, written as "R,G,B". StringToColor parses that color, and OppositeColor inverts it for the
' text. All three Paint overloads go to _Paint, which reuses one brush and one StringFormat per
' column.
Imports System.Drawing
Imports System.Windows.Forms

Public Class Ext_ColoredTxtCol
    Inherits DataGridTextBoxColumn

    ''' <summary>
    ''' Used for both the fill and the text, and recolored before each use. New must create it
    ''' before any painting.
    ''' </summary>
    Private m_BackBrush As SolidBrush
    Private m_Format As StringFormat = New StringFormat(StringFormatFlags.NoClip)
    Private m_Pen As Pen = New Pen(Color.Black)

    Private Sub _Paint(ByVal g As System.Drawing.Graphics, ByVal bounds As System.Drawing.Rectangle, ByVal source As System.Windows.Forms.CurrencyManager, ByVal rowNum As Integer)
        Dim _Res As String
        Dim _IdxLineFeed As Integer
        Dim _Color As Drawing.Color

        _Res = CStr(GetColumnValueAtRow(source, rowNum)).ToString

        _IdxLineFeed = _Res.IndexOf(vbLf)
        ' A line feed at index 0 is not taken as a separator, so that value is drawn in full on
        ' the default back color.
        If _IdxLineFeed > 0 Then
            ' The part after the line feed is parsed as the color. If it is not in the expected
            ' form, the text box back color is used instead.
            If Not StringToColor(_Res.Substring(_IdxLineFeed + 1, _Res.Length - _IdxLineFeed - 1), _Color) Then
                _Color = TextBox.BackColor
            End If

            _Res = _Res.Substring(0, _IdxLineFeed - 1)
        Else
            _Color = TextBox.BackColor
        End If

        m_BackBrush.Color = _Color
        g.FillRectangle(m_BackBrush, bounds)

        Select Case Me.Alignment
            Case HorizontalAlignment.Center
                m_Format.Alignment = StringAlignment.Center
            Case HorizontalAlignment.Left
                m_Format.Alignment = StringAlignment.Near
            Case HorizontalAlignment.Right
                m_Format.Alignment = StringAlignment.Far
        End Select
        m_Format.LineAlignment = StringAlignment.Center

        ' The text gets the inverted background, so a 255,0,0 background gives 0,255,255 text.
        m_BackBrush.Color = OppositeColor(_Color)
        g.DrawString(_Res, TextBox.Font, m_BackBrush, bounds, m_Format)
    End Sub

    Protected Overloads Overrides Sub Paint(ByVal g As System.Drawing.Graphics, ByVal bounds As System.Drawing.Rectangle, ByVal source As System.Windows.Forms.CurrencyManager, ByVal rowNum As Integer)
        _Paint(g, bounds, source, rowNum)
    End Sub

    ''' <summary>
    ''' The grid's brushes and alignToRight are ignored, so colors come only from the cell value.
    ''' </summary>
    Protected Overloads Overrides Sub Paint(ByVal g As System.Drawing.Graphics, ByVal bounds As System.Drawing.Rectangle, ByVal source As System.Windows.Forms.CurrencyManager, ByVal rowNum As Integer, ByVal backBrush As System.Drawing.Brush, ByVal foreBrush As System.Drawing.Brush, ByVal alignToRight As Boolean)
        _Paint(g, bounds, source, rowNum)
    End Sub

    Protected Overloads Overrides Sub Paint(ByVal g As System.Drawing.Graphics, ByVal bounds As System.Drawing.Rectangle, ByVal source As System.Windows.Forms.CurrencyManager, ByVal rowNum As Integer, ByVal alignToRight As Boolean)
        _Paint(g, bounds, source, rowNum)
    End Sub

    Public Sub New()
        m_BackBrush = New SolidBrush(TextBox.BackColor)
    End Sub

    Private Function StringToColor(ByVal ColorIn As String, ByRef ColorOut As Color) As Boolean
        Dim _SA As String()
        If ColorIn Is Nothing Then Return False

        ' decompose stringcolor
        _SA = ColorIn.Split(","c)
        ' Exactly three parts are needed, as in "10,20,30". "10,20" or "10,20,30,40" return False
        ' and leave ColorOut as it was. Each part must convert with CInt and lie in 0 to 255 for
        ' FromArgb.
        If _SA.GetUpperBound(0) <> 2 Then Return False

        ColorOut = Color.FromArgb(255, CInt(_SA(0)), CInt(_SA(1)), CInt(_SA(2)))
        Return True
    End Function

    Private Function OppositeColor(ByVal _Color As Color) As Color
        Return Color.FromArgb(255 - _Color.R, 255 - _Color.G, 255 - _Color.B)
    End Function
End Class

' Paints a DataGrid text column with configurable row banding. When PT_AlternatingColor is off,
' every cell gets PT_Backcolor0 and a dark blue outline. When it is on, rows before
' PT_SplitColorRowId alternate between the 0 colors and later rows alternate between the 1 colors.
' A dark blue line then marks the bottom of the last row in the first group. All three Paint
' overloads go to _Paint, which reuses one brush for both background and text.
Imports System.Drawing
Imports System.Windows.Forms

Public Class Ext_HarmonicDGTxtCol
    Inherits DataGridTextBoxColumn

    Private m_AlternatingColor As Boolean
    Dim m_BackColor0, m_AlternatingBackColor0 As Drawing.Color
    ''' <summary>
    ''' The first row index painted with the 1 colors. If it stays at 0, every row uses the 1 colors
    ''' when banding is on.
    ''' </summary>
    Dim m_SplitColorRowId As Integer
    Dim m_BackColor1, m_AlternatingBackColor1 As Drawing.Color
    Dim m_Visible As Boolean

    Private m_BackBrush As SolidBrush
    Private m_Format As StringFormat = New StringFormat(StringFormatFlags.NoClip)
    Private m_Pen As Pen = New Pen(Color.Black)

    Property PT_AlternatingColor As Boolean
        Get
            Return m_AlternatingColor
        End Get
        Set(value As Boolean)
            m_AlternatingColor = value
        End Set
    End Property
    Property PT_Backcolor0 As Color
        Get
            Return m_BackColor0
        End Get
        Set(value As Color)
            m_BackColor0 = value
        End Set
    End Property
    Property PT_AlternatingBackcolor0 As Color
        Get
            Return m_AlternatingBackColor0
        End Get
        Set(value As Color)
            m_AlternatingBackColor0 = value
        End Set
    End Property
    Property PT_SplitColorRowId As Integer
        Get
            Return m_SplitColorRowId
        End Get
        Set(value As Integer)
            m_SplitColorRowId = value
        End Set
    End Property
    Property PT_Backcolor1 As Color
        Get
            Return m_BackColor1
        End Get
        Set(value As Color)
            m_BackColor1 = value
        End Set
    End Property
    Property PT_AlternatingBackcolor1 As Color
        Get
            Return m_AlternatingBackColor1
        End Get
        Set(value As Color)
            m_AlternatingBackColor1 = value
        End Set
    End Property
    Property PT_Visible As Boolean
        Get
            Return m_Visible
        End Get
        Set(value As Boolean)
            m_Visible = value
        End Set
    End Property

    Private Sub _Paint(ByVal g As System.Drawing.Graphics, ByVal bounds As System.Drawing.Rectangle, ByVal source As System.Windows.Forms.CurrencyManager, ByVal rowNum As Integer)
        If m_AlternatingColor = False Then
            m_BackBrush.Color = m_BackColor0
        Else
            ' Even and odd come from the absolute row number, not the position within the group.
            ' With a split of 3, rows 0 and 2 get PT_Backcolor0, row 1 gets
            ' PT_AlternatingBackcolor0, row 3 gets PT_AlternatingBackcolor1 and row 4 gets
            ' PT_Backcolor1.
            If rowNum < m_SplitColorRowId Then
                If rowNum Mod 2 = 0 Then
                    m_BackBrush.Color = m_BackColor0
                Else
                    m_BackBrush.Color = m_AlternatingBackColor0
                End If
            Else
                If rowNum Mod 2 = 0 Then
                    m_BackBrush.Color = m_BackColor1
                Else
                    m_BackBrush.Color = m_AlternatingBackColor1
                End If
            End If
        End If

        g.FillRectangle(m_BackBrush, bounds)

        If m_AlternatingColor = False Then
            m_Pen.Color = Color.DarkBlue
            ' The outline starts one pixel up and left of the cell and is one pixel larger, so the
            ' outlines of neighboring cells overlap into shared border lines.
            g.DrawRectangle(m_Pen, bounds.X - 1, bounds.Y - 1, bounds.Width + 1, bounds.Height + 1)
        End If

        Select Case Me.Alignment
            Case HorizontalAlignment.Center
                m_Format.Alignment = StringAlignment.Center
            Case HorizontalAlignment.Left
                m_Format.Alignment = StringAlignment.Near
            Case HorizontalAlignment.Right
                m_Format.Alignment = StringAlignment.Far
        End Select
        m_Format.LineAlignment = StringAlignment.Center

        ' The same brush is recolored for the text, so the fill has to be drawn before this point.
        m_BackBrush.Color = TextBox.ForeColor
        g.DrawString(CStr(GetColumnValueAtRow(source, rowNum)).ToString, TextBox.Font, m_BackBrush, bounds, m_Format)

        ' Only the row just before the split gets the separator, drawn along its bottom pixel row.
        ' With a split of 0, no row matches.
        If m_AlternatingColor And rowNum = m_SplitColorRowId - 1 Then
            m_Pen.Color = Color.DarkBlue
            g.DrawLine(m_Pen, bounds.X, bounds.Y + bounds.Height - 1, bounds.X + bounds.Width, bounds.Y + bounds.Height - 1)
        End If
    End Sub

    Protected Overloads Overrides Sub Paint(ByVal g As System.Drawing.Graphics, ByVal bounds As System.Drawing.Rectangle, ByVal source As System.Windows.Forms.CurrencyManager, ByVal rowNum As Integer)
        _Paint(g, bounds, source, rowNum)
    End Sub

    ''' <summary>
    ''' The grid's own brushes and alignToRight are ignored. Colors come only from the PT_
    ''' properties and the text box.
    ''' </summary>
    Protected Overloads Overrides Sub Paint(ByVal g As System.Drawing.Graphics, ByVal bounds As System.Drawing.Rectangle, ByVal source As System.Windows.Forms.CurrencyManager, ByVal rowNum As Integer, ByVal backBrush As System.Drawing.Brush, ByVal foreBrush As System.Drawing.Brush, ByVal alignToRight As Boolean)
        _Paint(g, bounds, source, rowNum)
    End Sub

    Protected Overloads Overrides Sub Paint(ByVal g As System.Drawing.Graphics, ByVal bounds As System.Drawing.Rectangle, ByVal source As System.Windows.Forms.CurrencyManager, ByVal rowNum As Integer, ByVal alignToRight As Boolean)
        _Paint(g, bounds, source, rowNum)
    End Sub

    ''' <summary>
    ''' The brush must exist before the first paint. Its starting color is replaced on every paint.
    ''' </summary>
    Public Sub New()
        m_BackBrush = New SolidBrush(TextBox.BackColor)
    End Sub
End Class

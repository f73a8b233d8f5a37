''' <summary>
''' Draws its text rotated by PT_RotationAngle degrees. PT_QuadrantMode shifts the origin so the
''' rotated text stays inside the control.
''' </summary>
Public Class Label_Rotating
    Inherits Label

    ''' <summary>
    ''' The property set/get the label.Text rotation angle in degree.
    ''' </summary>
    ''' <remarks></remarks>
    Private m_RotationAngle As Integer
    ''' <summary>
    ''' Setting the angle repaints at once. Any integer is stored; OnPaint reduces it with Mod 360.
    ''' </summary>
    Public Property PT_RotationAngle() As Integer
        Get
            Return m_RotationAngle
        End Get
        Set(ByVal value As Integer)
            m_RotationAngle = value
            Me.Refresh()
        End Set
    End Property

    ''' <summary>
    ''' True keeps the label.Text drawed inside the control border independently from the rotation,
    ''' False let the label.Text drawed in the four quadrants independently from the rotation.
    ''' </summary>
    ''' <remarks></remarks>
    Private m_QuadrantMode As Boolean
    Public Property PT_QuadrantMode() As Boolean
        Get
            Return m_QuadrantMode
        End Get
        Set(ByVal value As Boolean)
            m_QuadrantMode = value
            Me.Refresh()
        End Set
    End Property

    ''' <summary>
    ''' Draw the label.Text rotated.
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)

        ' The base OnPaint is not called, so the Label's own unrotated text is never drawn.
        Dim Stringa = New StringFormat()
        Stringa.Alignment = StringAlignment.Center
        Stringa.Trimming = StringTrimming.None
        Dim LabelStringWidth As Double
        Dim LabelStringHeight As Double
        Dim Radianti As Double
        Dim DrawSolidBrush As Brush

        LabelStringWidth = e.Graphics.MeasureString(Text, Font).Width
        LabelStringHeight = e.Graphics.MeasureString(Text, Font).Height
        ' VB Mod keeps the sign, so 450 gives pi/2 and -90 gives -pi/2. The sine used below
        ' therefore has the sign of the quadrant.
        Radianti = (m_RotationAngle Mod 360) / 180 * Math.PI
        DrawSolidBrush = New SolidBrush(ForeColor)

        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

        If m_QuadrantMode Then
            ' The branches test the angle reduced with Mod 360, so it lies in -359 to 359. Angles
            ' not matched by the first three take the last offset.
            Dim Angolo As Integer = m_RotationAngle Mod 360
            If (Angolo >= 0 And Angolo < 90) Or _
               (Angolo >= -360 And Angolo < -270) Then
                e.Graphics.TranslateTransform(CInt(Math.Sin(Radianti) * LabelStringHeight), 0)
            ElseIf (Angolo >= 90 And Angolo < 180) Or _
                   (Angolo >= -270 And Angolo < -180) Then
                e.Graphics.TranslateTransform(ClientRectangle.Width, CInt(LabelStringHeight - Math.Sin(Radianti) * LabelStringHeight))
            ElseIf (Angolo >= 180 And Angolo < 270) Or _
                   (Angolo >= -180 And Angolo < -90) Then
                e.Graphics.TranslateTransform(ClientRectangle.Width + CInt(Math.Sin(Radianti) * LabelStringHeight), ClientRectangle.Height)
            Else
                e.Graphics.TranslateTransform(-2, LabelStringWidth + 30)
            End If
        End If
        ' The rotation is applied after the translation, so the text turns about the shifted
        ' origin.
        e.Graphics.RotateTransform(m_RotationAngle)
        e.Graphics.DrawString(Text, Font, DrawSolidBrush, 0, 0)
        DrawSolidBrush.Dispose()
        Stringa.Dispose()
        ' Resets the matrix so the transforms do not carry over to other drawing on this Graphics.
        e.Graphics.ResetTransform()

    End Sub
End Class

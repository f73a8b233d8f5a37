' Draws a phasor diagram of concentric circles, diameters, axis labels and a set of vectors, and
' lets the user drag the vectors' tips to change their amplitude and phase. Painting runs from the
' PbVectors Paint handler through DrawGraphs into DrawVectors, which share the Draw_gr field.
' DrawGraphs sets Draw_gr from the paint arguments and clears it afterwards, so DrawVectors only
' works inside that call. Mouse moves either hit-test the tips to pick a vector, or, while one is
' picked, turn the pointer position into a new amplitude and phase, carry the other listed vectors
' along, repaint and raise EventMainControlMouseMove. Mouse up drops the pick.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D

Public Class Ext_Vectors
    ' =========================================================
    '                     T Y P E S
    ' =========================================================
    Public Enum VECTOR_TYPE
        CURRENT
        VOLTAGE
    End Enum
    ''' <summary>
    ''' Ampl_Ratio is the length as a fraction of the half width, and a NaN hides the vector.
    ''' Max_Ampl_Ratio caps the amplitude during a drag. Phase is in degrees counterclockwise from
    ''' the right-hand axis, matching the labels 0° right and 90° top.
    ''' </summary>
    <CLSCompliant(False)> _
    Public Structure _Vector
        Public _Type As VECTOR_TYPE
        Public Ampl_Ratio As Double
        Public Max_Ampl_Ratio As Double
        Public Phase As Double
        Public _Label As String
        Public _Color As Color
        Public UAC_IAC_Idx As Integer
        Public Prefault As Boolean
    End Structure

    ' LOCAL VARIABLES
    Private m_Vectors() As _Vector
    ''' <summary>
    ''' Indices of the vectors that can be grabbed and that move together. When it is Nothing, any
    ''' vector can be grabbed and only the grabbed one moves.
    ''' </summary>
    Private m_SelectedVectors() As Integer
    Private m_LockAmpl As Boolean
    Private m_LockPhase As Boolean
    Private m_CtlBackColor As Color = Color.White
    Private m_CtlForeColor As Color = Color.Black
    ''' <summary>
    ''' Starts True, so nothing is painted and the mouse is ignored until a caller sets
    ''' PT_DesignMode to False.
    ''' </summary>
    Private m_DesignMode As Boolean = True
    Private m_ReadOnly As Boolean = False

    ' EVENTS CALLBACKS
    Public Event EventMainControlMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs, ByVal SelectedVectorIdx As Integer)
    Public Event EventMainControlDoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)

    ' GDI VARIABLES
    Private Draw_gr As System.Drawing.Graphics
    ''' <summary>
    ''' The pen, brush, points and rectangle are reused across paints, so each drawing step sets
    ''' colour and dash style before it draws.
    ''' </summary>
    Private Draw_Pen As New System.Drawing.Pen(Color.Black)
    Private Draw_Brush As New SolidBrush(Color.Black)
    Private Draw_Font As New Font("Tahoma", 9, FontStyle.Bold, GraphicsUnit.Point)
    ''' <summary>
    ''' Holds three triangle corners for a voltage arrowhead, and is reused as position and diameter
    ''' for a current dot.
    ''' </summary>
    Private Draw_CapPts(2) As Point
    Private Draw_Rect As RectangleF = New RectangleF

    Public Sub New()
        ' Creates a new gcNomProc collection, which the drawing and mouse procedures use as a
        ' stack of procedure names.
        gcNomProc = New Collection
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Draws each visible vector as a line from the centre, with an arrowhead or dot and its label,
    ''' using the Draw_gr that DrawGraphs has set for this paint.
    ''' </summary>
    Private Sub DrawVectors(ByVal Canvas As PictureBox, ByVal e As System.Windows.Forms.PaintEventArgs)
        Const NOME_PROC As String = "Ext_Vectors:DrawVectors"

        gcNomProc.Add( _
            NOME_PROC, _
            Nothing, _
            Nothing, _
            Nothing _
        )

        On Error GoTo EH
        If m_Vectors Is Nothing Then GoTo EXIT_PROC

        ' DrawGraphs leaves the pen dashed after the last diameter at 150°, so the vectors need a
        ' solid style set again here.
        Draw_Pen.DashStyle = Drawing.Drawing2D.DashStyle.Solid

        Dim HalfWidth As Integer
        Dim V As Integer
        Dim HalfHeight As Integer
        Dim EndX As Integer
        Dim X, Y As Single
        Dim txt As String

        For V = m_Vectors.GetLowerBound(0) To m_Vectors.GetUpperBound(0)
            If Double.IsNaN(m_Vectors(V).Ampl_Ratio) Then Continue For

            Draw_Pen.Color = m_Vectors(V)._Color
            Draw_Brush.Color = m_Vectors(V)._Color

            ' Moves the centre to the origin, rotates by 360 - Phase and moves back; with
            ' MatrixOrder.Append the steps apply in the order listed. Clockwise GDI+ rotation by
            ' 360 - Phase turns the horizontal line counterclockwise by Phase.
            Draw_gr.TranslateTransform(-Canvas.Width / 2, -Canvas.Height / 2, MatrixOrder.Append)
            Draw_gr.RotateTransform(360 - m_Vectors(V).Phase, MatrixOrder.Append)
            Draw_gr.TranslateTransform(Canvas.Width / 2, Canvas.Height / 2, MatrixOrder.Append)

            HalfWidth = CInt(Canvas.Width / 2)
            HalfHeight = CInt(Canvas.Height / 2)
            EndX = CInt(HalfWidth * (1 + m_Vectors(V).Ampl_Ratio))
            Draw_gr.DrawLine(Draw_Pen, New Point(HalfWidth, HalfHeight), New Point(EndX, HalfHeight))

            ' Heads and labels appear only for lines longer than 15 px: with HalfWidth 100, ratio
            ' 0.15 gives exactly 15 and draws neither.
            If (HalfWidth * m_Vectors(V).Ampl_Ratio) > 15 Then
                ' Voltage gets a filled triangle whose tip sits on the line end, 10 px long and 6
                ' px wide.
                If m_Vectors(V)._Type = VECTOR_TYPE.VOLTAGE Then
                    Draw_CapPts(0).X = EndX
                    Draw_CapPts(0).Y = HalfHeight
                    Draw_CapPts(1).X = EndX - 10
                    Draw_CapPts(1).Y = HalfHeight - 3
                    Draw_CapPts(2).X = EndX - 10
                    Draw_CapPts(2).Y = HalfHeight + 3
                    Draw_gr.FillClosedCurve(Draw_Brush, Draw_CapPts)
                Else
                    ' Current gets an 8 px filled circle centred on the line end; Draw_CapPts(1).X
                    ' serves as both width and height.
                    Draw_CapPts(0).X = EndX - 4
                    Draw_CapPts(0).Y = HalfHeight - 4
                    Draw_CapPts(1).X = 8

                    Draw_gr.FillEllipse( _
                         Draw_Brush, _
                        Draw_CapPts(0).X, Draw_CapPts(0).Y, _
                        Draw_CapPts(1).X, Draw_CapPts(1).X _
                    )
                End If
            End If

            ' Resetting here keeps the label text unrotated, and stops the next vector's rotation
            ' from stacking on this one.
            Draw_gr.ResetTransform()

            If (HalfWidth * m_Vectors(V).Ampl_Ratio) > 15 Then
                txt = m_Vectors(V)._Label
                Draw_Brush.Color = m_Vectors(V)._Color

                Dim sgn As Integer

                sgn = Math.Sign(Math.Sin(m_Vectors(V).Phase * Math.PI / 180))
                ' The tip is found in screen coordinates with the same cos/sin formula the mouse
                ' hit-test uses, with Y up turning into a smaller screen Y.
                X = Canvas.Width / 2
                X = X + X * m_Vectors(V).Ampl_Ratio * Math.Cos(m_Vectors(V).Phase * Math.PI / 180)

                ' Shifts the label sideways by a fraction of its width. At phase 0, sgn is 1 and
                ' cos(720°) is 1, so the label ends at the tip. At 45°, cos(900°) is -1, so the
                ' label starts one width right of the tip.
                sgn = Math.Sign(Math.Sin((45 + m_Vectors(V).Phase) * Math.PI / 180))
                If sgn <> 0 Then
                    X = X - sgn * Math.Cos(4 * (180 + m_Vectors(V).Phase) * Math.PI / 180) * Draw_gr.MeasureString(txt, Draw_Font).Width
                Else
                    X = X - Draw_gr.MeasureString(txt, Draw_Font).Width
                End If

                Y = Canvas.Height / 2
                Y = Y - Y * m_Vectors(V).Ampl_Ratio * Math.Sin(m_Vectors(V).Phase * Math.PI / 180)

                ' Vertical shift by the text height: phase 0 (sgn 0) and 90° put the label below
                ' the tip, while 45° and 270° (cos(1080°) = 1 with sgn -1) put it above.
                sgn = Math.Sign(Math.Sin(m_Vectors(V).Phase * Math.PI / 180))
                If sgn <> 0 Then
                    Y = Y + sgn * Math.Cos(4 * m_Vectors(V).Phase * Math.PI / 180) * Draw_gr.MeasureString(txt, Draw_Font).Height
                Else
                    Y = Y + Draw_gr.MeasureString(txt, Draw_Font).Height
                End If

                ' The rectangle gets the measured text size, so DrawString lays the label out on
                ' one line at that point.
                Draw_Rect.Location = New PointF(X, Y)
                Draw_Rect.Size = Draw_gr.MeasureString(txt, Draw_Font)
                Draw_gr.DrawString(txt, Draw_Font, Draw_Brush, Draw_Rect)
            End If
        Next

        GoTo EXIT_PROC

EH:
        nGestError = GestError(False)
        Select Case nGestError
        ' Retry repeats the failing statement, Ignore continues after it, Abort leaves through EXIT_PROC.
        Case ERR_RETRY : Resume
        Case ERR_IGNORE : Resume Next
        Case ERR_ABORT
        End Select

EXIT_PROC:
        ' Drops the name pushed at entry; every exit, including Abort falling out of the Select,
        ' passes here, which keeps the stack balanced.
        gcNomProc.Remove(gcNomProc.Count)
    End Sub
    ''' <summary>
    ''' Paints the whole diagram back to front: background, circles, diameters, axis labels, then
    ''' the vectors on top.
    ''' </summary>
    Private Sub DrawGraphs(ByRef Canvas As PictureBox, ByVal e As System.Windows.Forms.PaintEventArgs)
        Const NOME_PROC As String = "Ext_Vectors:DrawGraphs"

        gcNomProc.Add( _
            NOME_PROC, _
            Nothing, _
            Nothing, _
            Nothing _
        )

        On Error GoTo EH
        If Canvas Is Nothing Then GoTo EXIT_PROC
        ' A zero-sized canvas would leave nothing to scale or draw, so painting stops early.
        If (Canvas.Width = 0) Or (Canvas.Height = 0) Then GoTo EXIT_PROC

        Dim DashPattern() As Single = {4, 8}
        Dim txt As String
        Dim X, Y As Single
        Dim A As Single

        ' ---------------- CIRCLES ----------------
        Draw_gr = e.Graphics
        Draw_gr.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

        ' Pulisce
        Draw_gr.Clear(m_CtlBackColor)

        Draw_Pen.Color = m_CtlForeColor

        ' Draws the ellipse of the full canvas scaled about the centre to 25%, 50%, 75% and 100%.
        ' The inner three are dashed 4-on/8-off, and the outer solid circle marks amplitude ratio
        ' 1.
        For A = 0.25 To 1 Step 0.25
            If A < 1 Then
                ' Tratteggiati
                Draw_Pen.DashStyle = Drawing.Drawing2D.DashStyle.Custom
                Draw_Pen.DashPattern = DashPattern
            Else
                ' Fluido
                Draw_Pen.DashStyle = Drawing.Drawing2D.DashStyle.Solid
            End If

            Draw_gr.TranslateTransform(-Canvas.Width / 2, -Canvas.Height / 2, MatrixOrder.Append)
            Draw_gr.ScaleTransform(A, A, MatrixOrder.Append)
            Draw_gr.TranslateTransform(Canvas.Width / 2, Canvas.Height / 2, MatrixOrder.Append)

            Draw_gr.DrawEllipse(Draw_Pen, New Rectangle(0, 0, Canvas.Width - 1, Canvas.Height - 1))

            Draw_gr.ResetTransform()
        Next

        ' ---------------- DIAMETERS ----------------
        For A = 0 To 150 Step 30
            If (A = 0) Or (A = 90) Then
                ' 0/180° e 90° diametri Solid
                Draw_Pen.DashStyle = Drawing.Drawing2D.DashStyle.Solid
            Else
                ' Diametri tratteggiati
                Draw_Pen.DashStyle = Drawing.Drawing2D.DashStyle.Custom
                Draw_Pen.DashPattern = DashPattern
            End If

            Draw_gr.TranslateTransform(-Canvas.Width / 2, -Canvas.Height / 2, MatrixOrder.Append)
            Draw_gr.RotateTransform(A, MatrixOrder.Append)
            Draw_gr.TranslateTransform(Canvas.Width / 2, Canvas.Height / 2, MatrixOrder.Append)

            Draw_gr.DrawLine( _
                Draw_Pen, _
                New Point(0, CInt(Canvas.Height / 2)), _
                New Point(Canvas.Width, CInt(Canvas.Height / 2)) _
            )

            Draw_gr.ResetTransform()
        Next

        ' ---------------- LABELS ----------------
        Draw_Brush.Color = m_CtlForeColor

        ' Places the four axis labels 3 px inside the edges. 0° goes right and 270° goes bottom,
        ' each measured so the text stays fully inside.
        For A = 0 To 270 Step 90
            txt = A & "°"

            Select Case A
            Case 0
                X = Canvas.Width - Draw_gr.MeasureString(txt, Draw_Font).Width - 3
                Y = Canvas.Height / 2 + 3
            Case 90
                X = Canvas.Width / 2 + 3
                Y = 3
            Case 180
                X = 3
                Y = Canvas.Height / 2 + 3
            Case 270
                X = Canvas.Width / 2 + 3
                Y = Canvas.Height - Draw_gr.MeasureString(txt, Draw_Font).Height - 3
            End Select

            Draw_Rect.Location = New PointF(X, Y)
            Draw_Rect.Size = Draw_gr.MeasureString(txt, Draw_Font)
            Draw_gr.DrawString(txt, Draw_Font, Draw_Brush, Draw_Rect)
        Next

        ' ---------------- VECTORS ----------------
        DrawVectors(Canvas, e)

        ' The paint Graphics is only valid during this paint event, so the reference is dropped
        ' before returning.
        Draw_gr = Nothing

        GoTo EXIT_PROC

EH:
        nGestError = GestError(False)
        Select Case nGestError
        Case ERR_RETRY : Resume
        Case ERR_IGNORE : Resume Next
        Case ERR_ABORT
        End Select

EXIT_PROC:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    ' ===========================================================================================
    ' ==========================================================================  P R O P E R T I E S
    ' ===========================================================================================
    <Description("Array of Vectors."), _
    Category("Custom Property"), CLSCompliant(False)> Public Property PT_Vectors() As _Vector()
        Get
            ' Returns the array itself, so a caller's edits change what the next paint draws.
            Return m_Vectors
        End Get
        Set(ByVal Value() As _Vector)
            m_Vectors = Value
        End Set
    End Property
    ''' <summary>
    ''' Reading outside the bounds or with no array returns a default _Vector with all-zero fields
    ''' and a Nothing label.
    ''' </summary>
    <Description("Given the idx, a single vector of the array."), _
    Category("Custom Property"), CLSCompliant(False)> Default Public Property PT_Vector(ByVal Idx As Integer) As _Vector
        Get
            If m_Vectors Is Nothing Then Return Nothing
            If (Idx < m_Vectors.GetLowerBound(0)) Or (Idx > m_Vectors.GetUpperBound(0)) Then Return Nothing

            Return m_Vectors(Idx)
        End Get
        Set(ByVal Value As _Vector)
            ' Negative indices are ignored. A larger index grows the array with ReDim Preserve:
            ' setting index 5 on an array 0..2 adds default vectors at 3 and 4, which have ratio 0
            ' rather than NaN. Unlike PT_Vectors, this setter repaints at once.
            If Idx < 0 Then Exit Property

            If m_Vectors Is Nothing Then
                ReDim Preserve m_Vectors(Idx)
            Else
                If Idx <= m_Vectors.GetUpperBound(0) Then
                    ' Sovrascrive il vettore..
                Else
                    ReDim Preserve m_Vectors(Idx)
                End If
            End If

            m_Vectors(Idx) = Value
            MT_RedrawGraph()
        End Set
    End Property
    Public Property PT_SelectedVectors() As Integer()
        Get
            Return m_SelectedVectors
        End Get
        Set(ByVal Value() As Integer)
            m_SelectedVectors = Value
        End Set
    End Property
    ''' <summary>
    ''' When True, dragging leaves every amplitude unchanged; PT_LockPhase does the same for phases.
    ''' </summary>
    Public Property PT_LockAmpl() As Boolean
        Get
            Return m_LockAmpl
        End Get
        Set(ByVal Value As Boolean)
            m_LockAmpl = Value
        End Set
    End Property
    Public Property PT_LockPhase() As Boolean
        Get
            Return m_LockPhase
        End Get
        Set(ByVal Value As Boolean)
            m_LockPhase = Value
        End Set
    End Property
    ''' <summary>
    ''' The colour is only read in DrawGraphs, so a change shows at the next repaint.
    ''' </summary>
    <Description("Background color of the control."), _
     Category("Custom Property")> Public Property PT_CtlBackcolor() As Color
        Get
            Return m_CtlBackColor
        End Get
        Set(ByVal Value As Color)
            m_CtlBackColor = Value
        End Set
    End Property
    <Description("Foreground color of the control."), _
     Category("Custom Property")> Public Property PT_CtlForeColor() As Color
        Get
            Return m_CtlForeColor
        End Get
        Set(ByVal Value As Color)
            m_CtlForeColor = Value
        End Set
    End Property
    <Description("If setted to true the control doesn't paint anything."), _
     Category("Custom Property")> Public Property PT_DesignMode() As Boolean
        Get
            Return m_DesignMode
        End Get
        Set(ByVal Value As Boolean)
            m_DesignMode = Value

            ' Repaints at once, so switching the mode clears or shows the diagram immediately.
            PbVectors.Invalidate()
        End Set
    End Property
    <Description("If setted to true the user can't move the vectors."), _
     Category("Custom Property")> Public Property PT_ReadOnly() As Boolean
        Get
            Return m_ReadOnly
        End Get
        Set(ByVal Value As Boolean)
            m_ReadOnly = Value
        End Set
    End Property


    ''' <summary>
    ''' Invalidate only queues a repaint, and the Paint handler then does the drawing.
    ''' </summary>
    Public Sub MT_RedrawGraph()
        ' Ridisegna
        PbVectors.Invalidate()
    End Sub

    ' ===========================================================================================
    ' ==========================================================================  E V E N T S
    ' ===========================================================================================
    Private m_SelectedVector As Integer
    Private Sub EventLoad_MyBase(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' -1 means no vector is being dragged; MouseMove uses it to choose between hit-testing and
        ' dragging.
        m_SelectedVector = -1
        MT_RedrawGraph()
    End Sub
    ''' <summary>
    ''' Keeps the control square by shrinking the longer side to the shorter one: 300×200 becomes
    ''' 200×200. The Resize raised by that change finds equal sides.
    ''' </summary>
    Private Sub EventResize_MyBase(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Form redimensionata: il grafico si adatta..
        Dim w, h As Integer

        w = CType(sender, Control).Width
        h = CType(sender, Control).Height

        If w < h Then
            CType(sender, Control).Height = w
        Else
            CType(sender, Control).Width = h
        End If

        MT_RedrawGraph()
    End Sub
    ''' <summary>
    ''' A single click raises EventMainControlDoubleClick only when MouseMove has left the default
    ''' cursor, meaning the pointer is not over a grabbable tip.
    ''' </summary>
    Private Sub EventClick_PbVectors(ByVal sender As Object, ByVal e As System.EventArgs) Handles PbVectors.Click
        If m_ReadOnly Then Exit Sub

        If Me.Cursor Is Cursors.Default Then
            RaiseEvent EventMainControlDoubleClick(sender, e)
        End If
    End Sub
    Private Sub EventMouseMove_PbVectors(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PbVectors.MouseMove
        Const NOME_PROC As String = "Ext_Vectors:EventMouseMove_PbVectors"

        gcNomProc.Add( _
            NOME_PROC, _
            Nothing, _
            Nothing, _
            Nothing _
        )

        On Error GoTo EH
        If m_DesignMode Then GoTo EXIT_PROC
        If m_ReadOnly Then GoTo EXIT_PROC
        If m_Vectors Is Nothing Then GoTo EXIT_PROC

        Dim X As Integer = e.X
        Dim Y As Integer = e.Y

        ' The cursor reverts to Default on each move and turns into a hand only over a tip or
        ' during a drag.
        Me.Cursor = Cursors.Default

        If m_SelectedVector = -1 Then
            Dim V As Integer
            Dim W As Integer
            Dim w_0 As Integer
            Dim h_0 As Integer

            For V = m_Vectors.GetLowerBound(0) To m_Vectors.GetUpperBound(0)
                ' A hidden vector (NaN amplitude) has no tip to grab.
                If Double.IsNaN(m_Vectors(V).Ampl_Ratio) Then Continue For

                ' If V is not in the list, the loop runs out with W one past the upper bound. For
                ' list {0, 2}, V = 1 ends with W = 2, so the vector is skipped.
                If Not (m_SelectedVectors Is Nothing) Then
                    For W = m_SelectedVectors.GetLowerBound(0) To m_SelectedVectors.GetUpperBound(0)
                        If V = m_SelectedVectors(W) Then Exit For
                    Next

                    If W = m_SelectedVectors.GetUpperBound(0) + 1 Then Continue For
                End If

                ' Distanza minore di 10
                w_0 = CInt(CType(sender, PictureBox).Width / 2)
                h_0 = CInt(CType(sender, PictureBox).Height / 2)

                w_0 = CInt(w_0 + w_0 * m_Vectors(V).Ampl_Ratio * Math.Cos(m_Vectors(V).Phase * Math.PI / 180))
                h_0 = CInt(h_0 - h_0 * m_Vectors(V).Ampl_Ratio * Math.Sin(m_Vectors(V).Phase * Math.PI / 180))


                If (Math.Abs(X - w_0) < 10) AndAlso (Math.Abs(Y - h_0) < 10) Then
                    Me.Cursor = Cursors.Hand
                    ' Pressing the left button over a tip starts the drag; without the button the
                    ' move only shows the hand cursor.
                    If e.Button = Windows.Forms.MouseButtons.Left Then
                        ' Selected Vector
                        m_SelectedVector = V
                    End If

                    GoTo EXIT_PROC
                End If
            Next

            ' A left-button move away from every tip raises EventMainControlDoubleClick, on each
            ' such move.
            If e.Button = Windows.Forms.MouseButtons.Left Then
                RaiseEvent EventMainControlDoubleClick(sender, e)
            End If
        Else
            '
            ' ALTRIMENTI MOVIMENTA..
            '
            Me.Cursor = Cursors.Hand

            ' X and Y become centre minus pointer, so positive X means left of centre and positive
            ' Y means above it.
            X = CInt(CType(sender, PictureBox).Width / 2)
            X = X - e.X
            Y = CInt(CType(sender, PictureBox).Height / 2)
            Y = Y - e.Y

            Dim d As Double
            Dim dr As Double
            Dim r As Integer

            ' Modulo
            d = Math.Sqrt(X ^ 2 + Y ^ 2)

            If d > 0 Then
                ' Ampl_Ratio
                d = 2 * Math.Sqrt(X ^ 2 + Y ^ 2) / CType(sender, PictureBox).Width: ' 50% max = 100% amplitude
                d = Math.Round(d, 8)

                ' Beyond 1.01 the drag stays selected but nothing changes until the pointer
                ' returns inside.
                If d > 1.01 Then
                    Me.Cursor = Cursors.Default

                    GoTo EXIT_PROC
                End If

                If Not m_LockAmpl Then

                    ' The other listed vectors are scaled in proportion before the selected one
                    ' changes, because the formula needs its old ratio. For example, selected 0.5
                    ' moved to 0.8 takes another from 0.25 to 0.4, capped at that vector's
                    ' maximum. A selected ratio of 0 sets the others to 0 uncapped, and another at
                    ' 0 takes d.
                    If Not (m_SelectedVectors Is Nothing) Then
                        For r = m_SelectedVectors.GetLowerBound(0) To m_SelectedVectors.GetUpperBound(0)
                            If m_SelectedVectors(r) = m_SelectedVector Then Continue For

                            If m_Vectors(m_SelectedVector).Ampl_Ratio = 0 Then
                                dr = 0

                            Else
                                If m_Vectors(m_SelectedVectors(r)).Ampl_Ratio = 0 Then
                                    dr = d
                                Else
                                    dr = m_Vectors(m_SelectedVectors(r)).Ampl_Ratio * d / m_Vectors(m_SelectedVector).Ampl_Ratio
                                End If

                                dr = Math.Round(dr, 4)

                                If dr > m_Vectors(m_SelectedVectors(r)).Max_Ampl_Ratio Then
                                    dr = m_Vectors(m_SelectedVectors(r)).Max_Ampl_Ratio
                                End If
                            End If

                            m_Vectors(m_SelectedVectors(r)).Ampl_Ratio = dr
                        Next
                    End If

                    ' The cap applies after the others are scaled, so they follow the uncapped
                    ' pointer distance.
                    If d > m_Vectors(m_SelectedVector).Max_Ampl_Ratio Then
                        d = m_Vectors(m_SelectedVector).Max_Ampl_Ratio
                    End If

                    m_Vectors(m_SelectedVector).Ampl_Ratio = d
                End If

                ' PHASE
                If Not m_LockPhase Then

                    ' The straight-up or straight-down case is set directly. Y cannot be 0 here,
                    ' because d > 0.
                    If X = 0 Then
                        If Y > 0 Then
                            d = 90
                        Else
                            d = 270
                        End If
                    Else
                        ' X is negated, so Atan2 measures from the left and 180 minus it gives
                        ' degrees counterclockwise from the right, in the range 0 to 360. Pointer
                        ' straight right gives X = -r and Y = 0, so atan2 is 180 and the phase is
                        ' 0; up-right gives 135 and so 45.
                        d = 180 - Math.Atan2(Y, X) * 180 / Math.PI
                        d = Math.Round(d, 1)
                        d = CastTo360(d)
                    End If

                    If Not (m_SelectedVectors Is Nothing) Then
                        For r = m_SelectedVectors.GetLowerBound(0) To m_SelectedVectors.GetUpperBound(0)
                            If m_SelectedVectors(r) = m_SelectedVector Then Continue For

                            ' Each other vector keeps its phase offset from the selected one,
                            ' which still holds its old phase here: selected 30 → 60 moves another
                            ' from 150 to 180.
                            dr = d - (m_Vectors(m_SelectedVector).Phase - m_Vectors(m_SelectedVectors(r)).Phase)

                            dr = Math.Round(dr, 1)
                            dr = CastTo360(dr)
                            m_Vectors(m_SelectedVectors(r)).Phase = dr
                        Next
                    End If

                    m_Vectors(m_SelectedVector).Phase = d
                End If

            End If

            CType(sender, PictureBox).Invalidate()
            ' Listeners get the index of the dragged vector after its new values are stored.
            RaiseEvent EventMainControlMouseMove(sender, e, m_SelectedVector)
        End If

        GoTo EXIT_PROC

EH:
        nGestError = GestError(False)
        Select Case nGestError
        Case ERR_RETRY : Resume
        Case ERR_IGNORE : Resume Next
        Case ERR_ABORT
        End Select

EXIT_PROC:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub
    Private Sub EventMouseUp_PbVectors(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PbVectors.MouseUp
        If m_DesignMode Then Exit Sub
        If m_ReadOnly Then Exit Sub

        ' Releasing any button ends the drag, so the next move hit-tests again.
        m_SelectedVector = -1

        CType(sender, PictureBox).Invalidate()
    End Sub
    Private Sub EventPaint_PbVectors(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PbVectors.Paint
        If m_DesignMode Then Exit Sub

        ' The sender is PbVectors itself, passed on as the canvas whose size drives all the
        ' geometry.
        DrawGraphs(sender, e)
    End Sub

End Class

Imports System.Data
Imports System.Reflection
Imports Ext_Controls

Public Class ExtControlsTests

    ' Raises a control's protected On... handler, as Windows Forms does for real input.
    Private Shared Sub Raise(target As Object, handler As String, args As EventArgs)
        ' Walks from the runtime type up through its base types and stops at the first class that
        ' declares the handler itself. DeclaredOnly limits each lookup to one level, so the
        ' most-derived override is found first. If no class declares the name, t runs out to
        ' Nothing and the next GetMethod throws NullReferenceException.
        Dim t = target.GetType()
        Dim m As MethodInfo = Nothing
        Do While m Is Nothing
            m = t.GetMethod(handler, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.DeclaredOnly)
            t = t.BaseType
        Loop
        ' The handler takes a single event-args parameter, so args is passed as the only element
        ' of the argument array.
        m.Invoke(target, {args})
    End Sub

    ' The user types text into the inner textbox and presses Enter.
    Private Shared Sub Type(box As Ext_Textbox, text As String)
        ' Takes the first child as the inner MyTextbox; if the control tree were built
        ' differently, the CType would throw InvalidCastException.
        Dim inner = CType(box.Controls(0), MyTextbox)
        inner.Text = text
        ' Enter is the key that commits the typed text; the assertions after each Type call depend
        ' on the value being parsed here.
        Raise(inner, "OnKeyDown", New KeyEventArgs(Keys.Enter))
    End Sub

    <Fact>
    Public Sub TypedValueIsParsedScaledAndLimitedOnEnter()
        ' The units text "V" lets the box read an engineering prefix, and values outside -10 to
        ' 20000 are limited.
        Dim box As New Ext_Textbox With {.PT_TxtUnitsText = "V", .PT_TxtMinValue = -10, .PT_TxtMaxValue = 20000}

        Type(box, "12,5")                           ' comma decimal separator
        ' The comma is read as the decimal separator, and the parsed value reaches both
        ' PT_TxtValue and PT_SourceValue.
        Assert.Equal(12.5, box.PT_TxtValue)
        Assert.Equal(12.5, box.PT_SourceValue)

        ' "25 kV" is 25 × 1000 = 25000 V, which is above the 20000 maximum, so the stored value is
        ' clamped to 20000.
        Type(box, "25 kV")                          ' k prefix, above the maximum
        Assert.Equal(20000, box.PT_TxtValue)
        ' The clamped 20000 is shown again with the k prefix and two decimals, 20000 / 1000 =
        ' "20.00 kV". The Replace keeps the assertion independent of the culture's decimal
        ' separator.
        Assert.Equal("20.00 kV", box.Controls(0).Text.Replace(",", "."))
    End Sub

    <Fact>
    Public Sub ValueSetAboveMaximumIsClamped()
        Dim box As New Ext_Textbox With {.PT_TxtMinValue = 0, .PT_TxtMaxValue = 10}
        ' Setting the property directly is limited the same way as typed input, and the source
        ' value follows the clamped result.
        box.PT_TxtValue = 50
        Assert.Equal(10, box.PT_TxtValue)
        Assert.Equal(10, box.PT_SourceValue)
    End Sub

    <Fact>
    Public Sub PhaseControlBringsAnglesInto0To360()
        Dim box As New Ext_Textbox With {.PT_CtrlType = Ext_Textbox.CTRL_TYPE.V_PHASE}
        ' A phase control wraps angles instead of clamping them: -30 + 360 = 330.
        box.PT_TxtValue = -30
        Assert.Equal(330, box.PT_TxtValue)
        ' Typed input wraps too: 370 - 360 = 10.
        Type(box, "370")
        Assert.Equal(10, box.PT_TxtValue)
    End Sub

    <Fact>
    Public Sub ReadOnlyTextboxRejectsKeys()
        Dim tb As New MyTextbox()
        Dim key As New KeyPressEventArgs("5"c)
        ' With the box editable, a digit key press is left unhandled, so the character goes
        ' through.
        Raise(tb, "OnKeyPress", key)
        Assert.False(key.Handled)
        tb.PT_ReadOnly = True
        ' Fresh args are used so that the Handled flag left by the first call cannot satisfy the
        ' second assertion.
        key = New KeyPressEventArgs("5"c)
        Raise(tb, "OnKeyPress", key)
        Assert.True(key.Handled)
    End Sub

    ' Paints rows of a one-column table through the column's own Paint into a bitmap, one
    ' 20-pixel row each, and returns the bitmap.
    Private Shared Function PaintRows(col As DataGridTextBoxColumn, ParamArray cells As String()) As Bitmap
        ' A one-column string table gives the column something to bind to, and each argument
        ' becomes one row.
        Dim table As New DataTable()
        table.Columns.Add("V", GetType(String))
        For Each c In cells
            table.Rows.Add(c)
        Next
        Dim context As New BindingContext()
        ' The BindingContext supplies the CurrencyManager the column's Paint reads rows through.
        Dim source = CType(context(table), CurrencyManager)
        ' Binds the column to the "V" property, so Paint reads row r's cell text from that column.
        col.PropertyDescriptor = source.GetItemProperties()("V")
        Dim bmp As New Bitmap(40, 20 * cells.Length)
        Using g = Graphics.FromImage(bmp)
            ' DataGridTextBoxColumn has several Paint overloads, so this one is picked by its
            ' exact parameter list.
            Dim paint = GetType(DataGridTextBoxColumn).GetMethod("Paint", BindingFlags.Instance Or BindingFlags.NonPublic, Nothing,
                {GetType(Graphics), GetType(Rectangle), GetType(CurrencyManager), GetType(Integer)}, Nothing)
            For r = 0 To cells.Length - 1
                ' Row r is painted into the band from y = 20·r to 20·r + 20, so a pixel at (1,
                ' 20·r + 1) samples row r.
                paint.Invoke(col, {g, New Rectangle(0, 20 * r, 40, 20), source, r})
            Next
        End Using
        Return bmp
    End Function

    <Fact>
    Public Sub ColoredColumnFillsCellWithColourAfterLineFeed()
        ' Row 0 carries a valid "0,128,255" colour after the line feed, row 1 has no line feed,
        ' and row 2 has only two numbers after its line feed.
        Using bmp = PaintRows(New Ext_ColoredTxtCol(), "A" & vbCrLf & "0,128,255", "B", "C" & vbCrLf & "1,2")
            Assert.Equal(Color.FromArgb(0, 128, 255).ToArgb(), bmp.GetPixel(1, 1).ToArgb())
            Dim plain = bmp.GetPixel(1, 21).ToArgb()
            Assert.NotEqual(Color.FromArgb(0, 128, 255).ToArgb(), plain)
            Assert.Equal(plain, bmp.GetPixel(1, 41).ToArgb())        ' bad colour: same as no colour
        End Using
    End Sub

    <Fact>
    Public Sub HarmonicColumnAlternatesTwoColourPairsAroundTheSplit()
        ' Split row 2 puts rows 0–1 on colour pair 0 and rows 2–3 on pair 1, and alternation takes
        ' the second colour of a pair on odd rows. Rows 0..3 therefore expect Red, Lime, Blue,
        ' Yellow.
        Dim col As New Ext_HarmonicDGTxtCol With {.PT_AlternatingColor = True, .PT_SplitColorRowId = 2,
            .PT_Backcolor0 = Color.Red, .PT_AlternatingBackcolor0 = Color.Lime,
            .PT_Backcolor1 = Color.Blue, .PT_AlternatingBackcolor1 = Color.Yellow}
        Using bmp = PaintRows(col, "", "", "", "")
            Assert.Equal(Color.Red.ToArgb(), bmp.GetPixel(1, 1).ToArgb())
            Assert.Equal(Color.Lime.ToArgb(), bmp.GetPixel(1, 21).ToArgb())
            Assert.Equal(Color.Blue.ToArgb(), bmp.GetPixel(1, 41).ToArgb())
            Assert.Equal(Color.Yellow.ToArgb(), bmp.GetPixel(1, 61).ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub MessageColumnPicksIconByFirstCharacter()
        ' Solid red and blue images make it visible from a single pixel which image a cell drew.
        Dim show As New Bitmap(4, 4), hide As New Bitmap(4, 4)
        Using g = Graphics.FromImage(show) : g.Clear(Color.Red) : End Using
        Using g = Graphics.FromImage(hide) : g.Clear(Color.Blue) : End Using
        Dim col As New Ext_MessageTxtCol With {.PT_ImgShowMsg = show, .PT_ImgNotShowMsg = hide}
        ' "100" selects the show image and "200" the hide image. "300" selects neither, so its
        ' sampled pixel keeps the WhiteSmoke background.
        Using bmp = PaintRows(col, "100", "200", "300")
            Assert.Equal(Color.Red.ToArgb(), bmp.GetPixel(1, 1).ToArgb())
            Assert.Equal(Color.Blue.ToArgb(), bmp.GetPixel(1, 21).ToArgb())
            Assert.Equal(Color.WhiteSmoke.ToArgb(), bmp.GetPixel(1, 41).ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub DraggingAVectorMovesItAndItsLinkedVector()
        ' The form is shown so the control and its drawing surface have real sizes and handles
        ' before any mouse event is raised.
        Dim vectors As New Ext_Vectors With {.Size = New Size(300, 300), .PT_DesignMode = False}
        Using form As New Form()
            form.Controls.Add(vectors)
            form.Show()
            Dim v0 As New Ext_Vectors._Vector With {.Ampl_Ratio = 0.5, .Max_Ampl_Ratio = 1, .Phase = 0}
            Dim v1 As New Ext_Vectors._Vector With {.Ampl_Ratio = 0.4, .Max_Ampl_Ratio = 1, .Phase = 120}
            vectors.PT_Vectors = {v0, v1}
            ' Selecting both vectors links them, so dragging one moves the other.
            vectors.PT_SelectedVectors = {0, 1}
            Dim pb = vectors.Controls(0)
            ' c is the surface's centre in pixels; a tip at distance d from the centre stands for
            ' an amplitude ratio of d / c.
            Dim c = pb.Width \ 2
            ' Grab the tip of vector 0 (half the radius to the right), then drag it straight up.
            Raise(pb, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, c + c \ 2, c, 0))
            ' The drag ends 0.6·c straight above the centre, giving amplitude 0.6 and phase 90.
            Raise(pb, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, c, c - CInt(c * 0.6), 0))
            Raise(pb, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, c, c - CInt(c * 0.6), 0))

            Dim v = vectors.PT_Vectors
            ' CInt rounds 0.6·c to whole pixels, so the ratio is compared to two decimals only.
            Assert.Equal(0.6, v(0).Ampl_Ratio, 2)
            Assert.Equal(90, v(0).Phase)
            ' The linked vector is scaled by 0.6 / 0.5 = 1.2, so 0.4 × 1.2 = 0.48, and it is
            ' turned by the same +90 degrees, so 120 + 90 = 210.
            Assert.Equal(0.48, v(1).Ampl_Ratio, 2)                   ' scaled like vector 0
            Assert.Equal(210, v(1).Phase)                            ' keeps its 120 degree offset
        End Using
    End Sub

    <Fact>
    Public Sub VectorAfterAHiddenOneCanBeGrabbed()
        Dim vectors As New Ext_Vectors With {.Size = New Size(300, 300), .PT_DesignMode = False}
        Using form As New Form()
            form.Controls.Add(vectors)
            form.Show()
            ' Vector 0 has a NaN amplitude; vector 1 is the one drawn with its tip at half the
            ' radius on the 0 degree axis.
            vectors.PT_Vectors = {New Ext_Vectors._Vector With {.Ampl_Ratio = Double.NaN, .Max_Ampl_Ratio = 1},
                                  New Ext_Vectors._Vector With {.Ampl_Ratio = 0.5, .Max_Ampl_Ratio = 1, .Phase = 0}}
            Dim pb = vectors.Controls(0)
            Dim c = pb.Width \ 2
            ' Vector 1's tip grabbed and dragged straight up; an error box, if one opens, is closed.
            Dim boxes = ProgramStart.WithDialogs(Sub()
                                                     Raise(pb, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, c + c \ 2, c, 0))
                                                     Raise(pb, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, c, c - CInt(c * 0.6), 0))
                                                 End Sub, Sub(f) f.Close())
            ' Passing requires both that no dialog appeared during the drag and that vector 1, the
            ' one after the NaN vector, was the one moved to 90 degrees.
            Assert.Empty(boxes)
            Assert.Equal(90, vectors.PT_Vectors(1).Phase)
        End Using
    End Sub
End Class

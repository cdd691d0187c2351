''' <summary>
''' Adding a layer through SelectShape, editing it, and the layer list.
''' </summary>
Public Class LayerTests
    ''' <summary>
    ''' The picture is 1000 by 500. With a canvas at least 200 on each side, SelectShape's factor is
    ''' Min(1, 200/1000, 200/500) = 0.2, which gives the 200 by 100 image checked at the end.
    ''' </summary>
    Private ReadOnly Picture As String = Png(Path.Combine(Path.GetTempPath(), "pd-wide.png"), 1000, 500, Color.Red)

    <Fact>
    Sub PlusButton_AddsEachKindAsANamedLayerThatTheCanvasDraws()
        Dim f = Started()
        ' The order of this array follows SelectShape's list indexes 0 to 6, so kinds(i) is the
        ' type that index i must create.
        Dim kinds = {GetType(Line), GetType(LineSegment), GetType(Circle), GetType(Arc), GetType(Rect), GetType(Triangle), GetType(Img)}
        For i = 0 To 6
            ' This is a copy of the loop variable for the lambda, so the handler sees this
            ' iteration's index.
            Dim kind = i
            Dim before = Snapshot(f.Canvas1.FinalImage)
            WhenShown(Of SelectShape)(Sub(d)
                                          d.ComboBox1.SelectedIndex = kind
                                          d.TextBox1.Text = "layer " & kind
                                          ' Only index 6 needs a picture. Without one, butOK would
                                          ' leave the dialog open.
                                          If kind = 6 Then d.LoadPicture(Picture)
                                          d.butOK.PerformClick()
                                      End Sub)
            Run(f, "butNewLayer_Click")
            Dim s = f.Canvas1.Shapes.Last
            Assert.IsType(kinds(kind), s)
            Assert.Equal("layer " & kind, s.Name)
            ' One layer is added per pass, so control index kind is the layer just made, and it
            ' must hold the same shape object.
            Assert.Same(s, CType(f.layerCont.Controls(kind), Layer).Shape)
            Assert.NotEqual(before, Snapshot(f.Canvas1.FinalImage))
        Next
        ' The picture is fitted into 200 pixels, keeping its proportions.
        Assert.Equal(New Size(200, 100), f.Canvas1.Shapes.Last.Image.Size)
    End Sub

    <Fact>
    Sub SelectShape_StaysOpenWithoutANameOrWithoutAPicture()
        ' On a 100 by 100 canvas the factor is Min(1, 100/1000, 100/500) = 0.1, so the picture is
        ' fitted to 100 by 50.
        Dim d As New SelectShape(New Size(100, 100))
        d.Show()
        d.TextBox1.Text = "  "
        d.butOK.PerformClick()
        ' The blank name makes butOK exit early, so DialogResult is still None, and the same
        ' happens below for an image kind with no picture.
        Assert.Equal(DialogResult.None, d.DialogResult)
        d.TextBox1.Text = "picture"
        d.ComboBox1.SelectedIndex = 6
        d.butOK.PerformClick()
        Assert.Equal(DialogResult.None, d.DialogResult)
        d.LoadPicture(Picture)
        Assert.Equal(New Size(100, 50), d.GetImage.Size)
        d.butOK.PerformClick()
        Assert.Equal(DialogResult.OK, d.DialogResult)
    End Sub

    <Fact>
    Sub Triangle_FillsTheInsideOfItsTileAndLeavesTheCornersOfItsBox()
        ' With the tile centred at 50,50, as the checked pixels imply, the apex is at 50,30 and
        ' the base runs from 30,70 to 70,70. At y 33 the triangle spans only 48.5 to 51.5, so
        ' 33,33 and 67,33 stay white while 50,55 is inside.
        Dim t As New Triangle With {.Width = 40, .Height = 40, .OffsetX = 50, .OffsetY = 50, .GapX = 100, .GapY = 100, .FillColor = Color.Red, .LineColor = Color.Red}
        Using b As New Bitmap(100, 100), g = Graphics.FromImage(b)
            g.Clear(Color.White)
            t.Draw(g, b.Size)
            Assert.Equal(Color.Red.ToArgb, b.GetPixel(50, 55).ToArgb)
            Assert.Equal(Color.White.ToArgb, b.GetPixel(33, 33).ToArgb)
            Assert.Equal(Color.White.ToArgb, b.GetPixel(67, 33).ToArgb)
        End Using
    End Sub

    <Fact>
    Sub Line_StepsDownByAFractionalGap()
        ' The row gap is under one pixel. The test only requires red at 20,30, below the first
        ' row.
        Dim l As New Line With {.GapY = 0.4, .LineColor = Color.Red}
        Using b As New Bitmap(40, 40), g = Graphics.FromImage(b)
            g.Clear(Color.White)
            l.Draw(g, b.Size)
            Assert.Equal(Color.Red.ToArgb, b.GetPixel(20, 30).ToArgb)
        End Using
    End Sub

    <Fact>
    Sub Editor_NumberAndChosenColourReachTheShapeAndTheCanvas()
        Dim f = Started()
        Dim c As New Circle With {.Name = "c"}
        f.layerCont.AddLayer(New Layer(c))
        Assert.True(f.CircleParameters1.Visible)
        ' Modified is cleared so the assertion below shows that the number edit itself set it.
        f.Canvas1.Modified = False
        f.CircleParameters1.nupdRad1.Value = 60
        ' nupdRad1 writes the circle's Width, and the Circle editor must stay shown after the
        ' edit.
        Assert.Equal(60, c.Width)
        Assert.True(f.CircleParameters1.Visible)
        Assert.True(f.Canvas1.Modified)
        Dim green = Color.FromArgb(255, 10, 200, 30)
        ' A colour absent from the canvas before the pick makes a nonzero count afterwards proof
        ' that the new fill was drawn.
        Assert.Equal(0, Count(f.Canvas1, green))
        PickColor(green)
        Run(f.CircleParameters1, "butFillColor_Click")
        Assert.Equal(green.ToArgb, c.FillColor.ToArgb)
        Assert.NotEqual(0, Count(f.Canvas1, green))

        ' Selecting layers whose random rotation differs changes neither shape.
        f.layerCont.AddLayer(New Layer(New Circle With {.Name = "turning", .RotateRandom = True}))
        ' Cleared again so that only the selections below could set it.
        f.Canvas1.Modified = False
        CType(f.layerCont.Controls(0), Layer).Selected = True
        CType(f.layerCont.Controls(1), Layer).Selected = True
        Assert.False(f.Canvas1.Modified)
        ' Loading the second layer's RotateRandom of True into the editor must not write back into
        ' c.
        Assert.False(c.RotateRandom)
    End Sub

    <Fact>
    Sub ArcEditor_AltOffsetMovesTheAlternateRowsAndIsShownAgainOnSelection()
        Dim f = Started()
        Dim a As New Arc With {.Name = "a"}
        f.layerCont.AddLayer(New Layer(New Arc With {.Name = "other"}))
        f.layerCont.AddLayer(New Layer(a))
        Dim before = Snapshot(f.Canvas1.FinalImage)
        ' nupdAltOffsetX writes DOffsetX, and the final image must change with it.
        f.ArcParameters1.nupdAltOffsetX.Value = 30
        Assert.Equal(30, a.DOffsetX)
        Assert.NotEqual(before, Snapshot(f.Canvas1.FinalImage))
        ' A height typed at Scale 200 is drawn scaled, as the width is.
        f.ArcParameters1.nupdScale.Value = 200
        f.ArcParameters1.nupdRad2.Value = 40
        ' Height holds the typed value times Scale over 100, 40 * 200 / 100 = 80, while ActHeight
        ' keeps the typed 40.
        Assert.Equal(80, a.Height)
        Assert.Equal(40, a.ActHeight)

        CType(f.layerCont.Controls(0), Layer).Selected = True
        ' Selecting the other arc shows its own zero alt offset. Reselecting a then shows 30
        ' again, so the editor reloads from the selected shape.
        Assert.Equal(0, f.ArcParameters1.nupdAltOffsetX.Value)
        CType(f.layerCont.Controls(1), Layer).Selected = True
        Assert.Equal(30, f.ArcParameters1.nupdAltOffsetX.Value)
    End Sub

    <Fact>
    Sub ImageEditor_FlipsMirrorTheAddedPicture()
        Dim file = Path.Combine(Path.GetTempPath(), "pd-corner.png")
        ' A 100 by 100 picture, blue except for a red top-left quarter, makes each flip visible at
        ' fixed pixels.
        Using b As New Bitmap(100, 100), g = Graphics.FromImage(b)
            g.Clear(Color.Blue)
            g.FillRectangle(Brushes.Red, 0, 0, 50, 50)
            b.Save(file, Imaging.ImageFormat.Png)
        End Using
        Dim f = Started()
        WhenShown(Of SelectShape)(Sub(d)
                                      d.ComboBox1.SelectedIndex = 6
                                      d.TextBox1.Text = "corner"
                                      d.LoadPicture(file)
                                      d.butOK.PerformClick()
                                  End Sub)
        Run(f, "butNewLayer_Click")
        Dim s = f.Canvas1.Shapes.Single
        Dim before = Snapshot(f.Canvas1.FinalImage)
        Run(f.ImageParameters1, "butFlipVert_Click")
        ' After butFlipVert the red moves from 10,10 to 90,10, a left-right mirror. butFlipHor
        ' then moves it to 90,90.
        Assert.Equal(Color.Blue.ToArgb, CType(s.Image, Bitmap).GetPixel(10, 10).ToArgb)
        Assert.Equal(Color.Red.ToArgb, CType(s.Image, Bitmap).GetPixel(90, 10).ToArgb)
        Assert.NotEqual(before, Snapshot(f.Canvas1.FinalImage))
        Run(f.ImageParameters1, "butFlipHor_Click")
        Assert.Equal(Color.Red.ToArgb, CType(s.Image, Bitmap).GetPixel(90, 90).ToArgb)
    End Sub

    <Fact>
    Sub Layers_HideRenameMoveDuplicateAndDelete()
        Dim f = Started()
        Dim r As New Rect With {.Name = "r", .FillColor = Color.Red, .LineColor = Color.Red}
        Dim c As New Circle With {.Name = "c", .FillColor = Color.Blue, .LineColor = Color.Blue}
        f.layerCont.AddLayer(New Layer(r))
        f.layerCont.AddLayer(New Layer(c))
        Dim lr = CType(f.layerCont.Controls(0), Layer)

        ' Ticking the eye box hides the layer: IsVisible becomes False and no red is drawn.
        ' Unticking brings the red back.
        CType(Field(lr, "_eye"), CheckBox).Checked = True
        Assert.False(r.IsVisible)
        Assert.Equal(0, Count(f.Canvas1, Color.Red))
        CType(Field(lr, "_eye"), CheckBox).Checked = False
        Assert.NotEqual(0, Count(f.Canvas1, Color.Red))

        Run(lr, "Layer_DoubleClick")
        ' The typed name has spaces at both ends. It must reach the shape trimmed, as rr.
        CType(Field(lr, "t"), TextBox).Text = " rr "
        Run(lr, "t_LostFocus")
        Assert.Equal("rr", r.Name)

        ' c, added last, is selected and on top.
        Run(f, "butDown_Click")
        ' Shapes runs from bottom to top, so moving c down puts it first.
        Assert.Equal(New IShape() {c, r}, f.Canvas1.Shapes)
        Run(f, "butUp_Click")
        Assert.Equal(New IShape() {r, c}, f.Canvas1.Shapes)

        Run(f, "butDuplicate_Click")
        ' The duplicate is appended on top, keeps the type, and adds "- Copy" to the name.
        Assert.Equal("c- Copy", f.Canvas1.Shapes.Last.Name)
        Assert.IsType(Of Circle)(f.Canvas1.Shapes.Last)
        ' A copy of a scaled shape writes the same sizes and scale as the shape.
        For Each s As IShape In {New Line, New LineSegment, New Circle, New Arc, New Rect, New Triangle, New Img With {.Image = New Bitmap(9, 9)}}
            ' Scale 200 makes Height and ActHeight differ. Clone passes the Act values into the
            ' setters, so the copy must come out with the same stored values.
            s.Scale = 200
            Dim copy = s.Clone
            ' The name is reset because Clone always appends "- Copy", which would make the values
            ' differ.
            copy.Name = s.Name
            Assert.Equal(Values(s), Values(copy))
        Next

        ' Deleting the selected copy selects the layer below it.
        Run(f, "butDel_Click")
        ' After the copy is deleted, c, now at index 1, is the selected layer.
        Assert.Equal(New IShape() {r, c}, f.Canvas1.Shapes)
        Assert.True(CType(f.layerCont.Controls(1), Layer).Selected)

        ' Deleting the last layers hides the editor and disables the layer buttons.
        Run(f, "butDel_Click")
        ' Three deletions in all remove the copy, then c, then r.
        Run(f, "butDel_Click")
        Assert.Empty(f.Canvas1.Shapes)
        Assert.False(f.butDel.Enabled)
        Assert.False(f.CircleParameters1.Visible)
    End Sub
End Class

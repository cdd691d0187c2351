''' <summary>
''' The Images tab, the shape maker's files and the Shapes tab.
''' </summary>
Public Class LibraryTests
    <Fact>
    Sub ImagesTab_ListsTheCategorysPngsAndADoubleClickAddsAFittedLayer()
        ' A 400 by 300 picture is fitted with Min(1, 200/400, 200/300) = 0.5, which gives the 200
        ' by 150 asserted below.
        Png(Path.Combine(Content, "Images", "flowers", "rose.png"), 400, 300, Color.Red)
        Dim f = Started()
        f.tabLayers.SelectedTab = f.tabpImages
        f.lstCategories.SelectedItem = "flowers"
        ' The list shows each PNG by its file name without the extension.
        Assert.Equal({"rose"}, f.lsvImages.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
        f.lsvImages.Items(0).Selected = True
        Run(f, "lsvImages_DoubleClick")
        Dim s = f.Canvas1.Shapes.Single
        Assert.IsType(Of Img)(s)
        Assert.Equal("rose", s.Name)
        Assert.Equal(New Size(200, 150), s.Image.Size)
    End Sub

    <Fact>
    Sub ShapeMaker_ContinuousDragTakesEachPointOnce_SelectingAnElementKeepsItsStyle()
        Dim s As New Shapemaker
        s.Show()
        Run(s, "butnewShape_Click")
        s.chkContinuous.Checked = True
        ' The first point comes from MouseDown and the other five from MouseMove with the button
        ' held. MouseUp at the last point, 100,210, must not add it a second time.
        Dim drag = {New Point(30, 200), New Point(40, 215), New Point(55, 230), New Point(70, 240), New Point(90, 235), New Point(100, 210)}
        Run(s, "CShapeCanvas1_MouseDown", s.CShapeCanvas1, New MouseEventArgs(MouseButtons.Left, 1, drag(0).X, drag(0).Y, 0))
        For Each p In drag.Skip(1)
            Run(s, "CShapeCanvas1_MouseMove", s.CShapeCanvas1, New MouseEventArgs(MouseButtons.Left, 0, p.X, p.Y, 0))
        Next
        Run(s, "CShapeCanvas1_MouseUp", s.CShapeCanvas1, New MouseEventArgs(MouseButtons.Left, 1, 100, 210, 0))
        ' The point list and the displayed list must both hold exactly the six dragged points in
        ' order.
        Assert.Equal(drag, CType(Field(s, "pts"), List(Of Point)))
        Assert.Equal(drag.Select(Function(p) p.ToString), s.lstPoints.Items.Cast(Of String))

        ' The element is saved with border 6 and a blue second gradient colour. The editor is then
        ' set to 1 and yellow, so the check below shows that selecting the element reloads its own
        ' values.
        s.chkBorderSize.Checked = True
        s.nupdBorderSize.Value = 6
        s.chkGradient.Checked = True
        s.butGrad2Color.BackColor = Color.Blue
        Run(s, "butSaveThis_Click")
        s.nupdBorderSize.Value = 1
        s.butGrad2Color.BackColor = Color.Yellow
        s.chkTrackMouse.Checked = False
        Run(s, "butEditShape_Click")
        ' The click at 60,225 is near the dragged path, and the element must become selected.
        Run(s, "CShapeCanvas1_MouseDown", s.CShapeCanvas1, New MouseEventArgs(MouseButtons.Left, 1, 60, 225, 0))
        Dim element = CType(Field(s, "cplxShape"), ComplexShape).CShapes.Single
        Assert.True(element.Selected)
        Assert.Equal(6, element.BorderSize)
        Assert.Equal(Color.Blue.ToArgb, element.Grad2Color.ToArgb)
        Assert.Equal(6, s.nupdBorderSize.Value)
    End Sub

    <Fact>
    Sub ShapeMakerElement_GradientStartsWithItsSecondColourAtTheNamedSide()
        ' A closed 40 by 40 square is filled blue, with red as the second gradient colour.
        Dim c As New CShape With {.Fill = True, .HasGradient = True, .Grad2Color = Color.Red, .FillColor = Color.Blue}
        c.Points.AddRange({New Point(0, 0), New Point(40, 0), New Point(40, 40), New Point(0, 40), New Point(0, 0)})
        For Each d In {CShape.GradDir.TopToBottom, CShape.GradDir.LTtoRB}
            c.GradDirection = d
            Using b As New Bitmap(41, 41), g = Graphics.FromImage(b)
                c.PaintMe(g)
                ' For both directions the red end lies at the top-left start, 3,3, and the blue
                ' end at 37,37.
                Assert.True(b.GetPixel(3, 3).R > b.GetPixel(3, 3).B, d.ToString)
                Assert.True(b.GetPixel(37, 37).B > b.GetPixel(37, 37).R, d.ToString)
            End Using
        Next
    End Sub

    <Fact>
    Sub ShapeMaker_SavesTwoElementsWhereTheShapesTabAndItsOpenFindThem()
        ' The shape maker is opened from the program, which makes the shape folders on its first run.
        Started()
        ' Earlier runs' star files are removed so that the checks below only see what this run
        ' writes.
        Dim shapes = Path.Combine(Content, "Custom Shapes")
        For Each old In {"Editable/star.cshp", "Images/star.png", "Images/star_thumb.png"}
            File.Delete(Path.Combine(shapes, old))
        Next
        Dim s As New Shapemaker
        s.Show()
        Run(s, "butnewShape_Click")
        s.chkFillColor.Checked = True
        s.butBackColor.BackColor = Color.Red
        ' The Nothing entry becomes Point.Empty and saves the first triangle as an element. The
        ' second triangle is saved after the loop.
        For Each p In {New Point(10, 10), New Point(100, 10), New Point(50, 90), Nothing, New Point(150, 150), New Point(250, 150), New Point(200, 250)}
            If p.IsEmpty Then
                Run(s, "butSaveThis_Click")
            Else
                Run(s, "CShapeCanvas1_MouseDown", s.CShapeCanvas1, New MouseEventArgs(MouseButtons.Left, 1, p.X, p.Y, 0))
            End If
        Next
        Run(s, "butSaveThis_Click")
        WhenShown(Of CShapeSaver)(Sub(d)
                                      d.TextBox1.Text = "star"
                                      d.butOK.PerformClick()
                                  End Sub)
        Run(s, "butSavEShape_Click")
        Using png As New Bitmap(Path.Combine(shapes, "Images/star.png")), thumb As New Bitmap(Path.Combine(shapes, "Images/star_thumb.png"))
            ' Pixel 50,30 lies inside the first triangle: at y 30 its edges are at x 20 and x
            ' 87.5.
            Assert.Equal(Color.Red.ToArgb, png.GetPixel(50, 30).ToArgb)
            ' The thumbnail file is fixed at 48 by 48, whatever the shape's size.
            Assert.Equal(New Size(48, 48), thumb.Size)
        End Using

        ' The shape maker's Open lists it with its preview and brings its elements back.
        Dim preview As Image = Nothing
        Dim again As New Shapemaker
        again.Show()
        WhenShown(Of CShapeOpener)(Sub(d)
                                       d.lstCustShapes.SelectedItem = "star"
                                       preview = d.picCShape.Image
                                       d.butOK.PerformClick()
                                   End Sub)
        Run(again, "butOpenShape_Click")
        Assert.NotNull(preview)
        Dim opened = CType(Field(again, "cplxShape"), ComplexShape)
        ' Saved again, it keeps its size.
        Dim size = opened.Size
        ' The canvas is sized two pixels wider and higher than the opened shape.
        Assert.Equal(size + New Size(2, 2), again.CShapeCanvas1.Size)
        Run(again, "butFinalize_Click")
        Assert.Equal(size, opened.Size)
        Assert.Equal(2, opened.CShapes.Count)
        ' The first element's points are the three clicks plus a closing copy of 10,10.
        Assert.Equal({New Point(10, 10), New Point(100, 10), New Point(50, 90), New Point(10, 10)}, opened.CShapes(0).Points)
        Assert.True(opened.CShapes(0).Fill)
        ' Both elements were saved with the same red fill setting, so the second one also reads
        ' back red.
        Assert.Equal(Color.Red.ToArgb, opened.CShapes(1).FillColor.ToArgb)

        ' Its save dialog shows the preview of a shape saved before.
        WhenShown(Of CShapeSaver)(Sub(d)
                                      d.lstCustShapes.SelectedItem = "star"
                                      preview = d.picCShape.Image
                                      d.butCancel.PerformClick()
                                  End Sub)
        ' preview is reset so that the assertion below can only pass if the save dialog itself
        ' showed a preview.
        preview = Nothing
        Run(again, "butSavEShape_Click")
        Assert.NotNull(preview)

        ' The Shapes tab lists it, and a double-click adds it as an image layer.
        Dim f = Started()
        f.tabLayers.SelectedTab = f.tabpCustom
        Assert.Contains("star", f.lsvShapes.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
        f.lsvShapes.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "star").Selected = True
        ' Double-clicking the Shapes tab item adds the shape as a layer named star.
        Run(f, "lsvShapes_DoubleClick")
        Assert.Equal("star", f.Canvas1.Shapes.Single.Name)
    End Sub
End Class

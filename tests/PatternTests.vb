''' <summary>
''' Pattern files, the Patterns tab and opening a pattern.
''' </summary>
Public Class PatternTests
    <Fact>
    Sub SavedPattern_IsListedWithItsThumbnailAndOpensWithTheSameCanvas()
        Dim category = Path.Combine(Content, "Patterns", "tests")
        ' The category folder is recreated empty so that the list holds only what this test
        ' writes.
        If Directory.Exists(category) Then Directory.Delete(category, True)
        Directory.CreateDirectory(category)
        Dim file = Path.Combine(category, "all.pd1")

        Dim f = Started()
        Dim picture As New Bitmap(20, 10)
        Using pen = Graphics.FromImage(picture)
            pen.Clear(Color.Orange)
        End Using
        ' Each kind has at least one value away from its default, including two hidden layers, a
        ' fill with alpha 128, Scale 150 and an image, so the round trip below tests them.
        Dim shapes As IShape() = {
            New Line With {.Name = "line", .LineWidth = 3, .OffsetY = 7},
            New LineSegment With {.Name = "segment", .IsVisible = False, .Width = 44},
            New Circle With {.Name = "circle", .Width = 25, .Height = 35, .FillColor = Color.FromArgb(128, 1, 2, 3), .Scale = 150},
            New Arc With {.Name = "arc", .SweepAngle = 120, .DOffsetX = 9},
            New Rect With {.Name = "rect", .RotateRandom = True, .GapX = 33},
            New Triangle With {.Name = "triangle", .RotateAngle = 45, .IsVisible = False},
            New Img With {.Name = "image", .Image = picture, .OffsetX = 10, .OffsetY = 5}}
        For Each s In shapes
            f.layerCont.AddLayer(New Layer(s))
        Next
        ' 400 by 300 and teal differ from a new pattern's 512 by 512 white, so the reopened values
        ' must come from the file.
        f.Canvas1.ImageSize = New Size(400, 300)
        f.Canvas1.ImageBackColor = Color.Teal
        f.txtAuthor.Text = "Ann Author"
        Assert.True(Run(f, "SaveFile", file))
        ' A file that is not XML but has the .pd1 extension must stay out of the pattern list
        ' checked below.
        IO.File.WriteAllText(Path.Combine(category, "notes.pd1"), "not a pattern")

        Dim g = Started()
        g.tabLayers.SelectedTab = g.tabPPatterns
        g.lstPattsubcat.SelectedItem = "tests"
        Assert.Equal({"all"}, g.lsvPatterns.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
        ' The item's ImageKey must name an image in the thumbnail list.
        Assert.True(g.imgListPattern.Images.ContainsKey(g.lsvPatterns.Items(0).ImageKey))
        g.lsvPatterns.Items(0).Selected = True
        Run(g, "lsvPatterns_DoubleClick")

        Assert.Equal(New Size(400, 300), g.Canvas1.ImageSize)
        Assert.Equal(Color.Teal.ToArgb, g.Canvas1.ImageBackColor.ToArgb)
        Assert.Equal("Ann Author", g.txtAuthor.Text)
        Assert.Equal(shapes.Select(Function(s) s.GetType()), g.Canvas1.Shapes.Select(Function(s) s.GetType()))
        ' Values compares every stored value of each shape, so all properties written by GetXML
        ' must read back unchanged.
        Assert.Equal(shapes.Select(AddressOf Values), g.Canvas1.Shapes.Select(AddressOf Values))
        Assert.Equal(Snapshot(f.Canvas1.FinalImage), Snapshot(g.Canvas1.FinalImage))
        ' Opening a pattern leaves the canvas unmodified.
        Assert.False(g.Canvas1.Modified)

        ' Ctrl+S saves back to the file that was opened, with no dialog.
        g.Canvas1.Shapes(0).OffsetY = 70
        Run(g, "MainForm_KeyDown", g, New KeyEventArgs(Keys.Control Or Keys.S))
        ' OffsetY is written as plain text in the offsety element, so the file shows 70 after the
        ' Ctrl+S save.
        Assert.Contains("<offsety>70</offsety>", IO.File.ReadAllText(file))

        ' A file that is not a pattern opens nothing and leaves the changes unsaved.
        g.Canvas1.Modified = True
        ' OpenPattern returns False for the non-pattern file, and the earlier changes stay marked
        ' as modified.
        Assert.False(Run(g, "OpenPattern", Path.Combine(category, "notes.pd1")))
        Assert.True(g.Canvas1.Modified)
    End Sub

    <Fact>
    Sub SaveAfterNew_AsksForAFile_ATransparentPatternReopensTicked()
        Dim first = Path.Combine(Path.GetTempPath(), "pd-first.pd1")
        Dim second = Path.Combine(Path.GetTempPath(), "pd-second.pd1")
        IO.File.Delete(first)
        IO.File.Delete(second)
        Dim f = Started()
        f.layerCont.AddLayer(New Layer(New Circle With {.Name = "c"}))
        f.chkTransparent.Checked = True
        ChooseFile(first)
        ' The first save after start has no file yet, so it asks for one through the file dialog.
        Run(f, "SavePatternToolStripMenuItem_Click")
        Dim saved = IO.File.ReadAllText(first)

        WhenShown(Of PatternSize)(Sub(d) d.butOK.PerformClick())
        Run(f, "NewToolStripMenuItem_Click")
        f.layerCont.AddLayer(New Layer(New Rect With {.Name = "r"}))
        ChooseFile(second)
        Run(f, "SavePatternToolStripMenuItem_Click")
        ' The first file is unchanged, so after New the save asked again and did not reuse the old
        ' path.
        Assert.Equal(saved, IO.File.ReadAllText(first))
        Assert.Contains("<name>r</name>", IO.File.ReadAllText(second))

        Dim g = Started()
        Run(g, "OpenPattern", first)
        ' Reopening the transparent pattern must restore the canvas state and also the checkbox
        ' and the disabled colour button.
        Assert.True(g.Canvas1.IsTransparent)
        Assert.True(g.chkTransparent.Checked)
        Assert.False(g.butBackColor.Enabled)
    End Sub

    <Fact>
    Sub ReadXML_ThumbnailOnlyOrAFileThatIsNotAPattern()
        Dim file = Path.Combine(Path.GetTempPath(), "pd-one.pd1")
        ' The 96 by 96 thumbnail is what the thumbnail-only read below must return.
        Dim p As New Pattern With {.Thumbnail = New Bitmap(96, 96)}
        ' Each kind of shape, named with characters that XML escapes.
        p.Layers.AddRange({New Line, New LineSegment, New Circle, New Arc, New Rect, New Triangle, New Img With {.Image = New Bitmap(9, 9)}})
        For Each s In p.Layers
            ' The & and the angle brackets must be escaped in each shape's GetXML, or
            ' XElement.Parse in SaveFile would fail.
            s.Name = "R&D <" & s.GetType().Name & ">"
        Next
        Assert.True(p.SaveFile(file))
        Dim all As New Pattern
        ' The ByRef argument is a literal Nothing, so the thumbnail written through it is
        ' discarded. Only the layer names are checked.
        Assert.True(all.ReadXML(file, False, Nothing))
        Assert.Equal(p.Layers.Select(Function(s) s.Name), all.Layers.Select(Function(s) s.Name))

        Dim thumb As Image = Nothing
        Dim q As New Pattern
        Assert.True(q.ReadXML(file, True, thumb))
        Assert.Equal(New Size(96, 96), thumb.Size)
        ' A thumbnail-only read returns before the layers are read, so the list stays empty.
        Assert.Empty(q.Layers)

        ' Truncated XML fails in XElement.Load, and the Catch turns that into False.
        IO.File.WriteAllText(file, "<pattern><name>broken")
        Assert.False(New Pattern().ReadXML(file, False, thumb))
        IO.File.WriteAllText(file, "<drawing/>")
        ' The root name is checked before the thumbnail is read, so a wrong root gives False even
        ' with thumbnailOnly set.
        Assert.False(New Pattern().ReadXML(file, True, thumb))
    End Sub
End Class

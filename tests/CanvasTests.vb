''' <summary>
''' New and resized canvases, zoom, back colour and transparency, export.
''' </summary>
Public Class CanvasTests
    <Fact>
    Sub New_MakesAnEmptyUnmodifiedCanvasOfTheChosenSize_EditSizeKeepsTheLayers()
        Dim f = Started()
        f.layerCont.AddLayer(New Layer(New Circle With {.Name = "c"}))
        ' The modified pattern is not saved.
        Answer("No")
        WhenShown(Of PatternSize)(Sub(d)
                                      d.cboSize.SelectedItem = "256x256"
                                      d.butOK.PerformClick()
                                  End Sub)
        ' Answering No to the save prompt and picking 256x256 must give an empty canvas of that
        ' size with no layer controls and the modified flag cleared.
        Run(f, "NewToolStripMenuItem_Click")
        Assert.Equal(New Size(256, 256), f.Canvas1.ImageSize)
        Assert.Empty(f.Canvas1.Shapes)
        Assert.Equal(0, f.layerCont.Controls.Count)
        Assert.False(f.Canvas1.Modified)

        ' A layer is added after New so that the resize below can be shown to keep it.
        f.layerCont.AddLayer(New Layer(New Circle With {.Name = "c"}))
        WhenShown(Of PatternSize)(Sub(d)
                                      d.cboSize.SelectedItem = "800x800"
                                      d.butOK.PerformClick()
                                  End Sub)
        ' Edit size only changes ImageSize. The one shape and its one layer control remain.
        Run(f, "EditsizeToolStripMenuItem_Click")
        Assert.Equal(New Size(800, 800), f.Canvas1.ImageSize)
        Assert.Single(f.Canvas1.Shapes)
        Assert.Equal(1, f.layerCont.Controls.Count)
    End Sub

    <Fact>
    Sub ZoomBackColourAndTransparency()
        Dim f = Started()
        ' At zoom 50 the control is 256 by 256, half of the 512 by 512 image the assertion
        ' implies.
        f.cboZoom.SelectedItem = "50"
        Assert.Equal(New Size(256, 256), f.Canvas1.Size)
        PickColor(Color.Navy)
        Run(f, "butBackColor_Click")
        ' Colours are compared through ToArgb because Color equality also compares the name, and
        ' Navy never equals a colour read from a pixel.
        Assert.Equal(Color.Navy.ToArgb, Pixel(f.Canvas1, 5, 5).ToArgb)
        f.chkTransparent.Checked = True
        ' Ticking Transparent makes the background alpha 0 and disables the back colour button,
        ' which has no effect while the canvas is transparent.
        Assert.Equal(0, Pixel(f.Canvas1, 5, 5).A)
        Assert.False(f.butBackColor.Enabled)
    End Sub

    <Fact>
    Sub Export_WritesAnOpaqueCanvasAsJpegAndATransparentOneAsPng()
        Dim f = Started()
        f.layerCont.AddLayer(New Layer(New Rect With {.Name = "r"}))
        Dim export = Function(name As String)
                         Dim file = Path.Combine(Path.GetTempPath(), name)
                         ' The old file is deleted first so that the Bitmap read back can only
                         ' come from this export.
                         IO.File.Delete(file)
                         ChooseFile(file)
                         Run(f, "ExportToolStripMenuItem_Click")
                         Return New Bitmap(file)
                     End Function
        ' The Using releases the Bitmap's lock on the file before the second export.
        Using b = export("pd-export.jpg")
            Assert.Equal(Imaging.ImageFormat.Jpeg.Guid, b.RawFormat.Guid)
        End Using

        f.chkTransparent.Checked = True
        Using b = export("pd-export.png")
            Assert.Equal(Imaging.ImageFormat.Png.Guid, b.RawFormat.Guid)
            ' The PNG export must match FinalImage in both size and pixels, and pixel 34,34 must
            ' keep alpha 0.
            Assert.Equal(f.Canvas1.ImageSize, b.Size)
            Assert.Equal(Snapshot(f.Canvas1.FinalImage), Snapshot(b))
            Assert.Equal(0, b.GetPixel(34, 34).A)
        End Using
    End Sub
End Class

''' <summary>
''' The seamless preview's marked tile, saved alone and as columns by rows.
''' </summary>
Public Class SeamlessTests
    ''' <summary>
    ''' Drags a handle by (d, d) pixels, in small steps as a mouse does.
    ''' </summary>
    Private Shared Sub Drag(handle As Control, d As Integer)
        Run(handle, "Handle_MouseDown", handle, New MouseEventArgs(MouseButtons.Left, 1, 4, 4, 0))
        For i = 1 To Math.Abs(d) \ 3
            Run(handle, "Handle_MouseMove", handle, New MouseEventArgs(MouseButtons.Left, 0, 4 + Math.Sign(d) * 3, 4 + Math.Sign(d) * 3, 0))
        Next
    End Sub

    <Fact>
    Sub MarkedTile_IsTheMarkedRegionSavedAloneAndAsColumnsByRows()
        Dim f = Started()
        f.layerCont.AddLayer(New Layer(New Circle With {.Name = "c"}))
        Dim ss As New ShowSeamless(CType(f.Canvas1.FinalImage.Clone, Image), False, f.Canvas1)
        ss.Show()
        Assert.Equal(Snapshot(f.Canvas1.FinalImage), Snapshot(ss.SeamLimier1.GetMarkedImage))

        ' The source shows at 25 %, so 24 pixels of marking are 96 of the pattern.
        Drag(ss.SeamLimier1.Controls(0), 24)
        Dim region = CType(f.Canvas1.FinalImage, Bitmap).Clone(New Rectangle(96, 96, 416, 416), Imaging.PixelFormat.Format32bppArgb)
        Assert.Equal(Snapshot(region), Snapshot(ss.SeamLimier1.GetMarkedImage))

        Drag(ss.SeamLimier1.Controls(4), -24)
        Dim tile = ss.SeamLimier1.GetMarkedImage
        Assert.Equal(New Size(320, 320), tile.Size)
        Assert.Equal(Size.Round(ss.SeamLimier1.GetMarkedSize), tile.Size)

        Dim alone = Path.Combine(Path.GetTempPath(), "pd-tile.jpg")
        File.Delete(alone)
        ChooseFile(alone)
        Run(ss, "butSave_Click")
        Using b As New Bitmap(alone)
            Assert.Equal(Imaging.ImageFormat.Jpeg.Guid, b.RawFormat.Guid)
            Assert.Equal(tile.Size, b.Size)
        End Using

        Dim larger = Path.Combine(Path.GetTempPath(), "pd-tiles.jpg")
        File.Delete(larger)
        WhenShown(Of Savetiled)(Sub(d)
                                    d.nupdCols.Value = 3
                                    d.nupdRows.Value = 2
                                    ChooseFile(larger)
                                    d.butOK.PerformClick()
                                End Sub)
        Run(ss, "butSaveLarger_Click")
        Using b As New Bitmap(larger)
            Assert.Equal(New Size(tile.Width * 3, tile.Height * 2), b.Size)
        End Using

        ' A pointer that leaves the grip's left edge, still inside the marker, moves the grip with it.
        Dim grip = ss.SeamLimier1.Controls(0)
        Run(grip, "Handle_MouseMove", grip, New MouseEventArgs(MouseButtons.Left, 0, -2, 4, 0))
        Assert.Equal(18, grip.Left)

        ' With handle 4 dragged back onto handle 0, the tile at 10 % is under a pixel and still shows.
        Dim corner = ss.SeamLimier1.Controls(4)
        Run(corner, "Handle_MouseDown", corner, New MouseEventArgs(MouseButtons.Left, 1, 4, 4, 0))
        Run(corner, "Handle_MouseMove", corner, New MouseEventArgs(MouseButtons.Left, 0, 4 + grip.Left + 1 - corner.Right, 4, 0))
        Run(corner, "Handle_MouseMove", corner, New MouseEventArgs(MouseButtons.Left, 0, 4, 4 + grip.Top + 1 - corner.Bottom, 0))
        ss.cboZoomTarget.SelectedItem = "10"
        Using b As New Bitmap(ss.tCanvas.Width, ss.tCanvas.Height), g = Graphics.FromImage(b)
            Run(ss, "tCanvas_Paint", ss.tCanvas, New PaintEventArgs(g, New Rectangle(Point.Empty, b.Size)))
        End Using
        ' Closed, so its thousands of one-pixel tiles are not painted again under later tests' windows.
        ss.Close()
    End Sub
End Class

''' <summary>
''' Job 12: the seamless preview's marked tile, saved alone and as columns by rows.
''' </summary>
Public Class SeamlessTests
    <Fact>
    Sub MarkedTile_IsSavedAloneAndAsColumnsByRows()
        Dim f = Started()
        f.layerCont.AddLayer(New Layer(New Circle With {.Name = "c"}))
        Dim ss As New ShowSeamless(CType(f.Canvas1.FinalImage.Clone, Image), False, f.Canvas1)
        ss.Show()
        ' Drag the bottom-right handle 24 pixels up and left, in small steps as a mouse does.
        Dim corner = ss.SeamLimier1.Controls(4)
        Dim whole = Size.Round(ss.SeamLimier1.GetMarkedSize)
        Run(corner, "Handle_MouseDown", corner, New MouseEventArgs(MouseButtons.Left, 1, 4, 4, 0))
        For i = 1 To 8
            Run(corner, "Handle_MouseMove", corner, New MouseEventArgs(MouseButtons.Left, 0, 1, 1, 0))
        Next
        Dim tile = ss.SeamLimier1.GetMarkedImage
        ' The source shows at 25 %, so 24 pixels of marking are 96 of the pattern.
        Assert.Equal(whole - New Size(96, 96), tile.Size)
        Assert.Equal(Size.Round(ss.SeamLimier1.GetMarkedSize), tile.Size)

        Dim alone = Path.Combine(Path.GetTempPath(), "pd-tile.jpg")
        File.Delete(alone)
        ChooseFile(alone)
        Run(ss, "butSave_Click")
        Using b As New Bitmap(alone)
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
    End Sub
End Class

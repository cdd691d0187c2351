''' <summary>
''' Shows an image in a marking control and previews the marked region tiled edge to edge, so
''' repeats and seams are visible. SeamLimier1 supplies the marked region. The target-zoom handler
''' sets the zoom factor and sizes tCanvas to three times the zoomed source. The Paint handler
''' scales the region into the trgImage tile and repeats it across tCanvas. A marking change, a
''' source-zoom change or a reload repaints the preview, and resize handlers keep both controls
''' centred in their panels. The transparency flag decides between PNG and JPEG when saving and is
''' passed on to the Savetiled dialog.
''' </summary>
Public Class ShowSeamless


    Dim srcImage As Image
    Dim trgImage As Image
    ''' <summary>
    ''' Zoomed tile size, first computed from the whole source and then from the marked region.
    ''' </summary>
    Dim targSize As SizeF
    ''' <summary>
    ''' Target zoom as a fraction of the combo's percentage text, e.g. text 50 gives 0.5.
    ''' </summary>
    Dim targetZoom As Single

    Dim c As Canvas
    ''' <summary>
    ''' Picks PNG over JPEG when saving, and is reset by the open-file dialog's filter choice.
    ''' </summary>
    Dim _istransparent As Boolean

    Public Sub New(srcImage As Image, istrans As Boolean, c As Canvas)
        InitializeComponent()
        Me.c = c
        Me.srcImage = srcImage
        _istransparent = istrans
        ' The image must reach the marker, and srcImage must be set, before the combo indices
        ' below change, because their handlers call Zoom and read srcImage.Width.
        SeamLimier1.SetImage(srcImage)
        cboZoomSource.SelectedIndex = 2
        cboZoomTarget.SelectedIndex = 2

    End Sub

    Private Sub cboZoomTarget_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboZoomTarget.SelectedIndexChanged
        targetZoom = CSng(CDbl(cboZoomTarget.Text) / 100)
        targSize = New Drawing.Size(CInt(srcImage.Width * (targetZoom)), CInt(srcImage.Height * (targetZoom)))
        ' The canvas holds three zoomed copies each way, e.g. a 100x80 source at 0.5 gives 50x40
        ' and a 150x120 canvas; resizing it triggers tCanvas_Resize, which recentres it.
        tCanvas.Size = New Size(CInt(targSize.Width * 3), CInt(targSize.Height * 3))


        ' The previous marked image is disposed before it is replaced.
        If tim IsNot Nothing Then tim.Dispose()
        tim = SeamLimier1.GetMarkedImage()
        If tim IsNot Nothing Then
            targetZoom = CSng(CDbl(cboZoomTarget.Text) / 100)
            ' From here targSize follows the marked region, not the whole source that sized the
            ' canvas.
            targSize = New Drawing.Size(CInt(tim.Width * (targetZoom)), CInt(tim.Height * (targetZoom)))

            If trgImage IsNot Nothing Then trgImage.Dispose()
            ' A tile is at least one pixel, however small the zoomed marking.
            trgImage = New Bitmap(Math.Max(1, CInt(targSize.Width)), Math.Max(1, CInt(targSize.Height)))
        End If

    End Sub
    ''' <summary>
    ''' Latest marked image, shared by the zoom handler and Paint, which each dispose the old one
    ''' first.
    ''' </summary>
    Dim tim As Image
    Private Sub tCanvas_Paint(sender As Object, e As PaintEventArgs) Handles tCanvas.Paint

        If tim IsNot Nothing Then tim.Dispose()
        tim = SeamLimier1.GetMarkedImage()
        If tim IsNot Nothing Then
            ' Uses the targetZoom left by the last target-zoom change; the constructor's combo
            ' setup supplies the first value.
            targSize = New Drawing.Size(CInt(tim.Width * (targetZoom)), CInt(tim.Height * (targetZoom)))

            If trgImage IsNot Nothing Then trgImage.Dispose()
            ' A tile is at least one pixel, however small the zoomed marking.
            trgImage = New Bitmap(Math.Max(1, CInt(targSize.Width)), Math.Max(1, CInt(targSize.Height)))

            Dim g As Graphics = Graphics.FromImage(trgImage)

            ' Scales the whole marking into the tile bitmap, which is then drawn unscaled.
            g.DrawImage(tim, New Rectangle(New Point(0, 0), trgImage.Size))
            g.Dispose()

            Dim x, y As Single
            x = 0
            y = 0
            Dim i, j As Integer
            i = 0
            j = 0
            ' Columns outside, rows inside, each stepping by one tile until past the edge; e.g.
            ' width 150 and tile 40 draw at x 0, 40, 80 and 120, and the last column is clipped by
            ' the canvas.
            Do While x < tCanvas.Width
                x = (i * trgImage.Width)
                j = 0
                y = (j * trgImage.Height)
                Do While y < tCanvas.Height
                    e.Graphics.DrawImage(trgImage, New RectangleF(New PointF(x, y), New SizeF(trgImage.Width, trgImage.Height)))
                    j += 1
                    y = (j * trgImage.Height)
                Loop
                i += 1
                x = (i * trgImage.Width)
            Loop
        End If

    End Sub
    Private Sub SeamLimier1_MarkingChanged(size As SizeF) Handles SeamLimier1.MarkingChanged
        ' The event's size argument is unused; Paint fetches the marking itself.
        tCanvas.Invalidate()
    End Sub

    Private Sub cboZoomSource_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboZoomSource.SelectedIndexChanged
        SeamLimier1.Zoom(CInt(cboZoomSource.Text))
        tCanvas.Invalidate()

    End Sub

    ''' <summary>
    ''' Centres the marker in its panel when smaller, e.g. panel 400 and control 300 give Left 50;
    ''' otherwise pins it at 0.
    ''' </summary>
    Private Sub SeamLimier1_SizeChanged(sender As Object, e As EventArgs) Handles SeamLimier1.SizeChanged
        If SeamLimier1.Width < pnlAdjustmentContainer.Width Then
            SeamLimier1.Left = CInt(pnlAdjustmentContainer.Width / 2 - SeamLimier1.Width / 2)
        Else
            SeamLimier1.Left = 0
        End If

        If SeamLimier1.Height < pnlAdjustmentContainer.Height Then
            SeamLimier1.Top = CInt(pnlAdjustmentContainer.Height / 2 - SeamLimier1.Height / 2)
        Else
            SeamLimier1.Top = 0
        End If

    End Sub


    Private Sub tCanvas_Resize(sender As Object, e As EventArgs) Handles tCanvas.Resize

        If tCanvas.Width < plnMainContainer.Width Then
            tCanvas.Left = CInt(plnMainContainer.Width / 2 - tCanvas.Width / 2)
        Else
            tCanvas.Left = 0
        End If

        If tCanvas.Height < plnMainContainer.Height Then
            tCanvas.Top = CInt(plnMainContainer.Height / 2 - tCanvas.Height / 2)
        Else
            tCanvas.Top = 0
        End If
    End Sub

    Private Sub ShowSeamless_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub ShowSeamless_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        ' Both routines ignore their arguments, so they are called directly to recentre after the
        ' form resizes.
        SeamLimier1_SizeChanged(Nothing, Nothing)
        tCanvas_Resize(Nothing, Nothing)
    End Sub

    Private Sub SeamLimier1_Click(sender As Object, e As EventArgs) Handles SeamLimier1.Click

    End Sub

    Private Sub pnlAdjustmentContainer_Paint(sender As Object, e As PaintEventArgs) Handles pnlAdjustmentContainer.Paint

    End Sub

    Private Sub pnlAdjustmentContainer_Resize(sender As Object, e As EventArgs) Handles pnlAdjustmentContainer.Resize
        ' Same centring as SeamLimier1_SizeChanged; the two must stay in step.
        If SeamLimier1.Width < pnlAdjustmentContainer.Width Then
            SeamLimier1.Left = CInt(pnlAdjustmentContainer.Width / 2 - SeamLimier1.Width / 2)
        Else
            SeamLimier1.Left = 0
        End If

        If SeamLimier1.Height < pnlAdjustmentContainer.Height Then
            SeamLimier1.Top = CInt(pnlAdjustmentContainer.Height / 2 - SeamLimier1.Height / 2)
        Else
            SeamLimier1.Top = 0
        End If
    End Sub

    Private Sub butSave_Click(sender As Object, e As EventArgs) Handles butSave.Click
        Dim saveFileDialog1 = New SaveFileDialog
        Dim im As Image
        im = SeamLimier1.GetMarkedImage


        ' The filter only offers the extension; the format actually written comes from the same
        ' flag below.
        If _istransparent Then
            saveFileDialog1.Filter = "PNG Files(*.png)|*.png"
        Else
            saveFileDialog1.Filter = "JPG Files(*.jpg)|*.jpg"

        End If
        If saveFileDialog1.ShowDialog() = DialogResult.OK Then
            im.Save(saveFileDialog1.FileName, If(_istransparent, Imaging.ImageFormat.Png, Imaging.ImageFormat.Jpeg))
        End If
    End Sub

    Private Sub butReloadImage_Click(sender As Object, e As EventArgs) Handles butReloadImage.Click
        ' srcImage and the zoom combos are left as they are, so the canvas keeps its current size.
        SeamLimier1.SetImage(c.FinalImage)
        tCanvas.Invalidate()

    End Sub

    Private Sub plnMainContainer_Paint(sender As Object, e As PaintEventArgs) Handles plnMainContainer.Paint

    End Sub

    Private Sub plnMainContainer_Resize(sender As Object, e As EventArgs) Handles plnMainContainer.Resize

        If tCanvas.Width < plnMainContainer.Width Then
            tCanvas.Left = CInt(plnMainContainer.Width / 2 - tCanvas.Width / 2)
        Else
            tCanvas.Left = 0
        End If

        If tCanvas.Height < plnMainContainer.Height Then
            tCanvas.Top = CInt(plnMainContainer.Height / 2 - tCanvas.Height / 2)
        Else
            tCanvas.Top = 0
        End If
    End Sub

    Private Sub butSaveLarger_Click(sender As Object, e As EventArgs) Handles butSaveLarger.Click
        ' The dialog gets the current marking and transparency flag and is disposed once it
        ' closes.
        Dim st = New Savetiled(SeamLimier1.GetMarkedImage, _istransparent)
        st.ShowDialog()
        st.Dispose()
    End Sub

    Private Sub butOpenimage_Click(sender As Object, e As EventArgs) Handles butOpenimage.Click
        Try
            Dim openFileDialog1 = New OpenFileDialog
            ' FilterIndex is 1-based, so JPG is 1 and PNG is 2, as the check below expects.
            openFileDialog1.Filter = "JPG files(*.jpg)|*.jpg|PNG Files(*.png)|*.png"


            If openFileDialog1.ShowDialog = DialogResult.OK Then
                Dim si = Image.FromFile(openFileDialog1.FileName)
                ' The size is checked before srcImage, the marker or the transparency is
                ' replaced, so a rejected file leaves the current image in place.
                If si.Width > 2048 Or si.Height > 2048 Then
                    MsgBox("Image is larger than 2048x2048, so not processing it", MsgBoxStyle.Exclamation)
                    si.Dispose()
                    Exit Sub
                End If
                If openFileDialog1.FilterIndex = 2 Then
                    _istransparent = True
                Else
                    _istransparent = False
                End If
                ' srcImage is replaced before the combos are reset, so their handlers size from
                ' the new image.
                srcImage = si
                SeamLimier1.SetImage(si)
                cboZoomSource.SelectedIndex = 2
                cboZoomTarget.SelectedIndex = 2

                tCanvas.Invalidate()
                ' After a file is opened, the reload button is turned off, so the marker can no
                ' longer be reset from the canvas image.
                butReloadImage.Enabled = False
            End If
            openFileDialog1 = Nothing
        Catch ex As Exception
            ' Any failure while opening or loading ends here as a message box, leaving the form
            ' open.
            dE(ex)
        End Try

    End Sub


    Private Sub dE(ex As Exception)
        MsgBox(ex.Message, MsgBoxStyle.Critical)
    End Sub
End Class

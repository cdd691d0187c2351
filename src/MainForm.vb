Imports System.Diagnostics.Process
Imports System.IO

''' <summary>
''' Main window of the designer. Canvas1 holds the shapes that are drawn, and layerCont holds one
''' Layer per shape; the two are kept in step through the layerCont events handled below.
''' </summary>
Public Class MainForm
    Private contentDir As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Pattern Designer VS"
    Dim pattDir As String = contentDir & "\Patterns"
    Dim ImageDir As String = contentDir & "\Images"

    Dim custShapes As String = contentDir & "\Custom Shapes"

    Dim isLicenabled As Boolean
    Private curPat As New Pattern
    ''' <summary>
    ''' The splash is shown modally, so the form is only set up once it closes. The order of the
    ''' later steps matters: the zoom, the centring, the folders, then the category lists, and last
    ''' the reset of Modified.
    ''' </summary>
    Private Sub MainForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ComFun.IsLimitedEdition = False
            ComFun.LicenseValid = True
            With New SplashScreen With {.TopMost = True}
                .ShowDialog()
            End With
            ' Sets the default cursor on controls up to three levels deep, skipping Splitter
            ' controls at those levels. Controls nested deeper are not visited.
            For Each cont As Control In Me.Controls
                If Not TypeOf (cont) Is Splitter Then
                    For Each c As Control In cont.Controls
                        If Not TypeOf (c) Is Splitter Then
                            c.Cursor = Cursors.Default
                            For Each cx As Control In c.Controls
                                If Not TypeOf (cx) Is Splitter Then
                                    cx.Cursor = Cursors.Default
                                End If

                            Next
                        End If
                    Next
                    cont.Cursor = Cursors.Default
                End If
            Next
            If Not String.IsNullOrEmpty(My.Settings.Author) Then
                txtAuthor.Text = My.Settings.Author
            End If
            ' Setting SelectedIndex raises SelectedIndexChanged, which zooms the canvas to the
            ' first entry ("100"). The canvas is centred after that.
            cboZoom.SelectedIndex = 0
            pnlCanvasContainer_Resize(Nothing, Nothing)

            ' On first run the whole folder tree is created. The separate checks below recreate
            ' any single folder that was deleted later.
            If Not Directory.Exists(contentDir) Then
                Directory.CreateDirectory(contentDir)
                Directory.CreateDirectory(pattDir)
                Directory.CreateDirectory(ImageDir)
            End If

            If Not Directory.Exists(pattDir) Then
                Directory.CreateDirectory(pattDir)
            End If
            If Not Directory.Exists(ImageDir) Then
                Directory.CreateDirectory(ImageDir)
            End If
            If Not Directory.Exists(custShapes) Then
                Directory.CreateDirectory(custShapes)
            End If
            If Not IO.Directory.Exists(custShapes & "\Editable") Then
                IO.Directory.CreateDirectory(custShapes & "\Editable")
            End If
            If Not IO.Directory.Exists(custShapes & "\Images") Then
                IO.Directory.CreateDirectory(custShapes & "\Images")
            End If


            ' Each subfolder of Patterns becomes a category. Files placed directly in Patterns or
            ' Images are never listed.
            For Each dir As String In Directory.GetDirectories(pattDir)
                lstPattsubcat.Items.Add(Path.GetFileName(dir))
            Next
            For Each dir As String In Directory.GetDirectories(ImageDir)
                lstCategories.Items.Add(Path.GetFileName(dir))
            Next


            ' The limited edition gets a 400x400 canvas and no shape maker button. Otherwise the
            ' canvas is 512x512.
            If ComFun.IsLimitedEdition Then
                Canvas1.CreateNewImage(New Size(400, 400))
                butNewShape.Hide()
            Else
                Canvas1.CreateNewImage(New Size(512, 512))
                butNewShape.Show()
            End If

            ' Selecting the first category raises SelectedIndexChanged, which fills the list view.
            ' With no subfolders the list stays empty.
            If lstPattsubcat.Items.Count > 0 Then
                lstPattsubcat.SelectedIndex = 0
            End If

            If lstCategories.Items.Count > 0 Then
                lstCategories.SelectedIndex = 0
            End If
            ' Cleared last because the designer sets Modified to True, so a fresh start does not
            ' ask to save.
            Canvas1.Modified = False
        Catch ex As Exception
            DE(ex)
        End Try

    End Sub

    Private Sub cboZoom_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboZoom.SelectedIndexChanged
        ' The list is DropDownList with values 100, 75, 50, 25 and 10, so the text always parses
        ' as a percentage.
        Dim p = CInt(cboZoom.Text)
        Canvas1.Zoom(p)
    End Sub
    ''' <summary>
    ''' Reads only the thumbnail of each .pd1 file in the selected category, because ReadXML is
    ''' called with True. Files that ReadXML rejects are left out of the list.
    ''' </summary>
    Private Sub LoadPatterns()
        Try

            imgListPattern.Images.Clear()
            lsvPatterns.Items.Clear()
            Dim aa As Image
            Dim patterns = Directory.GetFiles(pattDir & "\" & lstPattsubcat.SelectedItem, "*.pd1")

            For Each pattern In patterns
                Dim ptn As New Pattern
                If ptn.ReadXML(pattern, True, aa) Then
                    imgListPattern.Images.Add(pattern, aa)
                    ' The item shows the image found through ImageKey, which is the full file path
                    ' also used as the image list key.
                    Dim lv As New ListViewItem(Path.GetFileNameWithoutExtension(pattern), imgListLibrary.Images.Count - 1)
                    lv.Tag = pattern
                    lv.ImageKey = pattern
                    lsvPatterns.Items.Add(lv)
                End If

            Next

        Catch ex As Exception
            DE(ex)
        End Try
    End Sub

    Private Sub Canvas1_ImageSizeChanged() Handles Canvas1.ImageSizeChanged
        Label2.Text = "W:" & Canvas1.ImageSize.Width & " px   H:" & Canvas1.ImageSize.Height & " px"
    End Sub

    ''' <summary>
    ''' A canvas smaller than the panel is centred. A larger one is pinned at 0 so that AutoScroll
    ''' can reach its left and top edges. Example: panel 902 wide and canvas 512 gives Left = 451 -
    ''' 256 = 195.
    ''' </summary>
    Private Sub pnlCanvasContainer_Resize(sender As Object, e As EventArgs) Handles pnlCanvasContainer.Resize
        If Canvas1.Width > pnlCanvasContainer.Width Then

            Canvas1.Left = 0
        Else
            Canvas1.Left = pnlCanvasContainer.Width / 2 - Canvas1.Width / 2

        End If
        If Canvas1.Height > pnlCanvasContainer.Height Then
            Canvas1.Top = 0
        Else
            Canvas1.Top = pnlCanvasContainer.Height / 2 - Canvas1.Height / 2
        End If
    End Sub

    ''' <summary>
    ''' In the limited edition the cap is 3 layers, counted as the controls inside layerCont.
    ''' </summary>
    Private Sub butNewLayer_Click(sender As Object, e As EventArgs) Handles butNewLayer.Click
        If ComFun.IsLimitedEdition Then
            If layerCont.Controls.Count >= 3 Then
                MsgBox("This is a limited edition license. You can have only 3 layers", vbInformation, Application.ProductName)
                Exit Sub
            End If
        End If
        Dim sh As New SelectShape(Me.Canvas1.ImageSize)

        Select Case sh.ShowDialog
            Case DialogResult.OK
                ' These indexes must match the order of the shape list in SelectShape: 0 Line, 1
                ' LineSegment, 2 Circle, 3 Arc, 4 Rect, 5 Triangle, 6 image.
                Select Case sh.ComboBox1.SelectedIndex
                    Case 0
                        Dim l As New Line With {.Name = sh.TextBox1.Text}

                        Dim la As New Layer(l)

                        Me.layerCont.AddLayer(la)
                    Case 1
                        Dim l As New LineSegment With {.Name = sh.TextBox1.Text}

                        Dim la As New Layer(l)

                        Me.layerCont.AddLayer(la)
                    Case 2
                        Dim c As New Circle With {.Name = sh.TextBox1.Text}
                        Dim la As New Layer(c)
                        Me.layerCont.AddLayer(la)

                    Case 3
                        Dim c As New Arc With {.Name = sh.TextBox1.Text}
                        Dim la As New Layer(c)
                        Me.layerCont.AddLayer(la)
                    Case 4
                        Dim c As New Rect With {.Name = sh.TextBox1.Text}
                        Dim la As New Layer(c)
                        Me.layerCont.AddLayer(la)
                    Case 5
                        Dim c As New Triangle With {.Name = sh.TextBox1.Text}
                        Dim la As New Layer(c)
                        Me.layerCont.AddLayer(la)
                    Case 6
                        ' The offsets are half the image size. Example: a 200x100 image gives
                        ' OffsetX 100 and OffsetY 50.
                        Dim c As New Img With {.OffsetX = sh.GetImage.Width / 2, .OffsetY = sh.GetImage.Height / 2, .Image = sh.GetImage, .Name = sh.TextBox1.Text}
                        Dim la As New Layer(c)
                        Me.layerCont.AddLayer(la)

                End Select
            Case DialogResult.Cancel
        End Select


    End Sub
    ''' <summary>
    ''' In this form, shapes reach the canvas only through this handler. New shapes, library images
    ''' and opened patterns all go through layerCont.AddLayer.
    ''' </summary>
    Private Sub layerCont_LayerAdded(l As Layer) Handles layerCont.LayerAdded
        Me.Canvas1.AddShape(l.Shape)

        butUp.Enabled = True

        butDown.Enabled = True
        Me.butDel.Enabled = True
        Me.butDuplicate.Enabled = True
    End Sub

    Private Sub layerCont_LayerGoneUp(l As Layer) Handles layerCont.LayerGoneUp
        Canvas1.Moveup(l.Shape)
    End Sub

    Private Sub layerCont_LayerGoneDown(l As Layer) Handles layerCont.LayerGoneDown
        Canvas1.MoveDown(l.Shape)

    End Sub

    ''' <summary>
    ''' Only one parameter editor is visible at a time. Circle, Rectangle and Triangle share
    ''' CircleParameters. Any other shape type leaves the editors as they were.
    ''' </summary>
    Private Sub layerCont_ALayerSelected(l As Layer) Handles layerCont.ALayerSelected
        If l.Shape.SType = IShape.ShapeType.Line Then
            LineParameters1.SetShape(l.Shape)
            LineParameters1.Show()
            Me.CircleParameters1.Hide()
            Me.ImageParameters1.Hide()
            LineParameters1.Dock = DockStyle.Fill
            Me.LineSegmentParameters1.Hide()
            Me.ArcParameters1.Hide()
        ElseIf l.Shape.SType = IShape.ShapeType.Circle Or l.Shape.SType = IShape.ShapeType.Rectangle Or l.Shape.SType = IShape.ShapeType.Triangle Then
            CircleParameters1.SetShape(l.Shape)
            CircleParameters1.Show()
            Me.LineParameters1.Hide()
            Me.ImageParameters1.Hide()
            CircleParameters1.Dock = DockStyle.Fill
            Me.ArcParameters1.Hide()
            Me.LineSegmentParameters1.Hide()
        ElseIf l.Shape.SType = IShape.ShapeType.Arc Then
            ArcParameters1.SetShape(l.Shape)
            ArcParameters1.Show()
            ArcParameters1.Dock = DockStyle.Fill
            Me.CircleParameters1.Hide()
            Me.LineParameters1.Hide()
            Me.ImageParameters1.Hide()
            Me.LineSegmentParameters1.Hide()
        ElseIf l.Shape.SType = IShape.ShapeType.LineSegment Then
            LineSegmentParameters1.SetShape(l.Shape)
            LineSegmentParameters1.Show()
            Me.LineParameters1.Hide()
            Me.ImageParameters1.Hide()
            LineSegmentParameters1.Dock = DockStyle.Fill
            Me.CircleParameters1.Hide()
            Me.ArcParameters1.Hide()
        ElseIf l.Shape.SType = IShape.ShapeType.Image Then
            ImageParameters1.SetShape(l.Shape)
            ImageParameters1.Show()
            ImageParameters1.Dock = DockStyle.Fill
            Me.CircleParameters1.Hide()
            Me.LineParameters1.Hide()
            Me.LineSegmentParameters1.Hide()
            ArcParameters1.Hide()

        End If


    End Sub

    Private Sub layerCont_LayerVisibilityChanged(l As Layer) Handles layerCont.LayerVisibilityChanged
        Canvas1.Modified = True
        Canvas1.ReDrawImage()
    End Sub

    ''' <summary>
    ''' Covers three of the editors. LineSegment and Arc have their own handlers with the same body.
    ''' </summary>
    Private Sub LineParameters1_PropertyChanged(ByVal sh As IShape) Handles LineParameters1.PropertyChanged, ImageParameters1.PropertyChanged, CircleParameters1.PropertyChanged
        Me.Canvas1.Modified = True
        Canvas1.ReDrawImage()
    End Sub

    Private Sub Canvas1_Resize(sender As Object, e As EventArgs) Handles Canvas1.Resize
        pnlCanvasContainer_Resize(Nothing, Nothing)
    End Sub

    Private Sub butBackColor_Click(sender As Object, e As EventArgs) Handles butBackColor.Click
        Dim cd As New ColorDialog
        cd.Color = Me.butBackColor.BackColor

        If cd.ShowDialog() = DialogResult.OK Then
            Me.butBackColor.BackColor = cd.Color
            Canvas1.ImageBackColor = cd.Color

        End If

    End Sub

    ''' <summary>
    ''' Modified is set only when layerCont reports a move. The canvas order changes in the
    ''' LayerGoneUp handler.
    ''' </summary>
    Private Sub butUp_Click(sender As Object, e As EventArgs) Handles butUp.Click
        If layerCont.MoveUp Then
            Canvas1.Modified = True

        End If
    End Sub

    Private Sub butDown_Click(sender As Object, e As EventArgs) Handles butDown.Click
        If layerCont.MoveDown Then
            Canvas1.Modified = True
        End If
    End Sub

    Private Sub chkTransparent_CheckedChanged(sender As Object, e As EventArgs) Handles chkTransparent.CheckedChanged
        Canvas1.IsTransparent = chkTransparent.Checked
        Me.butBackColor.Enabled = Not chkTransparent.Checked
    End Sub

    ''' <summary>
    ''' If the user agrees to save but the save is cancelled or fails, Modified stays True and New
    ''' stops. Answering No discards the changes.
    ''' </summary>
    Private Sub NewToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NewToolStripMenuItem.Click
        If Canvas1.Modified Then
            If MsgBox("The pattern is modified, do you want to save?", vbQuestion + vbYesNo, Application.ProductName) = vbYes Then
                SavePatternToolStripMenuItem_Click(Nothing, Nothing)
                If Canvas1.Modified Then
                    Exit Sub
                End If
            End If

        End If
        Dim s As New PatternSize
        If s.ShowDialog() = DialogResult.OK Then


            ' The size text has the form "WxH". For example, "512x512" splits into 512 and 512.
            Canvas1.CreateNewImage(New Size(CInt(s.cboSize.Text.Split("x")(0)), CInt(s.cboSize.Text.Split("x")(1))))

            layerCont.ClearLayers()
            curPat = New Pattern
            Canvas1.Modified = False
        End If


    End Sub

    Private Sub Panel1_Paint(sender As Object, e As PaintEventArgs) Handles Panel1.Paint

    End Sub

    Private Sub EditsizeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EditsizeToolStripMenuItem.Click
        ' Changes the canvas size and keeps the existing layers, unlike New.
        Dim s As New PatternSize(Canvas1.ImageSize)
        If s.ShowDialog() = DialogResult.OK Then

            Canvas1.ImageSize = New Size(CInt(s.cboSize.Text.Split("x")(0)), CInt(s.cboSize.Text.Split("x")(1)))
        End If
    End Sub

    Private Sub ExportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportToolStripMenuItem.Click
        Dim s As New SaveFileDialog
        ' The export format follows transparency, because JPG has no alpha channel and PNG keeps
        ' it.
        If Canvas1.IsTransparent Then
            s.Filter = "PNG Files(*.png)|*.png"
        Else
            s.Filter = "JPG files (*.jpg)|*.jpg"
        End If
        If s.ShowDialog() = DialogResult.OK Then
            Canvas1.SaveFile(s.FileName)
        End If
    End Sub

    Private Sub layerCont_LayersCleared() Handles layerCont.LayersCleared
        butUp.Enabled = False
        butDown.Enabled = False
        butDel.Enabled = False
        butDuplicate.Enabled = False

        CircleParameters1.Hide()
        LineParameters1.Hide()
        ArcParameters1.Hide()
        ImageParameters1.Hide()
        LineSegmentParameters1.Hide()

    End Sub
    Private Sub butDel_Click(sender As Object, e As EventArgs) Handles butDel.Click
        layerCont.RemoveLayer()
    End Sub

    Private Sub layerCont_LayerRemoved(l As Layer) Handles layerCont.LayerRemoved
        Canvas1.RemoveShape(l.Shape)
    End Sub

    Private Sub MenuStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles MenuStrip1.ItemClicked

    End Sub

    ''' <summary>
    ''' KeyPreview is set on the form, so these Ctrl shortcuts work whichever control has focus.
    ''' </summary>
    Private Sub MainForm_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.Control Then
            If e.KeyCode = Keys.N Then
                NewToolStripMenuItem_Click(Nothing, Nothing)
            ElseIf e.KeyCode = Keys.L Then
                butNewLayer_Click(Nothing, Nothing)
            ElseIf e.KeyCode = Keys.U Then
                butUp_Click(Nothing, Nothing)
            ElseIf e.KeyCode = Keys.D Then
                butDown_Click(Nothing, Nothing)
            ElseIf e.KeyCode = Keys.R Then
                butDel_Click(Nothing, Nothing)
            ElseIf e.KeyCode = Keys.S Then
                SavePatternToolStripMenuItem_Click(Nothing, Nothing)
            ElseIf e.KeyCode = Keys.E Then
                ExportToolStripMenuItem_Click(Nothing, Nothing)
            End If


        End If
    End Sub

    Private Sub butDuplicate_Click(sender As Object, e As EventArgs) Handles butDuplicate.Click

        If (layerCont.Controls.Count >= 3) And ComFun.IsLimitedEdition Then
            MsgBox("You can only have 3 layers in limited edition", vbInformation, Application.ProductName)
            Exit Sub
        End If
        layerCont.Duplicate()

    End Sub

    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub


    Private Sub ContentsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ContentsToolStripMenuItem.Click
        On Error Resume Next
        Dim x = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build

        ' The manual is expected next to the executable. UseShellExecute is needed on .NET 6 to
        ' open a document with its default viewer. On Error Resume Next means a missing file shows
        ' no message.
        Dim p As New Diagnostics.ProcessStartInfo(Path.GetDirectoryName(Application.ExecutablePath) & "\" & "PatternDesigner Manual v1.0.4.pdf")
        p.UseShellExecute = True
        Start(ForDesktop(p))
    End Sub

    Private Sub Canvas1_ImageRedrawn() Handles Canvas1.ImageRedrawn

    End Sub

    Private Sub LineSegmentParameters1_PropertyChanged(sh As IShape) Handles LineSegmentParameters1.PropertyChanged
        Me.Canvas1.Modified = True
        Canvas1.ReDrawImage()
    End Sub

    Private Sub ArcParameters1_Load(sender As Object, e As EventArgs) Handles ArcParameters1.Load

    End Sub

    Private Sub ArcParameters1_PropertyChanged(sh As IShape) Handles ArcParameters1.PropertyChanged
        Me.Canvas1.Modified = True
        Canvas1.ReDrawImage()
    End Sub

    Private Sub butEditSeam_Click(sender As Object, e As EventArgs) Handles butEditSeam.Click
        ' The preview gets a clone, so it keeps its own copy of the final image.
        Dim tb As New ShowSeamless(CType(Canvas1.FinalImage.Clone, Image), Canvas1.IsTransparent, Canvas1)
        tb.Show()
    End Sub

    Private Sub AboutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem.Click
        Dim ss As New About()
        ss.ShowDialog()
    End Sub

    ''' <summary>
    ''' An empty layer list is refused. If the current file still exists it is overwritten without a
    ''' dialog.
    ''' </summary>
    Private Sub SavePatternToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SavePatternToolStripMenuItem.Click
        Try
            If layerCont.Controls.Count = 0 Then
                MsgBox("Add something to save. What's the point of saving blank canvas?", MsgBoxStyle.Exclamation, Application.ProductName)
                Exit Sub
            End If
            Dim s As New SaveFileDialog
            s.Filter = "Pattern Deisgner Files(*.pd1)|*.pd1"
            s.InitialDirectory = Me.pattDir
            If Not String.IsNullOrEmpty(curPat.FilePath) And IO.File.Exists(curPat.FilePath) Then
                ' Modified is cleared only on success. Callers check Modified afterwards to see
                ' whether saving worked.
                If SaveFile(curPat.FilePath) Then Canvas1.Modified = False
                Exit Sub
            End If

            If s.ShowDialog = DialogResult.OK Then


                If SaveFile(s.FileName) Then Canvas1.Modified = False


            End If
            s = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, Application.ProductName)
        End Try

    End Sub
    ''' <summary>
    ''' Rebuilds curPat from the canvas on every save. Its layer list is replaced with the canvas
    ''' shapes, and its name is taken from the file name.
    ''' </summary>
    Private Function SaveFile(fpath As String) As Boolean
        Try
            With curPat
                .BackColor = Canvas1.BackColor
                .IsTransparent = Canvas1.IsTransparent
                .Size = Canvas1.ImageSize
                .Name = Path.GetFileNameWithoutExtension(fpath)
                .Author = Me.txtAuthor.Text
                .Layers.Clear()
                ' The thumbnail is the final image scaled to 96x96. Its border rectangle is 95
                ' wide, so the right and bottom lines fall on pixel 95, the last pixel inside the
                ' bitmap.
                Dim th As Image = New Bitmap(96, 96)
                Dim g As Graphics = Graphics.FromImage(th)
                g.DrawImage(Canvas1.FinalImage, New Rectangle(0, 0, 96, 96))
                g.DrawRectangle(New Pen(Color.Black, 1), New Rectangle(0, 0, 95, 95))


                .Thumbnail = th
                .Layers.AddRange(Canvas1.Shapes.ToArray)

                Return .SaveFile(fpath)
            End With
        Catch ex As Exception
            DE(ex)

            Return False
        End Try
    End Function

    ''' <summary>
    ''' Uses the same save prompt as New. curPat.FilePath is set only when OpenPattern returns True,
    ''' so a later Save goes to that file.
    ''' </summary>
    Private Sub OpenPatternToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpenPatternToolStripMenuItem.Click
        Try
            If Canvas1.Modified Then
                If MsgBox("The pattern is modified, do you want to save?", vbQuestion + vbYesNo, Application.ProductName) = vbYes Then
                    SavePatternToolStripMenuItem_Click(Nothing, Nothing)
                    If Canvas1.Modified Then
                        Exit Sub
                    End If
                End If

            End If

            Dim o As New OpenFileDialog
            o.Filter = "Pattern Design Files(*.pd1)|*.pd1"
            o.InitialDirectory = pattDir
            If o.ShowDialog = DialogResult.OK Then

                If OpenPattern(o.FileName) Then
                    curPat.FilePath = o.FileName
                End If


            End If
            o = Nothing
        Catch ex As Exception
            DE(ex)
        End Try
    End Sub
    Private Function OpenPattern(fname As String) As Boolean
        Try


            ' A new Pattern replaces curPat before reading, so nothing from the previous pattern
            ' carries over.
            curPat = New Pattern
            If curPat.ReadXML(fname, False, Nothing) Then
                ' Layers are cleared before the canvas shapes, and the layers are added back in
                ' file order through LayerAdded.
                layerCont.ClearLayers()
                Canvas1.ClearShapes()


                With Canvas1
                    .BackColor = curPat.BackColor
                    .IsTransparent = curPat.IsTransparent
                    .ImageSize = curPat.Size
                    .ImageBackColor = curPat.BackColor

                End With
                butBackColor.BackColor = curPat.BackColor
                chkTransparent.Checked = curPat.IsTransparent
                txtAuthor.Text = curPat.Author
                For Each l In curPat.Layers
                    Dim lyr As New Layer(l)
                    layerCont.AddLayer(lyr)
                Next
                ' The shapes now belong to the layers and the canvas. SaveFile refills this list
                ' from the canvas on every save.
                curPat.Layers.Clear()
            Else
                Return False
            End If
            Canvas1.Modified = False
            Return True
        Catch ex As Exception
            DE(ex)
            Return False
        End Try

    End Function
    Private Sub DE(ex As Exception)
        MsgBox(ex.Message, MsgBoxStyle.Critical, Application.ProductName)
    End Sub

    Private Sub lsvPatterns_DoubleClick(sender As Object, e As EventArgs) Handles lsvPatterns.DoubleClick
        If lsvPatterns.SelectedItems.Count = 0 Then Exit Sub
        If Canvas1.Modified Then
            If MsgBox("The pattern is modified, do you want to save?", vbQuestion + vbYesNo, Application.ProductName) = vbYes Then
                SavePatternToolStripMenuItem_Click(Nothing, Nothing)
                If Canvas1.Modified Then
                    Exit Sub
                End If
            End If

        End If
        ' The item Tag holds the full path of the pattern file.
        Dim p = CStr(lsvPatterns.SelectedItems(0).Tag)
        OpenPattern(p)

    End Sub

    Private Sub lstPattsubcat_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstPattsubcat.SelectedIndexChanged
        ' An index of -1 means nothing is selected, so the list and its images are cleared instead
        ' of loaded.
        If lstPattsubcat.SelectedIndex = -1 Then
            lsvPatterns.Items.Clear()
            imgListPattern.Images.Clear()
        Else
            LoadPatterns()
        End If
    End Sub

    Private Sub lstCategories_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstCategories.SelectedIndexChanged
        If lstCategories.SelectedIndex = -1 Then
            lsvImages.Items.Clear()
            imgListLibrary.Images.Clear()
        Else
            LoadImages()
        End If
    End Sub

    ''' <summary>
    ''' Loads only the *.png files in the selected category. The full path is the image list key and
    ''' also the item Tag.
    ''' </summary>
    Private Sub LoadImages()
        Try
            lsvImages.Items.Clear()
            imgListLibrary.Images.Clear()
            Dim imgs = Directory.GetFiles(ImageDir & "\" & lstCategories.SelectedItem, "*.png")
            For Each img In imgs
                ' Read from the bytes, so the file is not held open while the list shows it.
                Dim ag = Image.FromStream(New MemoryStream(File.ReadAllBytes(img)))
                imgListLibrary.Images.Add(img, ag)
                Dim lv As New ListViewItem(Path.GetFileNameWithoutExtension(img), imgListLibrary.Images.Count - 1)
                lv.ImageKey = img
                lv.Tag = img
                lsvImages.Items.Add(lv)
            Next
        Catch ex As Exception
            DE(ex)
        End Try
    End Sub

    Private Sub lsvImages_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lsvImages.SelectedIndexChanged

    End Sub

    Private Sub pnlLayers_Paint(sender As Object, e As PaintEventArgs) Handles pnlLayers.Paint

    End Sub

    Private Sub txtAuthor_TextChanged(sender As Object, e As EventArgs) Handles txtAuthor.TextChanged
        ' Typing an author counts as a change only once shapes exist. This also keeps the author
        ' text set during Load from marking an empty canvas.
        If Canvas1.Shapes.Count > 0 Then
            Canvas1.Modified = True
        End If

    End Sub

    Private Sub SaveasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveasToolStripMenuItem.Click
        Try
            Dim s As New SaveFileDialog
            s.Filter = "Pattern Deisgner Files(*.pd1)|*.pd1"
            s.InitialDirectory = Me.pattDir
            ' The dialog starts at the current file when it still exists.
            If Not String.IsNullOrEmpty(curPat.FilePath) And IO.File.Exists(curPat.FilePath) Then
                s.FileName = curPat.FilePath
            End If
            If s.ShowDialog = DialogResult.OK Then


                If SaveFile(s.FileName) Then Canvas1.Modified = False

            End If
            s = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, Application.ProductName)
        End Try
    End Sub

    Private Sub lsvImages_DoubleClick(sender As Object, e As EventArgs) Handles lsvImages.DoubleClick
        Try
            If lsvImages.SelectedItems.Count = 0 Then Exit Sub
            Dim imgs As Image = Image.FromFile(LocalPath(lsvImages.SelectedItems(0).Tag))
            ' Scales the image to fit a 200 pixel box and keeps its aspect ratio. Example: 800x400
            ' gives a = 2 and a 200x100 bitmap. 300x600 gives 100x200, and a 500x500 square gives
            ' 200x200. Images within 200 keep their own size.
            Dim a As Single = imgs.Width / imgs.Height
            Dim b As Bitmap
            If a > 1 Then
                If imgs.Width > 200 Then
                    b = New Bitmap(200, CInt(200 / a))
                Else
                    b = New Bitmap(imgs.Width, imgs.Height)
                End If

            ElseIf a < 1 Then
                If imgs.Height > 200 Then
                    b = New Bitmap(CInt(200 * a), 200)
                Else
                    b = New Bitmap(imgs.Width, imgs.Height)
                End If
            Else
                If imgs.Height > 200 Then
                    b = New Bitmap(200, 200)
                Else
                    b = New Bitmap(imgs.Width, imgs.Height)
                End If

            End If
            b.MakeTransparent()
            Dim g As Graphics = Graphics.FromImage(b)
            g.DrawImage(imgs, New Rectangle(0, 0, b.Width, b.Height))
            ' Image.FromFile keeps the file locked until the image is disposed. The layer uses the
            ' copy in b.
            imgs.Dispose()
            Dim im As New Img With {.OffsetX = b.Width / 2, .OffsetY = b.Height / 2, .Image = b, .Name = lsvImages.SelectedItems(0).Text}
            Dim l As New Layer(im)
            layerCont.AddLayer(l)

        Catch ex As Exception
            DE(ex)
        End Try

    End Sub

    Private Sub butNewShape_Click(sender As Object, e As EventArgs) Handles butNewShape.Click
        Dim sm As New Shapemaker
        sm.ShowDialog()

    End Sub

    Private Sub lsvShapes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lsvShapes.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' The tab is reloaded each time it is selected, so shapes saved from the shape maker appear
    ''' without a restart.
    ''' </summary>
    Private Sub tabLayers_TabIndexChanged(sender As Object, e As EventArgs) Handles tabLayers.SelectedIndexChanged
        If tabLayers.SelectedTab Is tabpCustom Then
            LoadCustomImages()
        End If

    End Sub

    Private Sub LoadCustomImages()
        Try
            imgCustom.Images.Clear()
            lsvShapes.Items.Clear()
            Dim cc = Directory.GetFiles(Me.custShapes & "\Images", "*.png")
            For Each c In cc
                ' A thumbnail is any file whose name ends in "thumb.png". The full image has the
                ' same name without one separator character and "thumb". Example: "star_thumb.png"
                ' pairs with "star.png". A thumbnail with no full image is skipped.
                If c.Substring(c.Length - 9, 5) = "thumb" Then
                    Dim a = c.Substring(0, c.Length - 10) & ".png"
                    If Not File.Exists(a) Then Continue For
                    Dim im As Image = Image.FromStream(New MemoryStream(File.ReadAllBytes(c)))
                    imgCustom.Images.Add(a, im)
                    Dim lv As New ListViewItem(Path.GetFileNameWithoutExtension(a))
                    lv.ImageKey = a
                    lv.Tag = a
                    Me.lsvShapes.Items.Add(lv)
                End If
            Next

        Catch ex As Exception
            DE(ex)
        End Try

    End Sub

    Private Sub lsvShapes_DoubleClick(sender As Object, e As EventArgs) Handles lsvShapes.DoubleClick
        Try
            If lsvShapes.SelectedItems.Count = 0 Then Exit Sub
            ' Same scaling as lsvImages_DoubleClick: the image is fitted into a 200 pixel box with
            ' its aspect ratio kept.
            Dim imgs As Image = Image.FromFile(LocalPath(lsvShapes.SelectedItems(0).Tag))
            Dim a As Single = imgs.Width / imgs.Height
            Dim b As Bitmap
            If a > 1 Then
                If imgs.Width > 200 Then
                    b = New Bitmap(200, CInt(200 / a))
                Else
                    b = New Bitmap(imgs.Width, imgs.Height)
                End If

            ElseIf a < 1 Then
                If imgs.Height > 200 Then
                    b = New Bitmap(CInt(200 * a), 200)
                Else
                    b = New Bitmap(imgs.Width, imgs.Height)
                End If
            Else
                If imgs.Height > 200 Then
                    b = New Bitmap(200, 200)
                Else
                    b = New Bitmap(imgs.Width, imgs.Height)
                End If

            End If
            b.MakeTransparent()
            Dim g As Graphics = Graphics.FromImage(b)
            g.DrawImage(imgs, New Rectangle(0, 0, b.Width, b.Height))
            imgs.Dispose()
            Dim im As New Img With {.OffsetX = b.Width / 2, .OffsetY = b.Height / 2, .Image = b, .Name = lsvShapes.SelectedItems(0).Text}
            Dim l As New Layer(im)
            layerCont.AddLayer(l)

        Catch ex As Exception
            DE(ex)
        End Try
    End Sub

    Private Sub SavePatternToolStripMenuItem1_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub MainForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' The author is saved on every close and restored at start only when it is not empty.
        My.Settings.Author = Me.txtAuthor.Text
        My.Settings.Save()
    End Sub

    Private Sub lsvPatterns_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lsvPatterns.SelectedIndexChanged

    End Sub

    Private Sub LineSegmentParameters1_Load(sender As Object, e As EventArgs) Handles LineSegmentParameters1.Load

    End Sub

    Private Sub SupportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SupportToolStripMenuItem.Click
        Dim p As New Diagnostics.ProcessStartInfo("https://www.facebook.com/groups/examplegroup")
        p.UseShellExecute = True
        Start(ForDesktop(p))
    End Sub
End Class

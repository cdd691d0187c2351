<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.pnlCanvasContainer = New System.Windows.Forms.Panel()
        Me.Canvas1 = New SolroRa.Applications.Canvas()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtAuthor = New System.Windows.Forms.TextBox()
        Me.butNewShape = New System.Windows.Forms.Button()
        Me.butEditSeam = New System.Windows.Forms.Button()
        Me.chkTransparent = New System.Windows.Forms.CheckBox()
        Me.butBackColor = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cboZoom = New System.Windows.Forms.ComboBox()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.tabLayers = New System.Windows.Forms.TabControl()
        Me.tabpLayers = New System.Windows.Forms.TabPage()
        Me.pnlLayers = New System.Windows.Forms.Panel()
        Me.layerCont = New SolroRa.Applications.LayerContainer()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.butDel = New System.Windows.Forms.Button()
        Me.butDuplicate = New System.Windows.Forms.Button()
        Me.butDown = New System.Windows.Forms.Button()
        Me.butUp = New System.Windows.Forms.Button()
        Me.butNewLayer = New System.Windows.Forms.Button()
        Me.tabPPatterns = New System.Windows.Forms.TabPage()
        Me.lsvPatterns = New System.Windows.Forms.ListView()
        Me.imgListPattern = New System.Windows.Forms.ImageList(Me.components)
        Me.Splitter2 = New System.Windows.Forms.Splitter()
        Me.lstPattsubcat = New System.Windows.Forms.ListBox()
        Me.tabpImages = New System.Windows.Forms.TabPage()
        Me.lsvImages = New System.Windows.Forms.ListView()
        Me.imgListLibrary = New System.Windows.Forms.ImageList(Me.components)
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.lstCategories = New System.Windows.Forms.ListBox()
        Me.tabpCustom = New System.Windows.Forms.TabPage()
        Me.lsvShapes = New System.Windows.Forms.ListView()
        Me.imgCustom = New System.Windows.Forms.ImageList(Me.components)
        Me.LineSegmentParameters1 = New SolroRa.Applications.LineSegmentParameters()
        Me.LineParameters1 = New SolroRa.Applications.LineParameters()
        Me.ImageParameters1 = New SolroRa.Applications.ImageParameters()
        Me.CircleParameters1 = New SolroRa.Applications.CircleParameters()
        Me.ArcParameters1 = New SolroRa.Applications.ArcParameters()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenPatternToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SavePatternToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditsizeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LicenseInfoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SupportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.pnlCanvasContainer.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.tabLayers.SuspendLayout()
        Me.tabpLayers.SuspendLayout()
        Me.pnlLayers.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.tabPPatterns.SuspendLayout()
        Me.tabpImages.SuspendLayout()
        Me.tabpCustom.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.SplitContainer1.Cursor = System.Windows.Forms.Cursors.VSplit
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 24)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.pnlCanvasContainer)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Size = New System.Drawing.Size(1188, 601)
        Me.SplitContainer1.SplitterDistance = 902
        Me.SplitContainer1.TabIndex = 0
        '
        'pnlCanvasContainer
        '
        Me.pnlCanvasContainer.AutoScroll = True
        Me.pnlCanvasContainer.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.pnlCanvasContainer.Controls.Add(Me.Canvas1)
        Me.pnlCanvasContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlCanvasContainer.Location = New System.Drawing.Point(0, 35)
        Me.pnlCanvasContainer.Name = "pnlCanvasContainer"
        Me.pnlCanvasContainer.Size = New System.Drawing.Size(902, 566)
        Me.pnlCanvasContainer.TabIndex = 0
        '
        'Canvas1
        '
        Me.Canvas1.BackColor = System.Drawing.Color.White
        Me.Canvas1.ImageBackColor = System.Drawing.Color.White
        Me.Canvas1.ImageSize = New System.Drawing.Size(512, 512)
        Me.Canvas1.IsTransparent = False
        Me.Canvas1.Location = New System.Drawing.Point(297, 72)
        Me.Canvas1.Modified = True
        Me.Canvas1.Name = "Canvas1"
        Me.Canvas1.Size = New System.Drawing.Size(512, 512)
        Me.Canvas1.TabIndex = 0
        Me.Canvas1.Text = "Canvas1"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Panel1.Controls.Add(Me.txtAuthor)
        Me.Panel1.Controls.Add(Me.butNewShape)
        Me.Panel1.Controls.Add(Me.butEditSeam)
        Me.Panel1.Controls.Add(Me.chkTransparent)
        Me.Panel1.Controls.Add(Me.butBackColor)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.cboZoom)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(902, 35)
        Me.Panel1.TabIndex = 1
        '
        'txtAuthor
        '
        Me.txtAuthor.Location = New System.Drawing.Point(666, 6)
        Me.txtAuthor.Name = "txtAuthor"
        Me.txtAuthor.Size = New System.Drawing.Size(164, 23)
        Me.txtAuthor.TabIndex = 24
        Me.txtAuthor.Text = "© 2021-24 SolroRa"
        '
        'butNewShape
        '
        Me.butNewShape.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.butNewShape.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butNewShape.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.butNewShape.Image = My.Resources.Resources.shapemaker
        Me.butNewShape.Location = New System.Drawing.Point(841, 4)
        Me.butNewShape.Name = "butNewShape"
        Me.butNewShape.Size = New System.Drawing.Size(26, 26)
        Me.butNewShape.TabIndex = 23
        Me.butNewShape.UseVisualStyleBackColor = True
        '
        'butEditSeam
        '
        Me.butEditSeam.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butEditSeam.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.butEditSeam.Image = My.Resources.Resources.tiles
        Me.butEditSeam.Location = New System.Drawing.Point(873, 4)
        Me.butEditSeam.Name = "butEditSeam"
        Me.butEditSeam.Size = New System.Drawing.Size(26, 26)
        Me.butEditSeam.TabIndex = 23
        Me.butEditSeam.UseVisualStyleBackColor = True
        '
        'chkTransparent
        '
        Me.chkTransparent.AutoSize = True
        Me.chkTransparent.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.chkTransparent.Location = New System.Drawing.Point(513, 6)
        Me.chkTransparent.Name = "chkTransparent"
        Me.chkTransparent.Size = New System.Drawing.Size(87, 19)
        Me.chkTransparent.TabIndex = 22
        Me.chkTransparent.Text = "&Transparent"
        Me.chkTransparent.UseVisualStyleBackColor = True
        '
        'butBackColor
        '
        Me.butBackColor.BackColor = System.Drawing.Color.White
        Me.butBackColor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butBackColor.Location = New System.Drawing.Point(365, 3)
        Me.butBackColor.Name = "butBackColor"
        Me.butBackColor.Size = New System.Drawing.Size(127, 25)
        Me.butBackColor.TabIndex = 21
        Me.butBackColor.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(3, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(101, 15)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = "W:512px  H:512px"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(606, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(44, 15)
        Me.Label5.TabIndex = 20
        Me.Label5.Text = "Author"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(135, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(82, 15)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "Zoom percent"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(297, 8)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(62, 15)
        Me.Label10.TabIndex = 20
        Me.Label10.Text = "Back color"
        '
        'cboZoom
        '
        Me.cboZoom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboZoom.FormattingEnabled = True
        Me.cboZoom.Items.AddRange(New Object() {"100", "75", "50", "25", "10"})
        Me.cboZoom.Location = New System.Drawing.Point(223, 4)
        Me.cboZoom.Name = "cboZoom"
        Me.cboZoom.Size = New System.Drawing.Size(66, 23)
        Me.cboZoom.TabIndex = 0
        '
        'SplitContainer2
        '
        Me.SplitContainer2.BackColor = System.Drawing.SystemColors.ControlDark
        Me.SplitContainer2.Cursor = System.Windows.Forms.Cursors.HSplit
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.tabLayers)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.SplitContainer2.Panel2.Controls.Add(Me.LineSegmentParameters1)
        Me.SplitContainer2.Panel2.Controls.Add(Me.LineParameters1)
        Me.SplitContainer2.Panel2.Controls.Add(Me.ImageParameters1)
        Me.SplitContainer2.Panel2.Controls.Add(Me.CircleParameters1)
        Me.SplitContainer2.Panel2.Controls.Add(Me.ArcParameters1)
        Me.SplitContainer2.Panel2.Controls.Add(Me.Label4)
        Me.SplitContainer2.Panel2.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.SplitContainer2.Size = New System.Drawing.Size(282, 601)
        Me.SplitContainer2.SplitterDistance = 353
        Me.SplitContainer2.TabIndex = 0
        '
        'tabLayers
        '
        Me.tabLayers.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.tabLayers.Controls.Add(Me.tabpLayers)
        Me.tabLayers.Controls.Add(Me.tabPPatterns)
        Me.tabLayers.Controls.Add(Me.tabpImages)
        Me.tabLayers.Controls.Add(Me.tabpCustom)
        Me.tabLayers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabLayers.Location = New System.Drawing.Point(0, 0)
        Me.tabLayers.Name = "tabLayers"
        Me.tabLayers.SelectedIndex = 0
        Me.tabLayers.Size = New System.Drawing.Size(282, 353)
        Me.tabLayers.TabIndex = 3
        '
        'tabpLayers
        '
        Me.tabpLayers.Controls.Add(Me.pnlLayers)
        Me.tabpLayers.Controls.Add(Me.Panel2)
        Me.tabpLayers.Location = New System.Drawing.Point(4, 27)
        Me.tabpLayers.Name = "tabpLayers"
        Me.tabpLayers.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpLayers.Size = New System.Drawing.Size(274, 322)
        Me.tabpLayers.TabIndex = 0
        Me.tabpLayers.Text = "Layers"
        Me.tabpLayers.UseVisualStyleBackColor = True
        '
        'pnlLayers
        '
        Me.pnlLayers.AutoScroll = True
        Me.pnlLayers.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.pnlLayers.Controls.Add(Me.layerCont)
        Me.pnlLayers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlLayers.Location = New System.Drawing.Point(3, 3)
        Me.pnlLayers.Name = "pnlLayers"
        Me.pnlLayers.Size = New System.Drawing.Size(268, 283)
        Me.pnlLayers.TabIndex = 1
        '
        'layerCont
        '
        Me.layerCont.AutoScroll = True
        Me.layerCont.AutoSize = True
        Me.layerCont.Dock = System.Windows.Forms.DockStyle.Fill
        Me.layerCont.Location = New System.Drawing.Point(0, 0)
        Me.layerCont.Name = "layerCont"
        Me.layerCont.Size = New System.Drawing.Size(268, 283)
        Me.layerCont.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Panel2.Controls.Add(Me.butDel)
        Me.Panel2.Controls.Add(Me.butDuplicate)
        Me.Panel2.Controls.Add(Me.butDown)
        Me.Panel2.Controls.Add(Me.butUp)
        Me.Panel2.Controls.Add(Me.butNewLayer)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(3, 286)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(268, 33)
        Me.Panel2.TabIndex = 2
        '
        'butDel
        '
        Me.butDel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butDel.Enabled = False
        Me.butDel.FlatAppearance.BorderSize = 0
        Me.butDel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butDel.Image = My.Resources.Resources.bin
        Me.butDel.Location = New System.Drawing.Point(239, 6)
        Me.butDel.Name = "butDel"
        Me.butDel.Size = New System.Drawing.Size(26, 26)
        Me.butDel.TabIndex = 4
        Me.butDel.UseVisualStyleBackColor = True
        '
        'butDuplicate
        '
        Me.butDuplicate.Enabled = False
        Me.butDuplicate.FlatAppearance.BorderSize = 0
        Me.butDuplicate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butDuplicate.Image = My.Resources.Resources.cuplicate
        Me.butDuplicate.Location = New System.Drawing.Point(99, 6)
        Me.butDuplicate.Name = "butDuplicate"
        Me.butDuplicate.Size = New System.Drawing.Size(26, 26)
        Me.butDuplicate.TabIndex = 3
        Me.butDuplicate.UseVisualStyleBackColor = True
        '
        'butDown
        '
        Me.butDown.Enabled = False
        Me.butDown.FlatAppearance.BorderSize = 0
        Me.butDown.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butDown.Image = My.Resources.Resources.down
        Me.butDown.Location = New System.Drawing.Point(67, 6)
        Me.butDown.Name = "butDown"
        Me.butDown.Size = New System.Drawing.Size(26, 26)
        Me.butDown.TabIndex = 2
        Me.butDown.UseVisualStyleBackColor = True
        '
        'butUp
        '
        Me.butUp.Enabled = False
        Me.butUp.FlatAppearance.BorderSize = 0
        Me.butUp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butUp.Image = My.Resources.Resources.up
        Me.butUp.Location = New System.Drawing.Point(35, 6)
        Me.butUp.Name = "butUp"
        Me.butUp.Size = New System.Drawing.Size(26, 26)
        Me.butUp.TabIndex = 1
        Me.butUp.UseVisualStyleBackColor = True
        '
        'butNewLayer
        '
        Me.butNewLayer.FlatAppearance.BorderSize = 0
        Me.butNewLayer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butNewLayer.Image = My.Resources.Resources.addicon
        Me.butNewLayer.Location = New System.Drawing.Point(3, 6)
        Me.butNewLayer.Name = "butNewLayer"
        Me.butNewLayer.Size = New System.Drawing.Size(26, 26)
        Me.butNewLayer.TabIndex = 0
        Me.butNewLayer.Text = "+"
        Me.butNewLayer.UseVisualStyleBackColor = True
        '
        'tabPPatterns
        '
        Me.tabPPatterns.Controls.Add(Me.lsvPatterns)
        Me.tabPPatterns.Controls.Add(Me.Splitter2)
        Me.tabPPatterns.Controls.Add(Me.lstPattsubcat)
        Me.tabPPatterns.Location = New System.Drawing.Point(4, 27)
        Me.tabPPatterns.Name = "tabPPatterns"
        Me.tabPPatterns.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPPatterns.Size = New System.Drawing.Size(274, 322)
        Me.tabPPatterns.TabIndex = 1
        Me.tabPPatterns.Text = "Patterns"
        Me.tabPPatterns.UseVisualStyleBackColor = True
        '
        'lsvPatterns
        '
        Me.lsvPatterns.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lsvPatterns.LargeImageList = Me.imgListPattern
        Me.lsvPatterns.Location = New System.Drawing.Point(92, 3)
        Me.lsvPatterns.Name = "lsvPatterns"
        Me.lsvPatterns.Size = New System.Drawing.Size(179, 316)
        Me.lsvPatterns.TabIndex = 0
        Me.lsvPatterns.UseCompatibleStateImageBehavior = False
        '
        'imgListPattern
        '
        Me.imgListPattern.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.imgListPattern.ImageSize = New System.Drawing.Size(128, 128)
        Me.imgListPattern.TransparentColor = System.Drawing.Color.Transparent
        '
        'Splitter2
        '
        Me.Splitter2.Location = New System.Drawing.Point(89, 3)
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.Size = New System.Drawing.Size(3, 316)
        Me.Splitter2.TabIndex = 3
        Me.Splitter2.TabStop = False
        '
        'lstPattsubcat
        '
        Me.lstPattsubcat.Dock = System.Windows.Forms.DockStyle.Left
        Me.lstPattsubcat.FormattingEnabled = True
        Me.lstPattsubcat.ItemHeight = 15
        Me.lstPattsubcat.Location = New System.Drawing.Point(3, 3)
        Me.lstPattsubcat.Name = "lstPattsubcat"
        Me.lstPattsubcat.Size = New System.Drawing.Size(86, 316)
        Me.lstPattsubcat.TabIndex = 2
        '
        'tabpImages
        '
        Me.tabpImages.Controls.Add(Me.lsvImages)
        Me.tabpImages.Controls.Add(Me.Splitter1)
        Me.tabpImages.Controls.Add(Me.lstCategories)
        Me.tabpImages.Location = New System.Drawing.Point(4, 27)
        Me.tabpImages.Name = "tabpImages"
        Me.tabpImages.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpImages.Size = New System.Drawing.Size(274, 322)
        Me.tabpImages.TabIndex = 2
        Me.tabpImages.Text = "Images"
        Me.tabpImages.UseVisualStyleBackColor = True
        '
        'lsvImages
        '
        Me.lsvImages.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lsvImages.LargeImageList = Me.imgListLibrary
        Me.lsvImages.Location = New System.Drawing.Point(94, 3)
        Me.lsvImages.Name = "lsvImages"
        Me.lsvImages.Size = New System.Drawing.Size(177, 316)
        Me.lsvImages.TabIndex = 0
        Me.lsvImages.UseCompatibleStateImageBehavior = False
        '
        'imgListLibrary
        '
        Me.imgListLibrary.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.imgListLibrary.ImageSize = New System.Drawing.Size(128, 128)
        Me.imgListLibrary.TransparentColor = System.Drawing.Color.Transparent
        '
        'Splitter1
        '
        Me.Splitter1.Location = New System.Drawing.Point(89, 3)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(5, 316)
        Me.Splitter1.TabIndex = 2
        Me.Splitter1.TabStop = False
        '
        'lstCategories
        '
        Me.lstCategories.Dock = System.Windows.Forms.DockStyle.Left
        Me.lstCategories.FormattingEnabled = True
        Me.lstCategories.ItemHeight = 15
        Me.lstCategories.Location = New System.Drawing.Point(3, 3)
        Me.lstCategories.Name = "lstCategories"
        Me.lstCategories.Size = New System.Drawing.Size(86, 316)
        Me.lstCategories.TabIndex = 1
        '
        'tabpCustom
        '
        Me.tabpCustom.Controls.Add(Me.lsvShapes)
        Me.tabpCustom.Location = New System.Drawing.Point(4, 27)
        Me.tabpCustom.Name = "tabpCustom"
        Me.tabpCustom.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpCustom.Size = New System.Drawing.Size(274, 322)
        Me.tabpCustom.TabIndex = 3
        Me.tabpCustom.Text = "Shapes"
        Me.tabpCustom.UseVisualStyleBackColor = True
        '
        'lsvShapes
        '
        Me.lsvShapes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lsvShapes.LargeImageList = Me.imgCustom
        Me.lsvShapes.Location = New System.Drawing.Point(3, 3)
        Me.lsvShapes.Name = "lsvShapes"
        Me.lsvShapes.Size = New System.Drawing.Size(268, 316)
        Me.lsvShapes.TabIndex = 1
        Me.lsvShapes.UseCompatibleStateImageBehavior = False
        '
        'imgCustom
        '
        Me.imgCustom.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.imgCustom.ImageSize = New System.Drawing.Size(128, 128)
        Me.imgCustom.TransparentColor = System.Drawing.Color.Transparent
        '
        'LineSegmentParameters1
        '
        Me.LineSegmentParameters1.Location = New System.Drawing.Point(209, 115)
        Me.LineSegmentParameters1.Name = "LineSegmentParameters1"
        Me.LineSegmentParameters1.Size = New System.Drawing.Size(53, 84)
        Me.LineSegmentParameters1.TabIndex = 9
        Me.LineSegmentParameters1.Visible = False
        '
        'LineParameters1
        '
        Me.LineParameters1.Location = New System.Drawing.Point(114, 142)
        Me.LineParameters1.Name = "LineParameters1"
        Me.LineParameters1.Size = New System.Drawing.Size(78, 60)
        Me.LineParameters1.TabIndex = 8
        Me.LineParameters1.Visible = False
        '
        'ImageParameters1
        '
        Me.ImageParameters1.Location = New System.Drawing.Point(25, 141)
        Me.ImageParameters1.Name = "ImageParameters1"
        Me.ImageParameters1.Size = New System.Drawing.Size(58, 61)
        Me.ImageParameters1.TabIndex = 7
        Me.ImageParameters1.Visible = False
        '
        'CircleParameters1
        '
        Me.CircleParameters1.Location = New System.Drawing.Point(116, 49)
        Me.CircleParameters1.Name = "CircleParameters1"
        Me.CircleParameters1.Size = New System.Drawing.Size(68, 75)
        Me.CircleParameters1.TabIndex = 6
        Me.CircleParameters1.Visible = False
        '
        'ArcParameters1
        '
        Me.ArcParameters1.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ArcParameters1.Location = New System.Drawing.Point(23, 43)
        Me.ArcParameters1.Name = "ArcParameters1"
        Me.ArcParameters1.Size = New System.Drawing.Size(71, 81)
        Me.ArcParameters1.TabIndex = 5
        Me.ArcParameters1.Visible = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point)
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(0, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(282, 23)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Shape parameters"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.EditToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1188, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripMenuItem, Me.OpenPatternToolStripMenuItem, Me.SavePatternToolStripMenuItem, Me.SaveasToolStripMenuItem, Me.ExportToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'NewToolStripMenuItem
        '
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        Me.NewToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.NewToolStripMenuItem.Text = "&New"
        '
        'OpenPatternToolStripMenuItem
        '
        Me.OpenPatternToolStripMenuItem.Name = "OpenPatternToolStripMenuItem"
        Me.OpenPatternToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.OpenPatternToolStripMenuItem.Text = "&Open pattern"
        '
        'SavePatternToolStripMenuItem
        '
        Me.SavePatternToolStripMenuItem.Name = "SavePatternToolStripMenuItem"
        Me.SavePatternToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SavePatternToolStripMenuItem.Text = "&Save pattern"
        '
        'SaveasToolStripMenuItem
        '
        Me.SaveasToolStripMenuItem.Name = "SaveasToolStripMenuItem"
        Me.SaveasToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SaveasToolStripMenuItem.Text = "Save &as"
        '
        'ExportToolStripMenuItem
        '
        Me.ExportToolStripMenuItem.Name = "ExportToolStripMenuItem"
        Me.ExportToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ExportToolStripMenuItem.Text = "&Export"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ExitToolStripMenuItem.Text = "E&xit"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditsizeToolStripMenuItem})
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(39, 20)
        Me.EditToolStripMenuItem.Text = "&Edit"
        '
        'EditsizeToolStripMenuItem
        '
        Me.EditsizeToolStripMenuItem.Name = "EditsizeToolStripMenuItem"
        Me.EditsizeToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.EditsizeToolStripMenuItem.Text = "Edit &size"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContentsToolStripMenuItem, Me.LicenseInfoToolStripMenuItem, Me.SupportToolStripMenuItem, Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'ContentsToolStripMenuItem
        '
        Me.ContentsToolStripMenuItem.Name = "ContentsToolStripMenuItem"
        Me.ContentsToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.ContentsToolStripMenuItem.Text = "&Contents"
        '
        'LicenseInfoToolStripMenuItem
        '
        Me.LicenseInfoToolStripMenuItem.Name = "LicenseInfoToolStripMenuItem"
        Me.LicenseInfoToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.LicenseInfoToolStripMenuItem.Text = "&License info"
        '
        'SupportToolStripMenuItem
        '
        Me.SupportToolStripMenuItem.Name = "SupportToolStripMenuItem"
        Me.SupportToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.SupportToolStripMenuItem.Text = "&Support"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.AboutToolStripMenuItem.Text = "&About"
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1188, 625)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "MainForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Pattern Designer"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.pnlCanvasContainer.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.tabLayers.ResumeLayout(False)
        Me.tabpLayers.ResumeLayout(False)
        Me.pnlLayers.ResumeLayout(False)
        Me.pnlLayers.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.tabPPatterns.ResumeLayout(False)
        Me.tabpImages.ResumeLayout(False)
        Me.tabpCustom.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents pnlCanvasContainer As Panel
    Friend WithEvents Canvas1 As Canvas
    Friend WithEvents Panel1 As Panel
    Friend WithEvents SplitContainer2 As SplitContainer
    Friend WithEvents Panel2 As Panel
    Friend WithEvents pnlLayers As Panel
    Friend WithEvents layerCont As LayerContainer
    Friend WithEvents butNewLayer As Button
    Friend WithEvents butBackColor As Button
    Friend WithEvents Label10 As Label
    Friend WithEvents butDown As Button
    Friend WithEvents butUp As Button
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents FileToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents NewToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ExportToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ContentsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents chkTransparent As CheckBox
    Friend WithEvents cboZoom As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents EditToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents EditsizeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents butDel As Button
    Friend WithEvents butDuplicate As Button
    Friend WithEvents Label4 As Label
    Friend WithEvents butEditSeam As Button
    Friend WithEvents SavePatternToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents OpenPatternToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents txtAuthor As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents tabLayers As TabControl
    Friend WithEvents tabpLayers As TabPage
    Friend WithEvents tabPPatterns As TabPage
    Friend WithEvents tabpImages As TabPage
    Friend WithEvents lsvPatterns As ListView
    Friend WithEvents lsvImages As ListView
    Friend WithEvents imgListPattern As ImageList
    Friend WithEvents imgListLibrary As ImageList
    Friend WithEvents Splitter1 As Splitter
    Friend WithEvents lstCategories As ListBox
    Friend WithEvents Splitter2 As Splitter
    Friend WithEvents lstPattsubcat As ListBox
    Friend WithEvents SaveasToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LicenseInfoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents butNewShape As Button
    Friend WithEvents tabpCustom As TabPage
    Friend WithEvents lsvShapes As ListView
    Friend WithEvents imgCustom As ImageList
    Friend WithEvents SupportToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LineSegmentParameters1 As LineSegmentParameters
    Friend WithEvents LineParameters1 As LineParameters
    Friend WithEvents ImageParameters1 As ImageParameters
    Friend WithEvents CircleParameters1 As CircleParameters
    Friend WithEvents ArcParameters1 As ArcParameters
End Class

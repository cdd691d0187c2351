<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Shapemaker
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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

    'Windows Form Designer requires the following procedure
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.chkTrackMouse = New System.Windows.Forms.CheckBox()
        Me.butnewShape = New System.Windows.Forms.Button()
        Me.lstPoints = New System.Windows.Forms.ListBox()
        Me.butSaveThis = New System.Windows.Forms.Button()
        Me.butExit = New System.Windows.Forms.Button()
        Me.chkShowGrid = New System.Windows.Forms.CheckBox()
        Me.chkSnapPoint = New System.Windows.Forms.CheckBox()
        Me.chkFillColor = New System.Windows.Forms.CheckBox()
        Me.butnewElement = New System.Windows.Forms.Button()
        Me.butBackColor = New System.Windows.Forms.Button()
        Me.butSavEShape = New System.Windows.Forms.Button()
        Me.chkBorderSize = New System.Windows.Forms.CheckBox()
        Me.nupdBorderSize = New System.Windows.Forms.NumericUpDown()
        Me.butBordColor = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.cboCanvasSize = New System.Windows.Forms.ComboBox()
        Me.butOpenShape = New System.Windows.Forms.Button()
        Me.chkContinuous = New System.Windows.Forms.CheckBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.butGrad2Color = New System.Windows.Forms.Button()
        Me.cboDir = New System.Windows.Forms.ComboBox()
        Me.butSendtoBack = New System.Windows.Forms.Button()
        Me.butBringtoFront = New System.Windows.Forms.Button()
        Me.chkGradient = New System.Windows.Forms.CheckBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.butFinalize = New System.Windows.Forms.Button()
        Me.butEditShape = New System.Windows.Forms.Button()
        Me.pnlWorkspace = New System.Windows.Forms.Panel()
        Me.CShapeCanvas1 = New SolroRa.Applications.CShapeCanvas()
        CType(Me.nupdBorderSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.pnlWorkspace.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkTrackMouse
        '
        Me.chkTrackMouse.AutoSize = True
        Me.chkTrackMouse.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.chkTrackMouse.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.chkTrackMouse.Location = New System.Drawing.Point(6, 193)
        Me.chkTrackMouse.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chkTrackMouse.Name = "chkTrackMouse"
        Me.chkTrackMouse.Size = New System.Drawing.Size(101, 20)
        Me.chkTrackMouse.TabIndex = 5
        Me.chkTrackMouse.Text = "Start &tracking"
        Me.chkTrackMouse.UseVisualStyleBackColor = True
        '
        'butnewShape
        '
        Me.butnewShape.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.butnewShape.Location = New System.Drawing.Point(6, 54)
        Me.butnewShape.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.butnewShape.Name = "butnewShape"
        Me.butnewShape.Size = New System.Drawing.Size(135, 39)
        Me.butnewShape.TabIndex = 2
        Me.butnewShape.Text = "&New Shape"
        Me.butnewShape.UseVisualStyleBackColor = True
        '
        'lstPoints
        '
        Me.lstPoints.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.lstPoints.FormattingEnabled = True
        Me.lstPoints.ItemHeight = 16
        Me.lstPoints.Location = New System.Drawing.Point(11, 249)
        Me.lstPoints.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.lstPoints.Name = "lstPoints"
        Me.lstPoints.Size = New System.Drawing.Size(134, 388)
        Me.lstPoints.TabIndex = 7
        '
        'butSaveThis
        '
        Me.butSaveThis.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.butSaveThis.Location = New System.Drawing.Point(4, 8)
        Me.butSaveThis.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.butSaveThis.Name = "butSaveThis"
        Me.butSaveThis.Size = New System.Drawing.Size(133, 39)
        Me.butSaveThis.TabIndex = 9
        Me.butSaveThis.Text = "&Save element"
        Me.butSaveThis.UseVisualStyleBackColor = True
        '
        'butExit
        '
        Me.butExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.butExit.Location = New System.Drawing.Point(883, 12)
        Me.butExit.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.butExit.Name = "butExit"
        Me.butExit.Size = New System.Drawing.Size(110, 39)
        Me.butExit.TabIndex = 4
        Me.butExit.Text = "E&xit"
        Me.butExit.UseVisualStyleBackColor = True
        '
        'chkShowGrid
        '
        Me.chkShowGrid.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkShowGrid.AutoSize = True
        Me.chkShowGrid.Checked = True
        Me.chkShowGrid.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkShowGrid.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.chkShowGrid.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.chkShowGrid.Location = New System.Drawing.Point(4, 9)
        Me.chkShowGrid.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chkShowGrid.Name = "chkShowGrid"
        Me.chkShowGrid.Size = New System.Drawing.Size(78, 26)
        Me.chkShowGrid.TabIndex = 0
        Me.chkShowGrid.Text = "Show Grid"
        Me.chkShowGrid.UseVisualStyleBackColor = True
        '
        'chkSnapPoint
        '
        Me.chkSnapPoint.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkSnapPoint.AutoSize = True
        Me.chkSnapPoint.Checked = True
        Me.chkSnapPoint.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSnapPoint.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.chkSnapPoint.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.chkSnapPoint.Location = New System.Drawing.Point(99, 9)
        Me.chkSnapPoint.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chkSnapPoint.Name = "chkSnapPoint"
        Me.chkSnapPoint.Size = New System.Drawing.Size(81, 26)
        Me.chkSnapPoint.TabIndex = 1
        Me.chkSnapPoint.Text = "Snap point"
        Me.chkSnapPoint.UseVisualStyleBackColor = True
        '
        'chkFillColor
        '
        Me.chkFillColor.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkFillColor.AutoSize = True
        Me.chkFillColor.Checked = True
        Me.chkFillColor.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFillColor.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.chkFillColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.chkFillColor.Location = New System.Drawing.Point(197, 9)
        Me.chkFillColor.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chkFillColor.Name = "chkFillColor"
        Me.chkFillColor.Size = New System.Drawing.Size(67, 26)
        Me.chkFillColor.TabIndex = 2
        Me.chkFillColor.Text = "Fill color"
        Me.chkFillColor.UseVisualStyleBackColor = True
        '
        'butnewElement
        '
        Me.butnewElement.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.butnewElement.Location = New System.Drawing.Point(6, 147)
        Me.butnewElement.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.butnewElement.Name = "butnewElement"
        Me.butnewElement.Size = New System.Drawing.Size(135, 39)
        Me.butnewElement.TabIndex = 4
        Me.butnewElement.Text = "&New element"
        Me.butnewElement.UseVisualStyleBackColor = True
        '
        'butBackColor
        '
        Me.butBackColor.BackColor = System.Drawing.Color.Gold
        Me.butBackColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.butBackColor.Location = New System.Drawing.Point(284, 7)
        Me.butBackColor.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.butBackColor.Name = "butBackColor"
        Me.butBackColor.Size = New System.Drawing.Size(64, 35)
        Me.butBackColor.TabIndex = 3
        Me.butBackColor.UseVisualStyleBackColor = False
        '
        'butSavEShape
        '
        Me.butSavEShape.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.butSavEShape.Location = New System.Drawing.Point(295, 6)
        Me.butSavEShape.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.butSavEShape.Name = "butSavEShape"
        Me.butSavEShape.Size = New System.Drawing.Size(130, 39)
        Me.butSavEShape.TabIndex = 2
        Me.butSavEShape.Text = "&Save shape"
        Me.butSavEShape.UseVisualStyleBackColor = True
        '
        'chkBorderSize
        '
        Me.chkBorderSize.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkBorderSize.AutoSize = True
        Me.chkBorderSize.Checked = True
        Me.chkBorderSize.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBorderSize.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.chkBorderSize.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.chkBorderSize.Location = New System.Drawing.Point(660, 10)
        Me.chkBorderSize.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chkBorderSize.Name = "chkBorderSize"
        Me.chkBorderSize.Size = New System.Drawing.Size(58, 26)
        Me.chkBorderSize.TabIndex = 7
        Me.chkBorderSize.Text = "Border"
        Me.chkBorderSize.UseVisualStyleBackColor = True
        '
        'nupdBorderSize
        '
        Me.nupdBorderSize.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.nupdBorderSize.Location = New System.Drawing.Point(736, 10)
        Me.nupdBorderSize.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.nupdBorderSize.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nupdBorderSize.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nupdBorderSize.Name = "nupdBorderSize"
        Me.nupdBorderSize.Size = New System.Drawing.Size(62, 22)
        Me.nupdBorderSize.TabIndex = 8
        Me.nupdBorderSize.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'butBordColor
        '
        Me.butBordColor.BackColor = System.Drawing.Color.Navy
        Me.butBordColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.butBordColor.Location = New System.Drawing.Point(806, 6)
        Me.butBordColor.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.butBordColor.Name = "butBordColor"
        Me.butBordColor.Size = New System.Drawing.Size(64, 35)
        Me.butBordColor.TabIndex = 9
        Me.butBordColor.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.butnewElement)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.cboCanvasSize)
        Me.Panel1.Controls.Add(Me.lstPoints)
        Me.Panel1.Controls.Add(Me.butOpenShape)
        Me.Panel1.Controls.Add(Me.butnewShape)
        Me.Panel1.Controls.Add(Me.chkContinuous)
        Me.Panel1.Controls.Add(Me.chkTrackMouse)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(153, 706)
        Me.Panel1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.Label1.Location = New System.Drawing.Point(2, 1)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Canvas size"
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.Button1.Location = New System.Drawing.Point(11, 643)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(133, 39)
        Me.Button1.TabIndex = 8
        Me.Button1.Text = "&Clear points"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'cboCanvasSize
        '
        Me.cboCanvasSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCanvasSize.FormattingEnabled = True
        Me.cboCanvasSize.Items.AddRange(New Object() {"100x100", "200x100", "200x200", "300x225", "300x300", "400x300", "400x400", "500x500", "600x450", "800x600", "800x800", "1024x768", "1024x1024"})
        Me.cboCanvasSize.Location = New System.Drawing.Point(6, 23)
        Me.cboCanvasSize.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cboCanvasSize.Name = "cboCanvasSize"
        Me.cboCanvasSize.Size = New System.Drawing.Size(131, 23)
        Me.cboCanvasSize.TabIndex = 1
        '
        'butOpenShape
        '
        Me.butOpenShape.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.butOpenShape.Location = New System.Drawing.Point(6, 100)
        Me.butOpenShape.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.butOpenShape.Name = "butOpenShape"
        Me.butOpenShape.Size = New System.Drawing.Size(135, 39)
        Me.butOpenShape.TabIndex = 3
        Me.butOpenShape.Text = "&Open Shape"
        Me.butOpenShape.UseVisualStyleBackColor = True
        '
        'chkContinuous
        '
        Me.chkContinuous.AutoSize = True
        Me.chkContinuous.Enabled = False
        Me.chkContinuous.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.chkContinuous.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.chkContinuous.Location = New System.Drawing.Point(6, 219)
        Me.chkContinuous.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chkContinuous.Name = "chkContinuous"
        Me.chkContinuous.Size = New System.Drawing.Size(90, 20)
        Me.chkContinuous.TabIndex = 6
        Me.chkContinuous.Text = "Continuous"
        Me.chkContinuous.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.nupdBorderSize)
        Me.Panel2.Controls.Add(Me.butBordColor)
        Me.Panel2.Controls.Add(Me.butGrad2Color)
        Me.Panel2.Controls.Add(Me.cboDir)
        Me.Panel2.Controls.Add(Me.butBackColor)
        Me.Panel2.Controls.Add(Me.chkBorderSize)
        Me.Panel2.Controls.Add(Me.butSendtoBack)
        Me.Panel2.Controls.Add(Me.butBringtoFront)
        Me.Panel2.Controls.Add(Me.chkGradient)
        Me.Panel2.Controls.Add(Me.chkFillColor)
        Me.Panel2.Controls.Add(Me.chkSnapPoint)
        Me.Panel2.Controls.Add(Me.chkShowGrid)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(153, 0)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(997, 47)
        Me.Panel2.TabIndex = 1
        '
        'butGrad2Color
        '
        Me.butGrad2Color.BackColor = System.Drawing.Color.SaddleBrown
        Me.butGrad2Color.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.butGrad2Color.Location = New System.Drawing.Point(450, 9)
        Me.butGrad2Color.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.butGrad2Color.Name = "butGrad2Color"
        Me.butGrad2Color.Size = New System.Drawing.Size(64, 35)
        Me.butGrad2Color.TabIndex = 5
        Me.butGrad2Color.UseVisualStyleBackColor = False
        '
        'cboDir
        '
        Me.cboDir.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDir.FormattingEnabled = True
        Me.cboDir.Items.AddRange(New Object() {"LTtoRB", "RTtoLB", "RBtoLT", "LBtoRT", "LeftToRight", "TopToBottom", "BottomtoTop", "RightToLeft"})
        Me.cboDir.Location = New System.Drawing.Point(522, 13)
        Me.cboDir.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cboDir.Name = "cboDir"
        Me.cboDir.Size = New System.Drawing.Size(131, 23)
        Me.cboDir.TabIndex = 6
        '
        'butSendtoBack
        '
        Me.butSendtoBack.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.butSendtoBack.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.butSendtoBack.Image = My.Resources.Resources.moveback
        Me.butSendtoBack.Location = New System.Drawing.Point(943, 3)
        Me.butSendtoBack.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.butSendtoBack.Name = "butSendtoBack"
        Me.butSendtoBack.Size = New System.Drawing.Size(41, 39)
        Me.butSendtoBack.TabIndex = 11
        Me.butSendtoBack.UseVisualStyleBackColor = True
        '
        'butBringtoFront
        '
        Me.butBringtoFront.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.butBringtoFront.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.butBringtoFront.Image = My.Resources.Resources.movefront
        Me.butBringtoFront.Location = New System.Drawing.Point(895, 1)
        Me.butBringtoFront.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.butBringtoFront.Name = "butBringtoFront"
        Me.butBringtoFront.Size = New System.Drawing.Size(41, 39)
        Me.butBringtoFront.TabIndex = 10
        Me.butBringtoFront.UseVisualStyleBackColor = True
        '
        'chkGradient
        '
        Me.chkGradient.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkGradient.AutoSize = True
        Me.chkGradient.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.chkGradient.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.chkGradient.Location = New System.Drawing.Point(355, 9)
        Me.chkGradient.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chkGradient.Name = "chkGradient"
        Me.chkGradient.Size = New System.Drawing.Size(75, 26)
        Me.chkGradient.TabIndex = 4
        Me.chkGradient.Text = "Gradient?"
        Me.chkGradient.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Panel5)
        Me.Panel3.Controls.Add(Me.Panel4)
        Me.Panel3.Controls.Add(Me.butExit)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(153, 643)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(997, 63)
        Me.Panel3.TabIndex = 3
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Panel5.Controls.Add(Me.Button3)
        Me.Panel5.Controls.Add(Me.Button2)
        Me.Panel5.Controls.Add(Me.butSaveThis)
        Me.Panel5.Location = New System.Drawing.Point(8, 4)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(427, 54)
        Me.Panel5.TabIndex = 11
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.Button3.Location = New System.Drawing.Point(279, 8)
        Me.Button3.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(130, 39)
        Me.Button3.TabIndex = 0
        Me.Button3.Text = "&Delete element"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.Button2.Location = New System.Drawing.Point(141, 8)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(130, 39)
        Me.Button2.TabIndex = 0
        Me.Button2.Text = "C&lone element"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Panel4.Controls.Add(Me.butFinalize)
        Me.Panel4.Controls.Add(Me.butSavEShape)
        Me.Panel4.Controls.Add(Me.butEditShape)
        Me.Panel4.Location = New System.Drawing.Point(441, 6)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(436, 54)
        Me.Panel4.TabIndex = 10
        '
        'butFinalize
        '
        Me.butFinalize.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.butFinalize.Location = New System.Drawing.Point(9, 6)
        Me.butFinalize.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.butFinalize.Name = "butFinalize"
        Me.butFinalize.Size = New System.Drawing.Size(131, 39)
        Me.butFinalize.TabIndex = 0
        Me.butFinalize.Text = "&Finalize shape"
        Me.butFinalize.UseVisualStyleBackColor = True
        '
        'butEditShape
        '
        Me.butEditShape.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.butEditShape.Location = New System.Drawing.Point(157, 6)
        Me.butEditShape.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.butEditShape.Name = "butEditShape"
        Me.butEditShape.Size = New System.Drawing.Size(130, 39)
        Me.butEditShape.TabIndex = 1
        Me.butEditShape.Text = "&Edit shape"
        Me.butEditShape.UseVisualStyleBackColor = True
        '
        'pnlWorkspace
        '
        Me.pnlWorkspace.AutoScroll = True
        Me.pnlWorkspace.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pnlWorkspace.Controls.Add(Me.CShapeCanvas1)
        Me.pnlWorkspace.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlWorkspace.Location = New System.Drawing.Point(153, 47)
        Me.pnlWorkspace.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.pnlWorkspace.Name = "pnlWorkspace"
        Me.pnlWorkspace.Size = New System.Drawing.Size(997, 596)
        Me.pnlWorkspace.TabIndex = 2
        '
        'CShapeCanvas1
        '
        Me.CShapeCanvas1.Location = New System.Drawing.Point(89, 59)
        Me.CShapeCanvas1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.CShapeCanvas1.Name = "CShapeCanvas1"
        Me.CShapeCanvas1.Size = New System.Drawing.Size(782, 432)
        Me.CShapeCanvas1.TabIndex = 0
        Me.CShapeCanvas1.Text = "CShapeCanvas1"
        '
        'Shapemaker
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1150, 706)
        Me.Controls.Add(Me.pnlWorkspace)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "Shapemaker"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Shapemaker"
        CType(Me.nupdBorderSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.pnlWorkspace.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents chkTrackMouse As CheckBox
    Friend WithEvents butnewShape As Button
    Friend WithEvents lstPoints As ListBox
    Friend WithEvents butSaveThis As Button
    Friend WithEvents butExit As Button
    Friend WithEvents chkShowGrid As CheckBox
    Friend WithEvents CShapeCanvas1 As CShapeCanvas
    Friend WithEvents chkSnapPoint As CheckBox
    Friend WithEvents chkFillColor As CheckBox
    Friend WithEvents butnewElement As Button
    Friend WithEvents butBackColor As Button
    Friend WithEvents butSavEShape As Button
    Friend WithEvents chkBorderSize As CheckBox
    Friend WithEvents nupdBorderSize As NumericUpDown
    Friend WithEvents butBordColor As Button
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents pnlWorkspace As Panel
    Friend WithEvents cboCanvasSize As ComboBox
    Friend WithEvents butOpenShape As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents butEditShape As Button
    Friend WithEvents butBringtoFront As Button
    Friend WithEvents butSendtoBack As Button
    Friend WithEvents butFinalize As Button
    Friend WithEvents butGrad2Color As Button
    Friend WithEvents chkGradient As CheckBox
    Friend WithEvents cboDir As ComboBox
    Friend WithEvents chkContinuous As CheckBox
    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents Button3 As Button
    Friend WithEvents Panel5 As Panel
    Friend WithEvents Panel4 As Panel
End Class

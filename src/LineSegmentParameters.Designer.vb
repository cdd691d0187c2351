<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class LineSegmentParameters
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        butLineColor = New Button()
        nupdAngle = New MyNupd()
        nupdGapY = New MyNupd()
        nupdGapX = New MyNupd()
        nupdAltOffsetY = New MyNupd()
        nupdAltOffsetX = New MyNupd()
        nupdOffsetY = New MyNupd()
        nupdOffsetX = New MyNupd()
        nupdRad1 = New MyNupd()
        nupdLineWidth = New MyNupd()
        Label7 = New Label()
        Label6 = New Label()
        Label12 = New Label()
        Label5 = New Label()
        Label11 = New Label()
        Label4 = New Label()
        Label3 = New Label()
        Label2 = New Label()
        Label8 = New Label()
        Label1 = New Label()
        chkRandom = New CheckBox()
        butGenRandom = New Button()
        nupdScale = New MyNupd()
        Label13 = New Label()
        CType(nupdAngle, ComponentModel.ISupportInitialize).BeginInit()
        CType(nupdGapY, ComponentModel.ISupportInitialize).BeginInit()
        CType(nupdGapX, ComponentModel.ISupportInitialize).BeginInit()
        CType(nupdAltOffsetY, ComponentModel.ISupportInitialize).BeginInit()
        CType(nupdAltOffsetX, ComponentModel.ISupportInitialize).BeginInit()
        CType(nupdOffsetY, ComponentModel.ISupportInitialize).BeginInit()
        CType(nupdOffsetX, ComponentModel.ISupportInitialize).BeginInit()
        CType(nupdRad1, ComponentModel.ISupportInitialize).BeginInit()
        CType(nupdLineWidth, ComponentModel.ISupportInitialize).BeginInit()
        CType(nupdScale, ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' butLineColor
        ' 
        butLineColor.BackColor = Color.Blue
        butLineColor.FlatStyle = FlatStyle.Flat
        butLineColor.Location = New Point(139, 91)
        butLineColor.Name = "butLineColor"
        butLineColor.Size = New Size(111, 25)
        butLineColor.TabIndex = 21
        butLineColor.UseVisualStyleBackColor = False
        ' 
        ' nupdAngle
        ' 
        nupdAngle.DecimalPlaces = 2
        nupdAngle.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        nupdAngle.Location = New Point(67, 208)
        nupdAngle.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        nupdAngle.Minimum = New Decimal(New Integer() {180, 0, 0, -2147483648})
        nupdAngle.Name = "nupdAngle"
        nupdAngle.Size = New Size(57, 23)
        nupdAngle.TabIndex = 15
        nupdAngle.TextAlign = HorizontalAlignment.Right
        ' 
        ' nupdGapY
        ' 
        nupdGapY.DecimalPlaces = 2
        nupdGapY.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        nupdGapY.Location = New Point(67, 179)
        nupdGapY.Maximum = New Decimal(New Integer() {400, 0, 0, 0})
        nupdGapY.Name = "nupdGapY"
        nupdGapY.Size = New Size(57, 23)
        nupdGapY.TabIndex = 13
        nupdGapY.TextAlign = HorizontalAlignment.Right
        nupdGapY.Value = New Decimal(New Integer() {10, 0, 0, 0})
        ' 
        ' nupdGapX
        ' 
        nupdGapX.DecimalPlaces = 2
        nupdGapX.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        nupdGapX.Location = New Point(67, 150)
        nupdGapX.Maximum = New Decimal(New Integer() {400, 0, 0, 0})
        nupdGapX.Name = "nupdGapX"
        nupdGapX.Size = New Size(57, 23)
        nupdGapX.TabIndex = 11
        nupdGapX.TextAlign = HorizontalAlignment.Right
        nupdGapX.Value = New Decimal(New Integer() {10, 0, 0, 0})
        ' 
        ' nupdAltOffsetY
        ' 
        nupdAltOffsetY.DecimalPlaces = 2
        nupdAltOffsetY.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        nupdAltOffsetY.Location = New Point(67, 121)
        nupdAltOffsetY.Maximum = New Decimal(New Integer() {400, 0, 0, 0})
        nupdAltOffsetY.Name = "nupdAltOffsetY"
        nupdAltOffsetY.Size = New Size(57, 23)
        nupdAltOffsetY.TabIndex = 9
        nupdAltOffsetY.TextAlign = HorizontalAlignment.Right
        ' 
        ' nupdAltOffsetX
        ' 
        nupdAltOffsetX.DecimalPlaces = 2
        nupdAltOffsetX.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        nupdAltOffsetX.Location = New Point(67, 94)
        nupdAltOffsetX.Maximum = New Decimal(New Integer() {400, 0, 0, 0})
        nupdAltOffsetX.Minimum = New Decimal(New Integer() {50, 0, 0, -2147483648})
        nupdAltOffsetX.Name = "nupdAltOffsetX"
        nupdAltOffsetX.Size = New Size(57, 23)
        nupdAltOffsetX.TabIndex = 7
        nupdAltOffsetX.TextAlign = HorizontalAlignment.Right
        ' 
        ' nupdOffsetY
        ' 
        nupdOffsetY.DecimalPlaces = 2
        nupdOffsetY.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        nupdOffsetY.Location = New Point(67, 65)
        nupdOffsetY.Maximum = New Decimal(New Integer() {400, 0, 0, 0})
        nupdOffsetY.Name = "nupdOffsetY"
        nupdOffsetY.Size = New Size(57, 23)
        nupdOffsetY.TabIndex = 5
        nupdOffsetY.TextAlign = HorizontalAlignment.Right
        ' 
        ' nupdOffsetX
        ' 
        nupdOffsetX.DecimalPlaces = 2
        nupdOffsetX.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        nupdOffsetX.Location = New Point(67, 36)
        nupdOffsetX.Maximum = New Decimal(New Integer() {400, 0, 0, 0})
        nupdOffsetX.Minimum = New Decimal(New Integer() {50, 0, 0, -2147483648})
        nupdOffsetX.Name = "nupdOffsetX"
        nupdOffsetX.Size = New Size(57, 23)
        nupdOffsetX.TabIndex = 3
        nupdOffsetX.TextAlign = HorizontalAlignment.Right
        ' 
        ' nupdRad1
        ' 
        nupdRad1.DecimalPlaces = 2
        nupdRad1.Location = New Point(193, 7)
        nupdRad1.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        nupdRad1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        nupdRad1.Name = "nupdRad1"
        nupdRad1.Size = New Size(57, 23)
        nupdRad1.TabIndex = 19
        nupdRad1.TextAlign = HorizontalAlignment.Right
        nupdRad1.Value = New Decimal(New Integer() {30, 0, 0, 0})
        ' 
        ' nupdLineWidth
        ' 
        nupdLineWidth.DecimalPlaces = 2
        nupdLineWidth.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        nupdLineWidth.Location = New Point(67, 7)
        nupdLineWidth.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        nupdLineWidth.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        nupdLineWidth.Name = "nupdLineWidth"
        nupdLineWidth.Size = New Size(57, 23)
        nupdLineWidth.TabIndex = 1
        nupdLineWidth.TextAlign = HorizontalAlignment.Right
        nupdLineWidth.Value = New Decimal(New Integer() {2, 0, 0, 0})
        ' 
        ' Label7
        ' 
        Label7.AutoSize = True
        Label7.ForeColor = Color.FromArgb(CByte(255), CByte(255), CByte(192))
        Label7.Location = New Point(139, 73)
        Label7.Name = "Label7"
        Label7.Size = New Size(59, 15)
        Label7.TabIndex = 20
        Label7.Text = "Line color"
        ' 
        ' Label6
        ' 
        Label6.AutoSize = True
        Label6.ForeColor = Color.FromArgb(CByte(255), CByte(255), CByte(192))
        Label6.Location = New Point(-1, 210)
        Label6.Name = "Label6"
        Label6.Size = New Size(41, 15)
        Label6.TabIndex = 14
        Label6.Text = "Rotate"
        ' 
        ' Label12
        ' 
        Label12.AutoSize = True
        Label12.ForeColor = Color.FromArgb(CByte(255), CByte(255), CByte(192))
        Label12.Location = New Point(-1, 123)
        Label12.Name = "Label12"
        Label12.Size = New Size(64, 15)
        Label12.TabIndex = 8
        Label12.Text = "Alt OffsetY"
        ' 
        ' Label5
        ' 
        Label5.AutoSize = True
        Label5.ForeColor = Color.FromArgb(CByte(255), CByte(255), CByte(192))
        Label5.Location = New Point(-1, 181)
        Label5.Name = "Label5"
        Label5.Size = New Size(38, 15)
        Label5.TabIndex = 12
        Label5.Text = "Gap Y"
        ' 
        ' Label11
        ' 
        Label11.AutoSize = True
        Label11.ForeColor = Color.FromArgb(CByte(255), CByte(255), CByte(192))
        Label11.Location = New Point(-1, 96)
        Label11.Name = "Label11"
        Label11.Size = New Size(64, 15)
        Label11.TabIndex = 6
        Label11.Text = "Alt OffsetX"
        ' 
        ' Label4
        ' 
        Label4.AutoSize = True
        Label4.ForeColor = Color.FromArgb(CByte(255), CByte(255), CByte(192))
        Label4.Location = New Point(-1, 152)
        Label4.Name = "Label4"
        Label4.Size = New Size(38, 15)
        Label4.TabIndex = 10
        Label4.Text = "Gap X"
        ' 
        ' Label3
        ' 
        Label3.AutoSize = True
        Label3.ForeColor = Color.FromArgb(CByte(255), CByte(255), CByte(192))
        Label3.Location = New Point(-1, 67)
        Label3.Name = "Label3"
        Label3.Size = New Size(49, 15)
        Label3.TabIndex = 4
        Label3.Text = "Offset Y"
        ' 
        ' Label2
        ' 
        Label2.AutoSize = True
        Label2.ForeColor = Color.FromArgb(CByte(255), CByte(255), CByte(192))
        Label2.Location = New Point(-1, 40)
        Label2.Name = "Label2"
        Label2.Size = New Size(49, 15)
        Label2.TabIndex = 2
        Label2.Text = "Offset X"
        ' 
        ' Label8
        ' 
        Label8.AutoSize = True
        Label8.ForeColor = Color.FromArgb(CByte(255), CByte(255), CByte(192))
        Label8.Location = New Point(139, 9)
        Label8.Name = "Label8"
        Label8.Size = New Size(39, 15)
        Label8.TabIndex = 18
        Label8.Text = "Width"
        ' 
        ' Label1
        ' 
        Label1.AutoSize = True
        Label1.ForeColor = Color.FromArgb(CByte(255), CByte(255), CByte(192))
        Label1.Location = New Point(-1, 9)
        Label1.Name = "Label1"
        Label1.Size = New Size(62, 15)
        Label1.TabIndex = 0
        Label1.Text = "Line width"
        ' 
        ' chkRandom
        ' 
        chkRandom.Appearance = Appearance.Button
        chkRandom.Location = New Point(130, 208)
        chkRandom.Name = "chkRandom"
        chkRandom.Size = New Size(62, 24)
        chkRandom.TabIndex = 16
        chkRandom.Text = "Random"
        chkRandom.UseVisualStyleBackColor = True
        ' 
        ' butGenRandom
        ' 
        butGenRandom.Location = New Point(131, 237)
        butGenRandom.Name = "butGenRandom"
        butGenRandom.Size = New Size(61, 23)
        butGenRandom.TabIndex = 17
        butGenRandom.Text = "Seed"
        butGenRandom.UseVisualStyleBackColor = True
        butGenRandom.Visible = False
        ' 
        ' nupdScale
        ' 
        nupdScale.DecimalPlaces = 2
        nupdScale.Location = New Point(193, 36)
        nupdScale.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        nupdScale.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        nupdScale.Name = "nupdScale"
        nupdScale.Size = New Size(57, 23)
        nupdScale.TabIndex = 29
        nupdScale.TextAlign = HorizontalAlignment.Right
        nupdScale.Value = New Decimal(New Integer() {100, 0, 0, 0})
        ' 
        ' Label13
        ' 
        Label13.AutoSize = True
        Label13.ForeColor = Color.FromArgb(CByte(255), CByte(255), CByte(192))
        Label13.Location = New Point(139, 40)
        Label13.Name = "Label13"
        Label13.Size = New Size(34, 15)
        Label13.TabIndex = 28
        Label13.Text = "Scale"
        ' 
        ' LineSegmentParameters
        ' 
        AutoScaleDimensions = New SizeF(7F, 15F)
        AutoScaleMode = AutoScaleMode.Font
        Controls.Add(nupdScale)
        Controls.Add(Label13)
        Controls.Add(chkRandom)
        Controls.Add(butGenRandom)
        Controls.Add(butLineColor)
        Controls.Add(nupdAngle)
        Controls.Add(nupdGapY)
        Controls.Add(nupdGapX)
        Controls.Add(nupdAltOffsetY)
        Controls.Add(nupdAltOffsetX)
        Controls.Add(nupdOffsetY)
        Controls.Add(nupdOffsetX)
        Controls.Add(nupdRad1)
        Controls.Add(nupdLineWidth)
        Controls.Add(Label7)
        Controls.Add(Label6)
        Controls.Add(Label12)
        Controls.Add(Label5)
        Controls.Add(Label11)
        Controls.Add(Label4)
        Controls.Add(Label3)
        Controls.Add(Label2)
        Controls.Add(Label8)
        Controls.Add(Label1)
        Name = "LineSegmentParameters"
        Size = New Size(356, 341)
        CType(nupdAngle, ComponentModel.ISupportInitialize).EndInit()
        CType(nupdGapY, ComponentModel.ISupportInitialize).EndInit()
        CType(nupdGapX, ComponentModel.ISupportInitialize).EndInit()
        CType(nupdAltOffsetY, ComponentModel.ISupportInitialize).EndInit()
        CType(nupdAltOffsetX, ComponentModel.ISupportInitialize).EndInit()
        CType(nupdOffsetY, ComponentModel.ISupportInitialize).EndInit()
        CType(nupdOffsetX, ComponentModel.ISupportInitialize).EndInit()
        CType(nupdRad1, ComponentModel.ISupportInitialize).EndInit()
        CType(nupdLineWidth, ComponentModel.ISupportInitialize).EndInit()
        CType(nupdScale, ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
        PerformLayout()
    End Sub

    Friend WithEvents butLineColor As Button
    Friend WithEvents nupdAngle As MyNupd
    Friend WithEvents nupdGapY As MyNupd
    Friend WithEvents nupdGapX As MyNupd
    Friend WithEvents nupdAltOffsetY As MyNupd
    Friend WithEvents nupdAltOffsetX As MyNupd
    Friend WithEvents nupdOffsetY As MyNupd
    Friend WithEvents nupdOffsetX As MyNupd
    Friend WithEvents nupdRad1 As MyNupd
    Friend WithEvents nupdLineWidth As MyNupd
    Friend WithEvents Label7 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents chkRandom As CheckBox
    Friend WithEvents butGenRandom As Button
    Friend WithEvents nupdScale As MyNupd
    Friend WithEvents Label13 As Label
End Class

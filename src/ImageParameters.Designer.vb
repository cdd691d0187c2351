<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ImageParameters
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.nupdAngle = New MyNupd()
        Me.nupdGapY = New MyNupd()
        Me.nupdGapX = New MyNupd()
        Me.nupdAltOffsetY = New MyNupd()
        Me.nupdAltOffsetX = New MyNupd()
        Me.nupdOffsetY = New MyNupd()
        Me.nupdOffsetX = New MyNupd()
        Me.nupdRad2 = New MyNupd()
        Me.nupdRad1 = New MyNupd()
        Me.Label6 = New Label()
        Me.Label12 = New Label()
        Me.Label5 = New Label()
        Me.Label11 = New Label()
        Me.Label4 = New Label()
        Me.Label3 = New Label()
        Me.Label2 = New Label()
        Me.Label9 = New Label()
        Me.Label8 = New Label()
        Me.butFlipHor = New Button()
        Me.butFlipVert = New Button()
        Me.chkRandom = New CheckBox()
        Me.butGenRandom = New Button()
        Me.nupdScale = New MyNupd()
        Me.Label13 = New Label()
        CType(Me.nupdAngle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupdGapY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupdGapX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupdAltOffsetY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupdAltOffsetX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupdOffsetY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupdOffsetX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupdRad2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupdRad1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupdScale, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'nupdAngle
        '
        Me.nupdAngle.DecimalPlaces = 2
        Me.nupdAngle.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nupdAngle.Location = New Point(78, 180)
        Me.nupdAngle.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.nupdAngle.Minimum = New Decimal(New Integer() {180, 0, 0, -2147483648})
        Me.nupdAngle.Name = "nupdAngle"
        Me.nupdAngle.Size = New Size(57, 23)
        Me.nupdAngle.TabIndex = 13
        Me.nupdAngle.TextAlign = HorizontalAlignment.Right
        '
        'nupdGapY
        '
        Me.nupdGapY.DecimalPlaces = 2
        Me.nupdGapY.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nupdGapY.Location = New Point(78, 151)
        Me.nupdGapY.Maximum = New Decimal(New Integer() {400, 0, 0, 0})
        Me.nupdGapY.Name = "nupdGapY"
        Me.nupdGapY.Size = New Size(57, 23)
        Me.nupdGapY.TabIndex = 11
        Me.nupdGapY.TextAlign = HorizontalAlignment.Right
        Me.nupdGapY.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'nupdGapX
        '
        Me.nupdGapX.DecimalPlaces = 2
        Me.nupdGapX.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nupdGapX.Location = New Point(78, 122)
        Me.nupdGapX.Maximum = New Decimal(New Integer() {400, 0, 0, 0})
        Me.nupdGapX.Name = "nupdGapX"
        Me.nupdGapX.Size = New Size(57, 23)
        Me.nupdGapX.TabIndex = 9
        Me.nupdGapX.TextAlign = HorizontalAlignment.Right
        Me.nupdGapX.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'nupdAltOffsetY
        '
        Me.nupdAltOffsetY.DecimalPlaces = 2
        Me.nupdAltOffsetY.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nupdAltOffsetY.Location = New Point(78, 93)
        Me.nupdAltOffsetY.Maximum = New Decimal(New Integer() {400, 0, 0, 0})
        Me.nupdAltOffsetY.Name = "nupdAltOffsetY"
        Me.nupdAltOffsetY.Size = New Size(57, 23)
        Me.nupdAltOffsetY.TabIndex = 7
        Me.nupdAltOffsetY.TextAlign = HorizontalAlignment.Right
        '
        'nupdAltOffsetX
        '
        Me.nupdAltOffsetX.DecimalPlaces = 2
        Me.nupdAltOffsetX.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nupdAltOffsetX.Location = New Point(78, 66)
        Me.nupdAltOffsetX.Maximum = New Decimal(New Integer() {400, 0, 0, 0})
        Me.nupdAltOffsetX.Minimum = New Decimal(New Integer() {50, 0, 0, -2147483648})
        Me.nupdAltOffsetX.Name = "nupdAltOffsetX"
        Me.nupdAltOffsetX.Size = New Size(57, 23)
        Me.nupdAltOffsetX.TabIndex = 5
        Me.nupdAltOffsetX.TextAlign = HorizontalAlignment.Right
        '
        'nupdOffsetY
        '
        Me.nupdOffsetY.DecimalPlaces = 2
        Me.nupdOffsetY.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nupdOffsetY.Location = New Point(78, 37)
        Me.nupdOffsetY.Maximum = New Decimal(New Integer() {400, 0, 0, 0})
        Me.nupdOffsetY.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.nupdOffsetY.Name = "nupdOffsetY"
        Me.nupdOffsetY.Size = New Size(57, 23)
        Me.nupdOffsetY.TabIndex = 3
        Me.nupdOffsetY.TextAlign = HorizontalAlignment.Right
        '
        'nupdOffsetX
        '
        Me.nupdOffsetX.DecimalPlaces = 2
        Me.nupdOffsetX.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nupdOffsetX.Location = New Point(78, 8)
        Me.nupdOffsetX.Maximum = New Decimal(New Integer() {400, 0, 0, 0})
        Me.nupdOffsetX.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.nupdOffsetX.Name = "nupdOffsetX"
        Me.nupdOffsetX.Size = New Size(57, 23)
        Me.nupdOffsetX.TabIndex = 1
        Me.nupdOffsetX.TextAlign = HorizontalAlignment.Right
        '
        'nupdRad2
        '
        Me.nupdRad2.DecimalPlaces = 2
        Me.nupdRad2.Location = New Point(195, 37)
        Me.nupdRad2.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.nupdRad2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nupdRad2.Name = "nupdRad2"
        Me.nupdRad2.Size = New Size(57, 23)
        Me.nupdRad2.TabIndex = 19
        Me.nupdRad2.TextAlign = HorizontalAlignment.Right
        Me.nupdRad2.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'nupdRad1
        '
        Me.nupdRad1.DecimalPlaces = 2
        Me.nupdRad1.Location = New Point(195, 8)
        Me.nupdRad1.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.nupdRad1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nupdRad1.Name = "nupdRad1"
        Me.nupdRad1.Size = New Size(57, 23)
        Me.nupdRad1.TabIndex = 17
        Me.nupdRad1.TextAlign = HorizontalAlignment.Right
        Me.nupdRad1.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label6.Location = New Point(10, 182)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New Size(41, 15)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Rotate"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label12.Location = New Point(10, 95)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New Size(64, 15)
        Me.Label12.TabIndex = 6
        Me.Label12.Text = "Alt OffsetY"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label5.Location = New Point(10, 153)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New Size(38, 15)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Gap Y"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label11.Location = New Point(10, 68)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New Size(64, 15)
        Me.Label11.TabIndex = 4
        Me.Label11.Text = "Alt OffsetX"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label4.Location = New Point(10, 124)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New Size(38, 15)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Gap X"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label3.Location = New Point(10, 39)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New Size(49, 15)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Offset Y"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.Location = New Point(10, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New Size(49, 15)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Offset X"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label9.Location = New Point(141, 41)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New Size(43, 15)
        Me.Label9.TabIndex = 18
        Me.Label9.Text = "Height"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label8.Location = New Point(141, 10)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New Size(39, 15)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Width"
        '
        'butFlipHor
        '
        Me.butFlipHor.FlatAppearance.BorderSize = 0
        Me.butFlipHor.FlatStyle = FlatStyle.Popup
        Me.butFlipHor.Image = My.Resources.Resources.fliphorizontal
        Me.butFlipHor.Location = New Point(152, 111)
        Me.butFlipHor.Name = "butFlipHor"
        Me.butFlipHor.Size = New Size(42, 42)
        Me.butFlipHor.TabIndex = 20
        Me.butFlipHor.UseVisualStyleBackColor = True
        '
        'butFlipVert
        '
        Me.butFlipVert.FlatAppearance.BorderSize = 0
        Me.butFlipVert.FlatStyle = FlatStyle.Popup
        Me.butFlipVert.Image = My.Resources.Resources.flipvertical
        Me.butFlipVert.Location = New Point(206, 109)
        Me.butFlipVert.Name = "butFlipVert"
        Me.butFlipVert.Size = New Size(46, 44)
        Me.butFlipVert.TabIndex = 21
        Me.butFlipVert.UseVisualStyleBackColor = True
        '
        'chkRandom
        '
        Me.chkRandom.Appearance = Appearance.Button
        Me.chkRandom.Location = New Point(141, 182)
        Me.chkRandom.Name = "chkRandom"
        Me.chkRandom.Size = New Size(62, 24)
        Me.chkRandom.TabIndex = 14
        Me.chkRandom.Text = "Random"
        Me.chkRandom.UseVisualStyleBackColor = True
        '
        'butGenRandom
        '
        Me.butGenRandom.Location = New Point(142, 211)
        Me.butGenRandom.Name = "butGenRandom"
        Me.butGenRandom.Size = New Size(61, 23)
        Me.butGenRandom.TabIndex = 15
        Me.butGenRandom.Text = "Seed"
        Me.butGenRandom.UseVisualStyleBackColor = True
        Me.butGenRandom.Visible = False
        '
        'nupdScale
        '
        Me.nupdScale.DecimalPlaces = 2
        Me.nupdScale.Location = New Point(195, 68)
        Me.nupdScale.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.nupdScale.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nupdScale.Name = "nupdScale"
        Me.nupdScale.Size = New Size(57, 23)
        Me.nupdScale.TabIndex = 29
        Me.nupdScale.TextAlign = HorizontalAlignment.Right
        Me.nupdScale.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label13.Location = New Point(141, 72)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New Size(34, 15)
        Me.Label13.TabIndex = 28
        Me.Label13.Text = "Scale"
        '
        'ImageParameters
        '
        Me.AutoScaleDimensions = New SizeF(7F, 15F)
        Me.AutoScaleMode = AutoScaleMode.Font
        Me.Controls.Add(Me.nupdScale)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.chkRandom)
        Me.Controls.Add(Me.butGenRandom)
        Me.Controls.Add(Me.butFlipVert)
        Me.Controls.Add(Me.butFlipHor)
        Me.Controls.Add(Me.nupdAngle)
        Me.Controls.Add(Me.nupdGapY)
        Me.Controls.Add(Me.nupdGapX)
        Me.Controls.Add(Me.nupdAltOffsetY)
        Me.Controls.Add(Me.nupdAltOffsetX)
        Me.Controls.Add(Me.nupdOffsetY)
        Me.Controls.Add(Me.nupdOffsetX)
        Me.Controls.Add(Me.nupdRad2)
        Me.Controls.Add(Me.nupdRad1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Name = "ImageParameters"
        Me.Size = New Size(303, 309)
        CType(Me.nupdAngle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdGapY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdGapX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdAltOffsetY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdAltOffsetX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdOffsetY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdOffsetX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdRad2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdRad1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdScale, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents nupdAngle As MyNupd
    Friend WithEvents nupdGapY As MyNupd
    Friend WithEvents nupdGapX As MyNupd
    Friend WithEvents nupdAltOffsetY As MyNupd
    Friend WithEvents nupdAltOffsetX As MyNupd
    Friend WithEvents nupdOffsetY As MyNupd
    Friend WithEvents nupdOffsetX As MyNupd
    Friend WithEvents nupdRad2 As MyNupd
    Friend WithEvents nupdRad1 As MyNupd
    Friend WithEvents Label6 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents butFlipHor As Button
    Friend WithEvents butFlipVert As Button
    Friend WithEvents chkRandom As CheckBox
    Friend WithEvents butGenRandom As Button
    Friend WithEvents nupdScale As MyNupd
    Friend WithEvents Label13 As Label
End Class

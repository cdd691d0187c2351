<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CircleParameters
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.butLineColor = New System.Windows.Forms.Button()
        Me.nupdAngle = New SolroRa.Applications.MyNupd()
        Me.nupdGapY = New SolroRa.Applications.MyNupd()
        Me.nupdGapX = New SolroRa.Applications.MyNupd()
        Me.nupdOffsetY = New SolroRa.Applications.MyNupd()
        Me.nupdOffsetX = New SolroRa.Applications.MyNupd()
        Me.nupdLineWidth = New SolroRa.Applications.MyNupd()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.nupdRad1 = New SolroRa.Applications.MyNupd()
        Me.nupdRad2 = New SolroRa.Applications.MyNupd()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.butFillColor = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.nupdAltOffsetX = New SolroRa.Applications.MyNupd()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.nupdAltOffsetY = New SolroRa.Applications.MyNupd()
        Me.chkRandom = New System.Windows.Forms.CheckBox()
        Me.butGenRandom = New System.Windows.Forms.Button()
        Me.nupdScale = New SolroRa.Applications.MyNupd()
        Me.Label13 = New System.Windows.Forms.Label()
        CType(Me.nupdAngle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupdGapY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupdGapX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupdOffsetY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupdOffsetX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupdLineWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupdRad1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupdRad2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupdAltOffsetX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupdAltOffsetY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupdScale, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'butLineColor
        '
        Me.butLineColor.BackColor = System.Drawing.Color.Blue
        Me.butLineColor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butLineColor.Location = New System.Drawing.Point(143, 125)
        Me.butLineColor.Name = "butLineColor"
        Me.butLineColor.Size = New System.Drawing.Size(111, 25)
        Me.butLineColor.TabIndex = 23
        Me.butLineColor.UseVisualStyleBackColor = False
        '
        'nupdAngle
        '
        Me.nupdAngle.DecimalPlaces = 2
        Me.nupdAngle.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nupdAngle.Location = New System.Drawing.Point(73, 213)
        Me.nupdAngle.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.nupdAngle.Minimum = New Decimal(New Integer() {180, 0, 0, -2147483648})
        Me.nupdAngle.Name = "nupdAngle"
        Me.nupdAngle.Size = New System.Drawing.Size(57, 23)
        Me.nupdAngle.TabIndex = 15
        Me.nupdAngle.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nupdGapY
        '
        Me.nupdGapY.DecimalPlaces = 2
        Me.nupdGapY.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nupdGapY.Location = New System.Drawing.Point(73, 184)
        Me.nupdGapY.Maximum = New Decimal(New Integer() {400, 0, 0, 0})
        Me.nupdGapY.Name = "nupdGapY"
        Me.nupdGapY.Size = New System.Drawing.Size(57, 23)
        Me.nupdGapY.TabIndex = 13
        Me.nupdGapY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nupdGapY.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'nupdGapX
        '
        Me.nupdGapX.DecimalPlaces = 2
        Me.nupdGapX.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nupdGapX.Location = New System.Drawing.Point(73, 155)
        Me.nupdGapX.Maximum = New Decimal(New Integer() {400, 0, 0, 0})
        Me.nupdGapX.Name = "nupdGapX"
        Me.nupdGapX.Size = New System.Drawing.Size(57, 23)
        Me.nupdGapX.TabIndex = 11
        Me.nupdGapX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nupdGapX.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'nupdOffsetY
        '
        Me.nupdOffsetY.DecimalPlaces = 2
        Me.nupdOffsetY.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nupdOffsetY.Location = New System.Drawing.Point(73, 70)
        Me.nupdOffsetY.Maximum = New Decimal(New Integer() {400, 0, 0, 0})
        Me.nupdOffsetY.Name = "nupdOffsetY"
        Me.nupdOffsetY.Size = New System.Drawing.Size(57, 23)
        Me.nupdOffsetY.TabIndex = 5
        Me.nupdOffsetY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nupdOffsetX
        '
        Me.nupdOffsetX.DecimalPlaces = 2
        Me.nupdOffsetX.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nupdOffsetX.Location = New System.Drawing.Point(73, 41)
        Me.nupdOffsetX.Maximum = New Decimal(New Integer() {400, 0, 0, 0})
        Me.nupdOffsetX.Minimum = New Decimal(New Integer() {50, 0, 0, -2147483648})
        Me.nupdOffsetX.Name = "nupdOffsetX"
        Me.nupdOffsetX.Size = New System.Drawing.Size(57, 23)
        Me.nupdOffsetX.TabIndex = 3
        Me.nupdOffsetX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nupdLineWidth
        '
        Me.nupdLineWidth.DecimalPlaces = 2
        Me.nupdLineWidth.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nupdLineWidth.Location = New System.Drawing.Point(73, 12)
        Me.nupdLineWidth.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nupdLineWidth.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nupdLineWidth.Name = "nupdLineWidth"
        Me.nupdLineWidth.Size = New System.Drawing.Size(57, 23)
        Me.nupdLineWidth.TabIndex = 1
        Me.nupdLineWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nupdLineWidth.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(143, 107)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(59, 15)
        Me.Label7.TabIndex = 22
        Me.Label7.Text = "Line color"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(5, 215)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(41, 15)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Rotate"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(5, 186)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(38, 15)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Gap Y"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(5, 157)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(38, 15)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Gap X"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(5, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(49, 15)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Offset Y"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(5, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(49, 15)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Offset X"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(5, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Line width"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(145, 14)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(39, 15)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "Width"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(145, 45)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(43, 15)
        Me.Label9.TabIndex = 20
        Me.Label9.Text = "Height"
        '
        'nupdRad1
        '
        Me.nupdRad1.DecimalPlaces = 2
        Me.nupdRad1.Location = New System.Drawing.Point(199, 12)
        Me.nupdRad1.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.nupdRad1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nupdRad1.Name = "nupdRad1"
        Me.nupdRad1.Size = New System.Drawing.Size(57, 23)
        Me.nupdRad1.TabIndex = 19
        Me.nupdRad1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nupdRad1.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'nupdRad2
        '
        Me.nupdRad2.DecimalPlaces = 2
        Me.nupdRad2.Location = New System.Drawing.Point(199, 41)
        Me.nupdRad2.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.nupdRad2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nupdRad2.Name = "nupdRad2"
        Me.nupdRad2.Size = New System.Drawing.Size(57, 23)
        Me.nupdRad2.TabIndex = 21
        Me.nupdRad2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nupdRad2.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(143, 158)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(52, 15)
        Me.Label10.TabIndex = 24
        Me.Label10.Text = "Fill color"
        '
        'butFillColor
        '
        Me.butFillColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.butFillColor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butFillColor.Location = New System.Drawing.Point(143, 176)
        Me.butFillColor.Name = "butFillColor"
        Me.butFillColor.Size = New System.Drawing.Size(111, 25)
        Me.butFillColor.TabIndex = 25
        Me.butFillColor.UseVisualStyleBackColor = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(5, 101)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(64, 15)
        Me.Label11.TabIndex = 6
        Me.Label11.Text = "Alt OffsetX"
        '
        'nupdAltOffsetX
        '
        Me.nupdAltOffsetX.DecimalPlaces = 2
        Me.nupdAltOffsetX.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nupdAltOffsetX.Location = New System.Drawing.Point(73, 99)
        Me.nupdAltOffsetX.Maximum = New Decimal(New Integer() {400, 0, 0, 0})
        Me.nupdAltOffsetX.Minimum = New Decimal(New Integer() {50, 0, 0, -2147483648})
        Me.nupdAltOffsetX.Name = "nupdAltOffsetX"
        Me.nupdAltOffsetX.Size = New System.Drawing.Size(57, 23)
        Me.nupdAltOffsetX.TabIndex = 7
        Me.nupdAltOffsetX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label12.Location = New System.Drawing.Point(5, 128)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(64, 15)
        Me.Label12.TabIndex = 8
        Me.Label12.Text = "Alt OffsetY"
        '
        'nupdAltOffsetY
        '
        Me.nupdAltOffsetY.DecimalPlaces = 2
        Me.nupdAltOffsetY.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nupdAltOffsetY.Location = New System.Drawing.Point(73, 126)
        Me.nupdAltOffsetY.Maximum = New Decimal(New Integer() {400, 0, 0, 0})
        Me.nupdAltOffsetY.Name = "nupdAltOffsetY"
        Me.nupdAltOffsetY.Size = New System.Drawing.Size(57, 23)
        Me.nupdAltOffsetY.TabIndex = 9
        Me.nupdAltOffsetY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chkRandom
        '
        Me.chkRandom.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkRandom.Location = New System.Drawing.Point(142, 213)
        Me.chkRandom.Name = "chkRandom"
        Me.chkRandom.Size = New System.Drawing.Size(62, 24)
        Me.chkRandom.TabIndex = 16
        Me.chkRandom.Text = "Random"
        Me.chkRandom.UseVisualStyleBackColor = True
        '
        'butGenRandom
        '
        Me.butGenRandom.Location = New System.Drawing.Point(143, 242)
        Me.butGenRandom.Name = "butGenRandom"
        Me.butGenRandom.Size = New System.Drawing.Size(61, 23)
        Me.butGenRandom.TabIndex = 17
        Me.butGenRandom.Text = "Seed"
        Me.butGenRandom.UseVisualStyleBackColor = True
        Me.butGenRandom.Visible = False
        '
        'nupdScale
        '
        Me.nupdScale.DecimalPlaces = 2
        Me.nupdScale.Location = New System.Drawing.Point(199, 72)
        Me.nupdScale.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.nupdScale.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nupdScale.Name = "nupdScale"
        Me.nupdScale.Size = New System.Drawing.Size(57, 23)
        Me.nupdScale.TabIndex = 27
        Me.nupdScale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nupdScale.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label13.Location = New System.Drawing.Point(145, 76)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(34, 15)
        Me.Label13.TabIndex = 26
        Me.Label13.Text = "Scale"
        '
        'CircleParameters
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.nupdScale)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.chkRandom)
        Me.Controls.Add(Me.butGenRandom)
        Me.Controls.Add(Me.butFillColor)
        Me.Controls.Add(Me.butLineColor)
        Me.Controls.Add(Me.nupdAngle)
        Me.Controls.Add(Me.nupdGapY)
        Me.Controls.Add(Me.nupdGapX)
        Me.Controls.Add(Me.nupdAltOffsetY)
        Me.Controls.Add(Me.nupdAltOffsetX)
        Me.Controls.Add(Me.nupdOffsetY)
        Me.Controls.Add(Me.nupdOffsetX)
        Me.Controls.Add(Me.nupdRad2)
        Me.Controls.Add(Me.nupdRad1)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.nupdLineWidth)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label1)
        Me.Name = "CircleParameters"
        Me.Size = New System.Drawing.Size(286, 354)
        CType(Me.nupdAngle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdGapY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdGapX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdOffsetY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdOffsetX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdLineWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdRad1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdRad2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdAltOffsetX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdAltOffsetY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdScale, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents butLineColor As Button
    Friend WithEvents nupdAngle As MyNupd
    Friend WithEvents nupdGapY As MyNupd
    Friend WithEvents nupdGapX As MyNupd
    Friend WithEvents nupdOffsetY As MyNupd
    Friend WithEvents nupdOffsetX As MyNupd
    Friend WithEvents nupdLineWidth As MyNupd
    Friend WithEvents Label7 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents nupdRad1 As MyNupd
    Friend WithEvents nupdRad2 As MyNupd
    Friend WithEvents Label10 As Label
    Friend WithEvents butFillColor As Button
    Friend WithEvents Label11 As Label
    Friend WithEvents nupdAltOffsetX As MyNupd
    Friend WithEvents Label12 As Label
    Friend WithEvents nupdAltOffsetY As MyNupd
    Friend WithEvents chkRandom As CheckBox
    Friend WithEvents butGenRandom As Button
    Friend WithEvents nupdScale As MyNupd
    Friend WithEvents Label13 As Label
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LineParameters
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.nupdLineWidth = New SolroRa.Applications.MyNupd()
        Me.nupdOffsetX = New SolroRa.Applications.MyNupd()
        Me.nupdOffsetY = New SolroRa.Applications.MyNupd()
        Me.nupdGapY = New SolroRa.Applications.MyNupd()
        Me.nupdAngle = New SolroRa.Applications.MyNupd()
        Me.butLineColor = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.butGenRandom = New System.Windows.Forms.Button()
        Me.chkRandom = New System.Windows.Forms.CheckBox()
        Me.nupdScale = New SolroRa.Applications.MyNupd()
        Me.Label13 = New System.Windows.Forms.Label()
        CType(Me.nupdLineWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupdOffsetX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupdOffsetY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupdGapY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupdAngle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupdScale, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(8, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Line width"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(8, 38)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(49, 15)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Offset X"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(8, 65)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(49, 15)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Offset Y"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(8, 94)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(38, 15)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Gap Y"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(8, 123)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(41, 15)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Rotate"
        '
        'nupdLineWidth
        '
        Me.nupdLineWidth.DecimalPlaces = 2
        Me.nupdLineWidth.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nupdLineWidth.Location = New System.Drawing.Point(76, 5)
        Me.nupdLineWidth.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nupdLineWidth.Name = "nupdLineWidth"
        Me.nupdLineWidth.Size = New System.Drawing.Size(57, 23)
        Me.nupdLineWidth.TabIndex = 1
        Me.nupdLineWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nupdLineWidth.Value = New Decimal(New Integer() {12, 0, 0, 65536})
        '
        'nupdOffsetX
        '
        Me.nupdOffsetX.DecimalPlaces = 2
        Me.nupdOffsetX.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nupdOffsetX.Location = New System.Drawing.Point(76, 34)
        Me.nupdOffsetX.Maximum = New Decimal(New Integer() {400, 0, 0, 0})
        Me.nupdOffsetX.Name = "nupdOffsetX"
        Me.nupdOffsetX.Size = New System.Drawing.Size(57, 23)
        Me.nupdOffsetX.TabIndex = 3
        Me.nupdOffsetX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nupdOffsetY
        '
        Me.nupdOffsetY.DecimalPlaces = 2
        Me.nupdOffsetY.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nupdOffsetY.Location = New System.Drawing.Point(76, 63)
        Me.nupdOffsetY.Maximum = New Decimal(New Integer() {400, 0, 0, 0})
        Me.nupdOffsetY.Name = "nupdOffsetY"
        Me.nupdOffsetY.Size = New System.Drawing.Size(57, 23)
        Me.nupdOffsetY.TabIndex = 5
        Me.nupdOffsetY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nupdGapY
        '
        Me.nupdGapY.DecimalPlaces = 2
        Me.nupdGapY.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nupdGapY.Location = New System.Drawing.Point(76, 92)
        Me.nupdGapY.Maximum = New Decimal(New Integer() {400, 0, 0, 0})
        Me.nupdGapY.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nupdGapY.Name = "nupdGapY"
        Me.nupdGapY.Size = New System.Drawing.Size(57, 23)
        Me.nupdGapY.TabIndex = 7
        Me.nupdGapY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nupdGapY.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        '
        'nupdAngle
        '
        Me.nupdAngle.DecimalPlaces = 2
        Me.nupdAngle.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nupdAngle.Location = New System.Drawing.Point(76, 121)
        Me.nupdAngle.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.nupdAngle.Minimum = New Decimal(New Integer() {180, 0, 0, -2147483648})
        Me.nupdAngle.Name = "nupdAngle"
        Me.nupdAngle.Size = New System.Drawing.Size(57, 23)
        Me.nupdAngle.TabIndex = 9
        Me.nupdAngle.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'butLineColor
        '
        Me.butLineColor.BackColor = System.Drawing.Color.Blue
        Me.butLineColor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butLineColor.Location = New System.Drawing.Point(6, 203)
        Me.butLineColor.Name = "butLineColor"
        Me.butLineColor.Size = New System.Drawing.Size(127, 25)
        Me.butLineColor.TabIndex = 13
        Me.butLineColor.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(8, 185)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(59, 15)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Line color"
        '
        'butGenRandom
        '
        Me.butGenRandom.Location = New System.Drawing.Point(139, 205)
        Me.butGenRandom.Name = "butGenRandom"
        Me.butGenRandom.Size = New System.Drawing.Size(61, 23)
        Me.butGenRandom.TabIndex = 11
        Me.butGenRandom.Text = "Seed"
        Me.butGenRandom.UseVisualStyleBackColor = True
        Me.butGenRandom.Visible = False
        '
        'chkRandom
        '
        Me.chkRandom.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkRandom.Location = New System.Drawing.Point(138, 176)
        Me.chkRandom.Name = "chkRandom"
        Me.chkRandom.Size = New System.Drawing.Size(62, 24)
        Me.chkRandom.TabIndex = 10
        Me.chkRandom.Text = "Random"
        Me.chkRandom.UseVisualStyleBackColor = True
        '
        'nupdScale
        '
        Me.nupdScale.DecimalPlaces = 2
        Me.nupdScale.Location = New System.Drawing.Point(76, 150)
        Me.nupdScale.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.nupdScale.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nupdScale.Name = "nupdScale"
        Me.nupdScale.Size = New System.Drawing.Size(57, 23)
        Me.nupdScale.TabIndex = 29
        Me.nupdScale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nupdScale.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label13.Location = New System.Drawing.Point(8, 152)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(34, 15)
        Me.Label13.TabIndex = 28
        Me.Label13.Text = "Scale"
        '
        'LineParameters
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.nupdScale)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.chkRandom)
        Me.Controls.Add(Me.butGenRandom)
        Me.Controls.Add(Me.butLineColor)
        Me.Controls.Add(Me.nupdAngle)
        Me.Controls.Add(Me.nupdGapY)
        Me.Controls.Add(Me.nupdOffsetY)
        Me.Controls.Add(Me.nupdOffsetX)
        Me.Controls.Add(Me.nupdLineWidth)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Name = "LineParameters"
        Me.Size = New System.Drawing.Size(203, 285)
        CType(Me.nupdLineWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdOffsetX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdOffsetY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdGapY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdAngle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdScale, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents nupdLineWidth As SolroRa.Applications.MyNupd
    Friend WithEvents nupdOffsetX As SolroRa.Applications.MyNupd
    Friend WithEvents nupdOffsetY As SolroRa.Applications.MyNupd
    Friend WithEvents nupdGapY As SolroRa.Applications.MyNupd
    Friend WithEvents nupdAngle As SolroRa.Applications.MyNupd
    Friend WithEvents butLineColor As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents butGenRandom As System.Windows.Forms.Button
    Friend WithEvents chkRandom As System.Windows.Forms.CheckBox
    Friend WithEvents nupdScale As SolroRa.Applications.MyNupd
    Friend WithEvents Label13 As System.Windows.Forms.Label

End Class

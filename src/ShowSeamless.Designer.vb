<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ShowSeamless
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ShowSeamless))
        Me.pnlLeft = New System.Windows.Forms.Panel()
        Me.plnMainContainer = New System.Windows.Forms.Panel()
        Me.tCanvas = New SolroRa.Applications.SeamlessTarget()
        Me.pnlLeftTop = New System.Windows.Forms.Panel()
        Me.butSaveLarger = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboZoomTarget = New System.Windows.Forms.ComboBox()
        Me.pnlRight = New System.Windows.Forms.Panel()
        Me.pnlAdjustmentContainer = New System.Windows.Forms.Panel()
        Me.SeamLimier1 = New SolroRa.Applications.SeamLimier()
        Me.pnlRightTop = New System.Windows.Forms.Panel()
        Me.butOpenimage = New System.Windows.Forms.Button()
        Me.butReloadImage = New System.Windows.Forms.Button()
        Me.butSave = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboZoomSource = New System.Windows.Forms.ComboBox()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.pnlLeft.SuspendLayout()
        Me.plnMainContainer.SuspendLayout()
        Me.pnlLeftTop.SuspendLayout()
        Me.pnlRight.SuspendLayout()
        Me.pnlAdjustmentContainer.SuspendLayout()
        Me.pnlRightTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlLeft
        '
        Me.pnlLeft.Controls.Add(Me.plnMainContainer)
        Me.pnlLeft.Controls.Add(Me.pnlLeftTop)
        Me.pnlLeft.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlLeft.Location = New System.Drawing.Point(0, 0)
        Me.pnlLeft.Name = "pnlLeft"
        Me.pnlLeft.Size = New System.Drawing.Size(625, 607)
        Me.pnlLeft.TabIndex = 0
        '
        'plnMainContainer
        '
        Me.plnMainContainer.AutoScroll = True
        Me.plnMainContainer.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.plnMainContainer.Controls.Add(Me.tCanvas)
        Me.plnMainContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.plnMainContainer.Location = New System.Drawing.Point(0, 41)
        Me.plnMainContainer.Name = "plnMainContainer"
        Me.plnMainContainer.Size = New System.Drawing.Size(625, 566)
        Me.plnMainContainer.TabIndex = 1
        '
        'tCanvas
        '
        Me.tCanvas.BackColor = System.Drawing.Color.White
        Me.tCanvas.Location = New System.Drawing.Point(60, 87)
        Me.tCanvas.Name = "tCanvas"
        Me.tCanvas.Size = New System.Drawing.Size(527, 382)
        Me.tCanvas.TabIndex = 0
        '
        'pnlLeftTop
        '
        Me.pnlLeftTop.Controls.Add(Me.butSaveLarger)
        Me.pnlLeftTop.Controls.Add(Me.Label1)
        Me.pnlLeftTop.Controls.Add(Me.cboZoomTarget)
        Me.pnlLeftTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlLeftTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlLeftTop.Name = "pnlLeftTop"
        Me.pnlLeftTop.Size = New System.Drawing.Size(625, 41)
        Me.pnlLeftTop.TabIndex = 0
        '
        'butSaveLarger
        '
        Me.butSaveLarger.Image = My.Resources.Resources.save
        Me.butSaveLarger.Location = New System.Drawing.Point(549, 7)
        Me.butSaveLarger.Name = "butSaveLarger"
        Me.butSaveLarger.Size = New System.Drawing.Size(38, 31)
        Me.butSaveLarger.TabIndex = 3
        Me.butSaveLarger.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(45, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 15)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Zoom tiles"
        '
        'cboZoomTarget
        '
        Me.cboZoomTarget.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboZoomTarget.FormattingEnabled = True
        Me.cboZoomTarget.Items.AddRange(New Object() {"10", "20", "25", "50", "75", "100"})
        Me.cboZoomTarget.Location = New System.Drawing.Point(174, 12)
        Me.cboZoomTarget.Name = "cboZoomTarget"
        Me.cboZoomTarget.Size = New System.Drawing.Size(121, 23)
        Me.cboZoomTarget.TabIndex = 0
        '
        'pnlRight
        '
        Me.pnlRight.Controls.Add(Me.pnlAdjustmentContainer)
        Me.pnlRight.Controls.Add(Me.pnlRightTop)
        Me.pnlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlRight.Location = New System.Drawing.Point(628, 0)
        Me.pnlRight.Name = "pnlRight"
        Me.pnlRight.Size = New System.Drawing.Size(473, 607)
        Me.pnlRight.TabIndex = 0
        '
        'pnlAdjustmentContainer
        '
        Me.pnlAdjustmentContainer.AutoScroll = True
        Me.pnlAdjustmentContainer.BackColor = System.Drawing.SystemColors.ControlDark
        Me.pnlAdjustmentContainer.Controls.Add(Me.SeamLimier1)
        Me.pnlAdjustmentContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlAdjustmentContainer.Location = New System.Drawing.Point(0, 41)
        Me.pnlAdjustmentContainer.Name = "pnlAdjustmentContainer"
        Me.pnlAdjustmentContainer.Size = New System.Drawing.Size(473, 566)
        Me.pnlAdjustmentContainer.TabIndex = 2
        '
        'SeamLimier1
        '
        Me.SeamLimier1.BackColor = System.Drawing.Color.White
        Me.SeamLimier1.Location = New System.Drawing.Point(42, 112)
        Me.SeamLimier1.Name = "SeamLimier1"
        Me.SeamLimier1.Size = New System.Drawing.Size(342, 310)
        Me.SeamLimier1.TabIndex = 0
        Me.SeamLimier1.Text = "SeamLimier1"
        '
        'pnlRightTop
        '
        Me.pnlRightTop.Controls.Add(Me.butOpenimage)
        Me.pnlRightTop.Controls.Add(Me.butReloadImage)
        Me.pnlRightTop.Controls.Add(Me.butSave)
        Me.pnlRightTop.Controls.Add(Me.Label2)
        Me.pnlRightTop.Controls.Add(Me.cboZoomSource)
        Me.pnlRightTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlRightTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlRightTop.Name = "pnlRightTop"
        Me.pnlRightTop.Size = New System.Drawing.Size(473, 41)
        Me.pnlRightTop.TabIndex = 1
        '
        'butOpenimage
        '
        Me.butOpenimage.Image = My.Resources.Resources.openimage1
        Me.butOpenimage.Location = New System.Drawing.Point(294, 7)
        Me.butOpenimage.Name = "butOpenimage"
        Me.butOpenimage.Size = New System.Drawing.Size(38, 31)
        Me.butOpenimage.TabIndex = 2
        Me.butOpenimage.UseVisualStyleBackColor = True
        '
        'butReloadImage
        '
        Me.butReloadImage.Image = My.Resources.Resources.refresh
        Me.butReloadImage.Location = New System.Drawing.Point(338, 7)
        Me.butReloadImage.Name = "butReloadImage"
        Me.butReloadImage.Size = New System.Drawing.Size(38, 31)
        Me.butReloadImage.TabIndex = 2
        Me.butReloadImage.UseVisualStyleBackColor = True
        '
        'butSave
        '
        Me.butSave.Image = My.Resources.Resources.save
        Me.butSave.Location = New System.Drawing.Point(382, 7)
        Me.butSave.Name = "butSave"
        Me.butSave.Size = New System.Drawing.Size(38, 31)
        Me.butSave.TabIndex = 2
        Me.butSave.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(82, 15)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Zoom original"
        '
        'cboZoomSource
        '
        Me.cboZoomSource.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboZoomSource.FormattingEnabled = True
        Me.cboZoomSource.Items.AddRange(New Object() {"10", "20", "25", "50", "75", "100"})
        Me.cboZoomSource.Location = New System.Drawing.Point(94, 12)
        Me.cboZoomSource.Name = "cboZoomSource"
        Me.cboZoomSource.Size = New System.Drawing.Size(121, 23)
        Me.cboZoomSource.TabIndex = 0
        '
        'Splitter1
        '
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Splitter1.Location = New System.Drawing.Point(625, 0)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(3, 607)
        Me.Splitter1.TabIndex = 3
        Me.Splitter1.TabStop = False
        '
        'ShowSeamless
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1101, 607)
        Me.Controls.Add(Me.pnlLeft)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.pnlRight)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ShowSeamless"
        Me.Text = "Seamless editor"
        Me.pnlLeft.ResumeLayout(False)
        Me.plnMainContainer.ResumeLayout(False)
        Me.pnlLeftTop.ResumeLayout(False)
        Me.pnlLeftTop.PerformLayout()
        Me.pnlRight.ResumeLayout(False)
        Me.pnlAdjustmentContainer.ResumeLayout(False)
        Me.pnlRightTop.ResumeLayout(False)
        Me.pnlRightTop.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents pnlLeft As Panel
    Friend WithEvents pnlLeftTop As Panel
    Friend WithEvents pnlRight As Panel
    Friend WithEvents pnlRightTop As Panel
    Friend WithEvents plnMainContainer As Panel
    Friend WithEvents pnlAdjustmentContainer As Panel
    Friend WithEvents tCanvas As SeamlessTarget
    Friend WithEvents cboZoomTarget As ComboBox
    Friend WithEvents cboZoomSource As ComboBox
    Friend WithEvents SeamLimier1 As SeamLimier
    Friend WithEvents Splitter1 As Splitter
    Friend WithEvents Label1 As Label
    Friend WithEvents butSave As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents butReloadImage As Button
    Friend WithEvents butSaveLarger As Button
    Friend WithEvents butOpenimage As Button
End Class

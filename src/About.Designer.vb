<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class About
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
        lblProduct = New Label()
        lblVersion = New Label()
        lblCopyright = New Label()
        lblDescription = New Label()
        butOK = New Button()
        SuspendLayout()
        ' 
        ' lblProduct
        ' 
        lblProduct.AutoSize = True
        lblProduct.Font = New Font("Segoe UI", 14.25F, FontStyle.Bold)
        lblProduct.Location = New Point(18, 15)
        lblProduct.Name = "lblProduct"
        lblProduct.TabIndex = 0
        ' 
        ' lblVersion
        ' 
        lblVersion.AutoSize = True
        lblVersion.Location = New Point(20, 50)
        lblVersion.Name = "lblVersion"
        lblVersion.TabIndex = 1
        ' 
        ' lblCopyright
        ' 
        lblCopyright.AutoSize = True
        lblCopyright.Location = New Point(20, 72)
        lblCopyright.Name = "lblCopyright"
        lblCopyright.TabIndex = 2
        ' 
        ' lblDescription
        ' 
        lblDescription.Location = New Point(20, 98)
        lblDescription.Name = "lblDescription"
        lblDescription.Size = New Size(320, 50)
        lblDescription.TabIndex = 3
        ' 
        ' butOK
        ' 
        butOK.DialogResult = DialogResult.OK
        butOK.Location = New Point(254, 156)
        butOK.Name = "butOK"
        butOK.Size = New Size(86, 35)
        butOK.TabIndex = 4
        butOK.Text = "O&K"
        butOK.UseVisualStyleBackColor = True
        ' 
        ' About
        ' 
        AcceptButton = butOK
        AutoScaleDimensions = New SizeF(7F, 15F)
        AutoScaleMode = AutoScaleMode.Font
        ClientSize = New Size(360, 205)
        Controls.Add(butOK)
        Controls.Add(lblDescription)
        Controls.Add(lblCopyright)
        Controls.Add(lblVersion)
        Controls.Add(lblProduct)
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        Name = "About"
        ShowIcon = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterParent
        Text = "About"
        ResumeLayout(False)
        PerformLayout()
    End Sub

    Friend WithEvents lblProduct As Label
    Friend WithEvents lblVersion As Label
    Friend WithEvents lblCopyright As Label
    Friend WithEvents lblDescription As Label
    Friend WithEvents butOK As Button
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PatternSize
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
        cboSize = New ComboBox()
        Label1 = New Label()
        butCancel = New Button()
        butOK = New Button()
        Label2 = New Label()
        SuspendLayout()
        ' 
        ' cboSize
        ' 
        cboSize.DropDownStyle = ComboBoxStyle.DropDownList
        cboSize.FormattingEnabled = True
        cboSize.Location = New Point(108, 21)
        cboSize.Name = "cboSize"
        cboSize.Size = New Size(141, 23)
        cboSize.TabIndex = 1
        ' 
        ' Label1
        ' 
        Label1.AutoSize = True
        Label1.Location = New Point(18, 24)
        Label1.Name = "Label1"
        Label1.Size = New Size(67, 15)
        Label1.TabIndex = 2
        Label1.Text = "&Pattern size"
        ' 
        ' butCancel
        ' 
        butCancel.Location = New Point(156, 76)
        butCancel.Name = "butCancel"
        butCancel.Size = New Size(93, 35)
        butCancel.TabIndex = 4
        butCancel.Text = "&Cancel"
        butCancel.UseVisualStyleBackColor = True
        ' 
        ' butOK
        ' 
        butOK.Location = New Point(64, 76)
        butOK.Name = "butOK"
        butOK.Size = New Size(86, 35)
        butOK.TabIndex = 5
        butOK.Text = "O&K"
        butOK.UseVisualStyleBackColor = True
        ' 
        ' Label2
        ' 
        Label2.BackColor = Color.FromArgb(CByte(255), CByte(255), CByte(192))
        Label2.BorderStyle = BorderStyle.FixedSingle
        Label2.Location = New Point(13, 55)
        Label2.Name = "Label2"
        Label2.Size = New Size(236, 18)
        Label2.TabIndex = 6
        Label2.Text = "Get a full license to enable sizes upto 2K"
        Label2.TextAlign = ContentAlignment.MiddleCenter
        ' 
        ' PatternSize
        ' 
        AutoScaleDimensions = New SizeF(7F, 15F)
        AutoScaleMode = AutoScaleMode.Font
        ClientSize = New Size(276, 123)
        Controls.Add(Label2)
        Controls.Add(butCancel)
        Controls.Add(butOK)
        Controls.Add(Label1)
        Controls.Add(cboSize)
        FormBorderStyle = FormBorderStyle.FixedToolWindow
        Name = "PatternSize"
        ShowIcon = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterScreen
        Text = "PatternSize"
        ResumeLayout(False)
        PerformLayout()
    End Sub

    Friend WithEvents cboSize As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents butCancel As Button
    Friend WithEvents butOK As Button
    Friend WithEvents Label2 As Label
End Class

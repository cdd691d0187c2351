<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SelectShape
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
        Label1 = New Label()
        ComboBox1 = New ComboBox()
        Label2 = New Label()
        TextBox1 = New TextBox()
        butImage = New Button()
        picImage = New PictureBox()
        butOK = New Button()
        butCancel = New Button()
        CType(picImage, ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' Label1
        ' 
        Label1.AutoSize = True
        Label1.Location = New Point(18, 24)
        Label1.Name = "Label1"
        Label1.TabIndex = 0
        Label1.Text = "&Shape"
        ' 
        ' ComboBox1
        ' 
        ComboBox1.DropDownStyle = ComboBoxStyle.DropDownList
        ComboBox1.FormattingEnabled = True
        ComboBox1.Items.AddRange(New Object() {"Line", "Line segment", "Circle", "Arc", "Rectangle", "Triangle", "Image"})
        ComboBox1.Location = New Point(90, 21)
        ComboBox1.Name = "ComboBox1"
        ComboBox1.Size = New Size(180, 23)
        ComboBox1.TabIndex = 1
        ' 
        ' Label2
        ' 
        Label2.AutoSize = True
        Label2.Location = New Point(18, 59)
        Label2.Name = "Label2"
        Label2.TabIndex = 2
        Label2.Text = "&Name"
        ' 
        ' TextBox1
        ' 
        TextBox1.Location = New Point(90, 56)
        TextBox1.Name = "TextBox1"
        TextBox1.Size = New Size(180, 23)
        TextBox1.TabIndex = 3
        ' 
        ' butImage
        ' 
        butImage.Location = New Point(90, 91)
        butImage.Name = "butImage"
        butImage.Size = New Size(180, 30)
        butImage.TabIndex = 4
        butImage.Text = "&Picture..."
        butImage.UseVisualStyleBackColor = True
        butImage.Visible = False
        ' 
        ' picImage
        ' 
        picImage.BorderStyle = BorderStyle.FixedSingle
        picImage.Location = New Point(90, 127)
        picImage.Name = "picImage"
        picImage.Size = New Size(180, 120)
        picImage.SizeMode = PictureBoxSizeMode.Zoom
        picImage.TabIndex = 5
        picImage.TabStop = False
        picImage.Visible = False
        ' 
        ' butOK
        ' 
        butOK.Location = New Point(90, 258)
        butOK.Name = "butOK"
        butOK.Size = New Size(86, 35)
        butOK.TabIndex = 6
        butOK.Text = "O&K"
        butOK.UseVisualStyleBackColor = True
        ' 
        ' butCancel
        ' 
        butCancel.DialogResult = DialogResult.Cancel
        butCancel.Location = New Point(182, 258)
        butCancel.Name = "butCancel"
        butCancel.Size = New Size(88, 35)
        butCancel.TabIndex = 7
        butCancel.Text = "&Cancel"
        butCancel.UseVisualStyleBackColor = True
        ' 
        ' SelectShape
        ' 
        AcceptButton = butOK
        AutoScaleDimensions = New SizeF(7F, 15F)
        AutoScaleMode = AutoScaleMode.Font
        CancelButton = butCancel
        ClientSize = New Size(292, 308)
        Controls.Add(butCancel)
        Controls.Add(butOK)
        Controls.Add(picImage)
        Controls.Add(butImage)
        Controls.Add(TextBox1)
        Controls.Add(Label2)
        Controls.Add(ComboBox1)
        Controls.Add(Label1)
        FormBorderStyle = FormBorderStyle.FixedToolWindow
        Name = "SelectShape"
        ShowIcon = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterParent
        Text = "Add a layer"
        CType(picImage, ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
        PerformLayout()
    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents butImage As Button
    Friend WithEvents picImage As PictureBox
    Friend WithEvents butOK As Button
    Friend WithEvents butCancel As Button
End Class

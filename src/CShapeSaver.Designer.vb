<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CShapeSaver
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
        TextBox1 = New TextBox()
        lstCustShapes = New ListBox()
        picCShape = New PictureBox()
        Label1 = New Label()
        Label2 = New Label()
        Label3 = New Label()
        butOK = New Button()
        butCancel = New Button()
        CType(picCShape, ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' TextBox1
        ' 
        TextBox1.Font = New Font("Microsoft Sans Serif", 9.75F, FontStyle.Regular, GraphicsUnit.Point)
        TextBox1.Location = New Point(246, 249)
        TextBox1.Margin = New Padding(4, 3, 4, 3)
        TextBox1.Name = "TextBox1"
        TextBox1.Size = New Size(196, 22)
        TextBox1.TabIndex = 4
        ' 
        ' lstCustShapes
        ' 
        lstCustShapes.Font = New Font("Microsoft Sans Serif", 9.75F, FontStyle.Regular, GraphicsUnit.Point)
        lstCustShapes.FormattingEnabled = True
        lstCustShapes.ItemHeight = 16
        lstCustShapes.Location = New Point(14, 39)
        lstCustShapes.Margin = New Padding(4, 3, 4, 3)
        lstCustShapes.Name = "lstCustShapes"
        lstCustShapes.Size = New Size(224, 276)
        lstCustShapes.TabIndex = 1
        ' 
        ' picCShape
        ' 
        picCShape.Location = New Point(246, 39)
        picCShape.Margin = New Padding(4, 3, 4, 3)
        picCShape.Name = "picCShape"
        picCShape.Size = New Size(197, 185)
        picCShape.SizeMode = PictureBoxSizeMode.Zoom
        picCShape.TabIndex = 2
        picCShape.TabStop = False
        ' 
        ' Label1
        ' 
        Label1.AutoSize = True
        Label1.Font = New Font("Microsoft Sans Serif", 9.75F, FontStyle.Regular, GraphicsUnit.Point)
        Label1.Location = New Point(246, 227)
        Label1.Margin = New Padding(4, 0, 4, 0)
        Label1.Name = "Label1"
        Label1.Size = New Size(66, 16)
        Label1.TabIndex = 3
        Label1.Text = "File name"
        ' 
        ' Label2
        ' 
        Label2.AutoSize = True
        Label2.Font = New Font("Microsoft Sans Serif", 9.75F, FontStyle.Regular, GraphicsUnit.Point)
        Label2.Location = New Point(14, 18)
        Label2.Margin = New Padding(4, 0, 4, 0)
        Label2.Name = "Label2"
        Label2.Size = New Size(85, 16)
        Label2.TabIndex = 0
        Label2.Text = "Existing Files"
        ' 
        ' Label3
        ' 
        Label3.AutoSize = True
        Label3.Font = New Font("Microsoft Sans Serif", 9.75F, FontStyle.Regular, GraphicsUnit.Point)
        Label3.Location = New Point(243, 21)
        Label3.Margin = New Padding(4, 0, 4, 0)
        Label3.Name = "Label3"
        Label3.Size = New Size(55, 16)
        Label3.TabIndex = 2
        Label3.Text = "Preview"
        ' 
        ' butOK
        ' 
        butOK.Font = New Font("Microsoft Sans Serif", 9.75F, FontStyle.Regular, GraphicsUnit.Point)
        butOK.Location = New Point(246, 287)
        butOK.Margin = New Padding(4, 3, 4, 3)
        butOK.Name = "butOK"
        butOK.Size = New Size(103, 42)
        butOK.TabIndex = 5
        butOK.Text = "O&K"
        butOK.UseVisualStyleBackColor = True
        ' 
        ' butCancel
        ' 
        butCancel.DialogResult = DialogResult.Cancel
        butCancel.Font = New Font("Microsoft Sans Serif", 9.75F, FontStyle.Regular, GraphicsUnit.Point)
        butCancel.Location = New Point(352, 287)
        butCancel.Margin = New Padding(4, 3, 4, 3)
        butCancel.Name = "butCancel"
        butCancel.Size = New Size(91, 42)
        butCancel.TabIndex = 6
        butCancel.Text = "&Cancel"
        butCancel.UseVisualStyleBackColor = True
        ' 
        ' CShapeSaver
        ' 
        AcceptButton = butOK
        AutoScaleDimensions = New SizeF(7F, 15F)
        AutoScaleMode = AutoScaleMode.Font
        CancelButton = butCancel
        ClientSize = New Size(454, 330)
        Controls.Add(butCancel)
        Controls.Add(butOK)
        Controls.Add(Label3)
        Controls.Add(Label2)
        Controls.Add(Label1)
        Controls.Add(picCShape)
        Controls.Add(lstCustShapes)
        Controls.Add(TextBox1)
        FormBorderStyle = FormBorderStyle.FixedToolWindow
        Margin = New Padding(4, 3, 4, 3)
        Name = "CShapeSaver"
        ShowIcon = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterScreen
        Text = "Save your shape as"
        CType(picCShape, ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
        PerformLayout()
    End Sub

    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents lstCustShapes As ListBox
    Friend WithEvents picCShape As PictureBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents butOK As Button
    Friend WithEvents butCancel As Button
End Class

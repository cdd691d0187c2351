<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Savetiled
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
        Label2 = New Label()
        lblTileSize = New Label()
        nupdCols = New NumericUpDown()
        nupdRows = New NumericUpDown()
        lblFinalSize = New Label()
        butCancel = New Button()
        butOK = New Button()
        CType(nupdCols, ComponentModel.ISupportInitialize).BeginInit()
        CType(nupdRows, ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' Label1
        ' 
        Label1.AutoSize = True
        Label1.Location = New Point(30, 62)
        Label1.Name = "Label1"
        Label1.Size = New Size(30, 15)
        Label1.TabIndex = 0
        Label1.Text = "Cols"
        ' 
        ' Label2
        ' 
        Label2.AutoSize = True
        Label2.Location = New Point(30, 91)
        Label2.Name = "Label2"
        Label2.Size = New Size(35, 15)
        Label2.TabIndex = 0
        Label2.Text = "Rows"
        ' 
        ' lblTileSize
        ' 
        lblTileSize.AutoSize = True
        lblTileSize.Location = New Point(30, 20)
        lblTileSize.Name = "lblTileSize"
        lblTileSize.Size = New Size(45, 15)
        lblTileSize.TabIndex = 0
        lblTileSize.Text = "TileSize"
        ' 
        ' nupdCols
        ' 
        nupdCols.Location = New Point(82, 60)
        nupdCols.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        nupdCols.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        nupdCols.Name = "nupdCols"
        nupdCols.Size = New Size(38, 23)
        nupdCols.TabIndex = 1
        nupdCols.TextAlign = HorizontalAlignment.Right
        nupdCols.Value = New Decimal(New Integer() {1, 0, 0, 0})
        ' 
        ' nupdRows
        ' 
        nupdRows.Location = New Point(82, 89)
        nupdRows.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        nupdRows.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        nupdRows.Name = "nupdRows"
        nupdRows.Size = New Size(38, 23)
        nupdRows.TabIndex = 1
        nupdRows.TextAlign = HorizontalAlignment.Right
        nupdRows.Value = New Decimal(New Integer() {1, 0, 0, 0})
        ' 
        ' lblFinalSize
        ' 
        lblFinalSize.AutoSize = True
        lblFinalSize.Location = New Point(30, 135)
        lblFinalSize.Name = "lblFinalSize"
        lblFinalSize.Size = New Size(45, 15)
        lblFinalSize.TabIndex = 0
        lblFinalSize.Text = "TileSize"
        ' 
        ' butCancel
        ' 
        butCancel.Location = New Point(118, 248)
        butCancel.Name = "butCancel"
        butCancel.Size = New Size(93, 35)
        butCancel.TabIndex = 7
        butCancel.Text = "&Cancel"
        butCancel.UseVisualStyleBackColor = True
        ' 
        ' butOK
        ' 
        butOK.Location = New Point(26, 248)
        butOK.Name = "butOK"
        butOK.Size = New Size(86, 35)
        butOK.TabIndex = 6
        butOK.Text = "O&K"
        butOK.UseVisualStyleBackColor = True
        ' 
        ' Savetiled
        ' 
        AutoScaleDimensions = New SizeF(7F, 15F)
        AutoScaleMode = AutoScaleMode.Font
        ClientSize = New Size(470, 295)
        Controls.Add(butCancel)
        Controls.Add(butOK)
        Controls.Add(nupdRows)
        Controls.Add(nupdCols)
        Controls.Add(Label2)
        Controls.Add(lblFinalSize)
        Controls.Add(lblTileSize)
        Controls.Add(Label1)
        FormBorderStyle = FormBorderStyle.FixedToolWindow
        Name = "Savetiled"
        ShowIcon = False
        ShowInTaskbar = False
        Text = "Savetiled"
        CType(nupdCols, ComponentModel.ISupportInitialize).EndInit()
        CType(nupdRows, ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
        PerformLayout()
    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents lblTileSize As Label
    Friend WithEvents nupdCols As NumericUpDown
    Friend WithEvents nupdRows As NumericUpDown
    Friend WithEvents lblFinalSize As Label
    Friend WithEvents butCancel As Button
    Friend WithEvents butOK As Button
End Class

' A dialog for choosing a .cshp file name in one folder, listing the .cshp names already there and
' previewing a matching PNG. The constructor fixes the folder, Load fills the list, and picking an
' entry previews its image and copies its name into the text box. OK builds the name, which the
' caller reads through FileName once the dialog returns OK.
Imports System.IO
Imports System.IO.Directory
Imports System.Drawing.Image

Friend Class CShapeSaver
    Private pth As String
    Private Sub butOK_Click(sender As Object, e As EventArgs) Handles butOK.Click
        If TextBox1.Text.Trim = "" Then Exit Sub
        ' List items are names without extension. The match ignores case, as Windows' file names do.
        If lstCustShapes.Items.Cast(Of String).Contains(TextBox1.Text.Trim, StringComparer.OrdinalIgnoreCase) Then
            If MsgBox("The file already exists, do you want to overwrite?", vbQuestion + vbYesNo) = MsgBoxResult.No Then Exit Sub
        End If
        ' Trimmed text gets the extension, so " Star " becomes "Star.cshp".
        _fileName = TextBox1.Text.Trim & ".cshp"
        If picCShape.Image IsNot Nothing Then picCShape.Image.Dispose()
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private _fileName As String = ""

    Public ReadOnly Property FileName As String
        Get
            ' Joins the chosen folder with the name set by OK, for example "C:\Shapes\Star.cshp".
            Return pth & "\" & _fileName
        End Get
    End Property

    ''' <summary>
    ''' path to save
    ''' </summary>
    ''' <param name="path"></param>
    Public Sub New(path As String)
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        If Not Exists(path) Then
            ' A missing folder falls back to My Documents, so later listing and saving still have
            ' a real directory.
            pth = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        Else
            pth = path
        End If
    End Sub

    Private Sub butCancel_Click(sender As Object, e As EventArgs) Handles butCancel.Click
        DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub CShapeSaver_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            Dim strArr As String() = GetFiles(pth, "*.cshp")
            For Each Str As String In strArr
                lstCustShapes.Items.Add(Path.GetFileNameWithoutExtension(Str))
            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub lstCustShapes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstCustShapes.SelectedIndexChanged
        Try
            If lstCustShapes.SelectedIndex = -1 Then Exit Sub
            If picCShape.Image IsNot Nothing Then picCShape.Image.Dispose()
            picCShape.Image = Nothing
            ' Images sit in a sibling folder of pth, so "C:\Shapes\Custom" with "Star" gives
            ' "C:\Shapes\Images\Star.png".
            Dim str As String = Path.GetDirectoryName(pth) & "\Images\" & lstCustShapes.SelectedItem & ".png"
            Dim img As Image = FromFile(LocalPath(str))
            ' FromFile keeps the file locked until disposed, so a clone is shown and the loaded
            ' image is released at once.
            picCShape.Image = img.Clone
            img.Dispose()
            TextBox1.Text = Path.GetFileNameWithoutExtension(str)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub
End Class

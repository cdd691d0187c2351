' Dialog that lists the .cshp files in a folder by name and previews a matching PNG when one is
' picked. On OK it exposes the chosen file's full path through FileNAme. The constructor must set
' the folder before Load fills the list, and a folder that does not exist is replaced by the
' user's Documents folder.
Imports System.IO

Friend Class CShapeOpener
    Private pth As String
    Private _fileName As String = ""
    Private Sub butOK_Click(sender As System.Object, e As System.EventArgs) Handles butOK.Click
        If lstCustShapes.SelectedIndex <> -1 Then

            ' Rebuilds the full path from the folder, the listed name and the extension that Load
            ' stripped off. FileNAme stays empty when the dialog is cancelled.
            _fileName = pth & "\" & lstCustShapes.SelectedItem & ".cshp"
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub
    ReadOnly Property FileNAme() As String
        Get
            Return _fileName
        End Get
    End Property
    Public Sub New(path As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        If Directory.Exists(path) = False Then
            pth = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            Return
        End If
        pth = path

    End Sub

    Private Sub butCancel_Click(sender As System.Object, e As System.EventArgs) Handles butCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub CShapeOpener_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try

            For Each fi As String In IO.Directory.GetFiles(pth, "*.cshp")
                lstCustShapes.Items.Add(Path.GetFileNameWithoutExtension(fi))

            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub lstCustShapes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstCustShapes.SelectedIndexChanged
        Try
            If lstCustShapes.SelectedIndex = -1 Then Return
            ' The old bitmap is disposed before it is replaced, so its resources are released.
            If picCShape.Image IsNot Nothing Then picCShape.Image.Dispose()
            picCShape.Image = Nothing
            ' Preview images sit under the parent of the shapes folder. For a folder
            ' ...\Shapes\Custom and the item Star, the preview is ...\Shapes\Images\Star.png.
            Dim imgpath As String = Path.GetDirectoryName(pth) & "\Images\" & lstCustShapes.SelectedItem & ".png"
            Dim b As New Bitmap(LocalPath(imgpath))
            picCShape.Image = b

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub
End Class

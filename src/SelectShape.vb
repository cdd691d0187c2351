''' <summary>
''' Asks for the kind of a new layer and its name, and for an image layer its picture. The list
''' order is the one MainForm reads: 0 Line, 1 Line segment, 2 Circle, 3 Arc, 4 Rectangle,
''' 5 Triangle, 6 Image.
''' </summary>
Public Class SelectShape
    Private maxSize As Size
    Private picture As Image

    Public Sub New(canvasSize As Size)
        ' This call is required by the designer.
        InitializeComponent()
        maxSize = canvasSize
        ComboBox1.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' The chosen picture, fitted into the canvas and 200 pixels.
    ''' </summary>
    Public Function GetImage() As Image
        Return picture
    End Function

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        butImage.Visible = ComboBox1.SelectedIndex = 6
        picImage.Visible = butImage.Visible
    End Sub

    Private Sub butImage_Click(sender As Object, e As EventArgs) Handles butImage.Click
        Dim o As New OpenFileDialog With {.Filter = "Pictures(*.png;*.jpg;*.bmp;*.gif)|*.png;*.jpg;*.jpeg;*.bmp;*.gif"}
        If o.ShowDialog = DialogResult.OK Then LoadPicture(o.FileName)
    End Sub

    ''' <summary>
    ''' A picture larger than the canvas, or than the 200 pixels that ImageParameters takes, is
    ''' scaled down to fit, keeping its proportions.
    ''' </summary>
    Friend Sub LoadPicture(fileName As String)
        Try
            Using img As Image = Image.FromFile(fileName)
                Dim f As Single = Math.Min(1, Math.Min(Math.Min(200, maxSize.Width) / img.Width, Math.Min(200, maxSize.Height) / img.Height))
                picture = New Bitmap(img, Math.Max(1, CInt(img.Width * f)), Math.Max(1, CInt(img.Height * f)))
            End Using
            picImage.Image = picture
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, Application.ProductName)
        End Try
    End Sub

    Private Sub butOK_Click(sender As Object, e As EventArgs) Handles butOK.Click
        ' A blank name, or an image layer without a picture, leaves the dialog open.
        If TextBox1.Text.Trim = "" Then Exit Sub
        If ComboBox1.SelectedIndex = 6 AndAlso picture Is Nothing Then Exit Sub
        DialogResult = DialogResult.OK
        Close()
    End Sub
End Class

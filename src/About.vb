''' <summary>
''' Help > About: the program's name, version, copyright and description from the assembly.
''' </summary>
Public Class About
    Private Sub About_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        With My.Application.Info
            Text = "About " & .ProductName
            lblProduct.Text = .ProductName
            lblVersion.Text = $"Version {.Version.Major}.{.Version.Minor}.{.Version.Build}"
            lblCopyright.Text = .Copyright
            lblDescription.Text = .Description
        End With
    End Sub
End Class

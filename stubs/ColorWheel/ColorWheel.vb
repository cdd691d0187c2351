' Stand-in for the maker's ColorWheel colour picker, which can't be had here. It keeps the members
' the program calls and hands the picking on to Windows Forms' ColorDialog.
Imports System.Drawing
Imports System.Windows.Forms

Namespace SolroRa.Controls
    Public Class ColorWheel
        Public Property Color As Color = Color.Black
        Public Property Location As Point
        Public Property Width As Integer = 400

        Public Function ShowDialog() As DialogResult
            Using cd As New ColorDialog With {.Color = Color, .FullOpen = True}
                Dim result = cd.ShowDialog()
                If result = DialogResult.OK Then Color = cd.Color
                Return result
            End Using
        End Function
    End Class
End Namespace

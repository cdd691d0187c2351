''' <summary>
''' The number box of the shape editors.
''' </summary>
Public Class MyNupd
    Inherits NumericUpDown
End Class

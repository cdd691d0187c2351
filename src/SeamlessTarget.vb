''' <summary>
''' Control that paints double-buffered and repaints fully on every resize.
''' </summary>
Public Class SeamlessTarget
    Inherits Control

    Public Sub New()
        SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        SetStyle(ControlStyles.ResizeRedraw, True)
    End Sub
End Class

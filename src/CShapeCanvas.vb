''' <summary>
''' Sets control styles so the control paints itself entirely during WM_PAINT, through a double
''' buffer.
''' </summary>
Class CShapeCanvas
    Inherits Control

    Public Sub New()
        SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        SetStyle(ControlStyles.UserPaint, True)

    End Sub



End Class

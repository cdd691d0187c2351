' Edits one IShape's drawing properties through a panel of controls. SetShape copies the shape's
' values into the controls while the initialize flag is set, so the change handlers skip writing
' them back. After that, each edit writes its new value to the shape and raises PropertyChanged
' with that shape. The color, checkbox and generate handlers use curLine without a null check, so
' SetShape must run before they fire.
Imports SolroRa.Controls

Public Class CircleParameters
    Private curLine As IShape
    Public Event PropertyChanged(sh As IShape)
    ''' <summary>
    ''' True only while SetShape fills the controls, so handlers ignore the change events that
    ''' loading raises.
    ''' </summary>
    Private initialize As Boolean

    Private Sub CircleParameters_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub

    Public Sub SetShape(s As IShape)
        curLine = s
        initialize = True
        With curLine
            butLineColor.BackColor = .LineColor
            ' Reads ActLineWidth but the handler writes LineWidth; the radius boxes likewise read
            ' ActWidth and ActHeight but write Width and Height.
            nupdLineWidth.Value = .ActLineWidth
            nupdOffsetX.Value = .OffsetX
            nupdOffsetY.Value = .OffsetY
            nupdAltOffsetX.Value = .DOffsetX
            nupdAltOffsetY.Value = .DOffsetY
            nupdGapX.Value = .GapX
            nupdGapY.Value = .GapY
            nupdAngle.Value = .RotateAngle
            nupdRad1.Value = .ActWidth
            nupdRad2.Value = .ActHeight
            butFillColor.BackColor = .FillColor
            ' Changing Checked runs chkRandom_CheckedChanged, which only shows or hides the angle
            ' controls while the flag is set.
            chkRandom.Checked = .RotateRandom
            nupdScale.Value = .Scale
        End With
        initialize = False
    End Sub

    ''' <summary>
    ''' One handler for every numeric box, dispatched on which control sent the event; sender.value
    ''' is late-bound and converts the box's Decimal to the property's type.
    ''' </summary>
    Private Sub nupdLineWidth_ValueChanged(sender As Object, e As EventArgs) Handles nupdLineWidth.ValueChanged, nupdOffsetX.ValueChanged, nupdOffsetY.ValueChanged, nupdGapX.ValueChanged, nupdGapY.ValueChanged, nupdAngle.ValueChanged, nupdRad1.ValueChanged, nupdRad2.ValueChanged,
        nupdAltOffsetX.ValueChanged, nupdAltOffsetY.ValueChanged, nupdScale.ValueChanged
        If initialize Then Return
        If curLine Is Nothing Then Return
        If sender Is nupdLineWidth Then
            curLine.LineWidth = sender.value
        ElseIf sender Is nupdOffsetX Then
            curLine.OffsetX = sender.value
        ElseIf sender Is nupdOffsetY Then
            curLine.OffsetY = sender.value
        ElseIf sender Is nupdGapX Then
            curLine.GapX = sender.value
        ElseIf sender Is nupdGapY Then
            curLine.GapY = sender.value
        ElseIf sender Is nupdAngle Then
            curLine.RotateAngle = sender.value
        ElseIf sender Is nupdRad1 Then
            curLine.Width = sender.value
        ElseIf sender Is nupdRad2 Then
            curLine.Height = sender.value
        ElseIf sender Is nupdAltOffsetX Then
            curLine.DOffsetX = sender.value
        ElseIf sender Is nupdAltOffsetY Then
            curLine.DOffsetY = sender.value
        ElseIf sender Is nupdScale Then
            curLine.Scale = nupdScale.Value 'only integers for now   
        End If
        RaiseEvent PropertyChanged(curLine)
    End Sub

    Private Sub butLineColor_Click(sender As Object, e As EventArgs) Handles butLineColor.Click
        Dim w As New ColorWheel
        w.Color = butLineColor.BackColor
        Dim pos As Point
        ' Opens the wheel at the cursor, 150 pixels higher, unless it would overrun the screen's
        ' right edge. For example, a wheel 300 wide, cursor X 1800 and working width 1920 gives
        ' 2100 > 1920, so X becomes 1920 - 300 - 20 = 1600.
        If w.Width + Control.MousePosition.X > Screen.PrimaryScreen.WorkingArea.Width Then pos = New Point(Screen.PrimaryScreen.WorkingArea.Width - w.Width - 20, Control.MousePosition.Y - 150) Else pos = Control.MousePosition - New Point(0, 150)
        w.Location = pos
        ' Cancelling leaves both the button color and the shape unchanged, and raises no event.
        If w.ShowDialog = DialogResult.OK Then
            butLineColor.BackColor = w.Color
            curLine.LineColor = w.Color
            RaiseEvent PropertyChanged(curLine)
        End If
    End Sub

    Private Sub butFillColor_Click(sender As Object, e As EventArgs) Handles butFillColor.Click
        Dim w As New ColorWheel
        w.Color = butFillColor.BackColor
        Dim pos As Point
        ' Same placement rule as the line color wheel.
        If w.Width + Control.MousePosition.X > Screen.PrimaryScreen.WorkingArea.Width Then pos = New Point(Screen.PrimaryScreen.WorkingArea.Width - w.Width - 20, Control.MousePosition.Y - 150) Else pos = Control.MousePosition - New Point(0, 150)
        w.Location = pos
        If w.ShowDialog = DialogResult.OK Then
            butFillColor.BackColor = w.Color
            curLine.FillColor = w.Color
            RaiseEvent PropertyChanged(curLine)
        End If
    End Sub

    Private Sub chkRandom_CheckedChanged(sender As Object, e As EventArgs) Handles chkRandom.CheckedChanged
        ' Visibility is updated before the initialize check, so loading a shape also shows the
        ' matching controls.
        butGenRandom.Visible = chkRandom.Checked
        nupdAngle.Visible = Not chkRandom.Checked
        Label6.Visible = Not chkRandom.Checked
        If initialize Then Return
        curLine.RotateRandom = chkRandom.Checked
        RaiseEvent PropertyChanged(curLine)
    End Sub

    Private Sub butGenRandom_Click(sender As Object, e As EventArgs) Handles butGenRandom.Click
        ' Gives the shape new random angles, then raises the event so listeners see the change.
        curLine.GenRandomAngles()
        RaiseEvent PropertyChanged(curLine)
    End Sub
End Class

' Edits an arc shape through numeric controls, a color button and a random-rotation checkbox.
' SetShape must be called first: it stores the shape and copies its values into the controls while
' the initialize flag is set, so the change handlers don't write them back. After that, each user
' edit sets one property on the stored shape and raises PropertyChanged so the owner can react.
Imports SolroRa.Controls

Public Class ArcParameters
    ''' <summary>
    ''' The shape every handler edits; it stays Nothing until SetShape runs.
    ''' </summary>
    Private curLine As IShape
    ''' <summary>
    ''' Raised after each change applied to the shape, passing the shape itself.
    ''' </summary>
    Public Event PropertyChanged(sh As IShape)
    ''' <summary>
    ''' True only while SetShape fills the controls, so handlers return early.
    ''' </summary>
    Dim initialize As Boolean

    Private Sub ArcParameters_Load(sender As Object, e As EventArgs) Handles Me.Load
    End Sub

    ''' <summary>
    ''' Controls are filled from ActLineWidth, ActWidth and ActHeight, while the change handler
    ''' writes LineWidth, Width and Height.
    ''' </summary>
    Public Sub SetShape(s As IShape)
        curLine = s
        initialize = True

        With curLine
            butLineColor.BackColor = .LineColor
            nupdLineWidth.Value = .ActLineWidth
            nupdOffsetX.Value = .OffsetX
            nupdOffsetY.Value = .OffsetY
            nupdAltOffsetX.Value = .DOffsetX
            nupdAltOffsetY.Value = .DOffsetY

            nupdSweepangle.Value = .SweepAngle
            nupdGapY.Value = .GapY
            nupdGapX.Value = .GapX

            nupdAngle.Value = .RotateAngle
            nupdRad1.Value = .ActWidth
            nupdRad2.Value = .ActHeight


            chkRandom.Checked = .RotateRandom
            nupdScale.Value = .Scale
        End With

        initialize = False

    End Sub
    ''' <summary>
    ''' One handler serves all twelve numeric controls and chooses the property by comparing sender
    ''' with each control; sender.value is read late-bound.
    ''' </summary>
    Private Sub nupdLineWidth_ValueChanged(sender As Object, e As EventArgs) Handles nupdLineWidth.ValueChanged, nupdOffsetX.ValueChanged, nupdOffsetY.ValueChanged, nupdGapY.ValueChanged, nupdGapX.ValueChanged, nupdAngle.ValueChanged, nupdSweepangle.ValueChanged, nupdRad1.ValueChanged, nupdRad2.ValueChanged, nupdAltOffsetY.ValueChanged, nupdAltOffsetX.ValueChanged, nupdScale.ValueChanged
        If initialize Then
            Return
        End If

        If curLine Is Nothing Then
            Return
        End If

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
        ElseIf sender Is nupdSweepangle Then
            curLine.SweepAngle = sender.value
        ElseIf sender Is nupdRad1 Then
            curLine.Width = sender.value
        ElseIf sender Is nupdRad2 Then
            curLine.Height = sender.value
        ElseIf sender Is nupdAltOffsetX Then
            curLine.DOffsetX = sender.value
        ElseIf sender Is nupdAltOffsetY Then
            curLine.DOffsetY = sender.value
        ElseIf sender Is nupdScale Then
            ' Scale is stored as an integer, so CInt rounds the control's decimal value.
            curLine.Scale = CInt(nupdScale.Value)

        End If

        RaiseEvent PropertyChanged(curLine)

    End Sub

    Private Sub butLineColor_Click(sender As Object, e As EventArgs) Handles butLineColor.Click
        Dim cw As New ColorWheel
        Dim loc As Point
        ' Keeps the picker on screen. For example, with a 300-wide picker, the mouse at X 1800 and
        ' a 1920-wide work area, 2100 exceeds 1920, so the picker opens at X 1600; otherwise it
        ' opens at the mouse.
        If cw.Width + MousePosition.X > Screen.PrimaryScreen.WorkingArea.Width Then
            loc = New Point(Screen.PrimaryScreen.WorkingArea.Width - cw.Width - 20, MousePosition.Y - 150)
        Else
            loc = MousePosition - New Size(0, 150)
        End If
        cw.Color = butLineColor.BackColor
        cw.Location = loc
        If cw.ShowDialog = DialogResult.OK Then
            butLineColor.BackColor = cw.Color
            curLine.LineColor = cw.Color
            RaiseEvent PropertyChanged(curLine)
        End If

    End Sub

    Private Sub chkRandom_CheckedChanged(sender As Object, e As EventArgs) Handles chkRandom.CheckedChanged
        ' Visibility is updated before the initialize check, so the panel also follows the
        ' checkbox when SetShape changes it.
        butGenRandom.Visible = chkRandom.Checked
        nupdAngle.Visible = Not chkRandom.Checked
        Label6.Visible = Not chkRandom.Checked
        If initialize Then Return
        curLine.RotateRandom = chkRandom.Checked
        RaiseEvent PropertyChanged(curLine)
    End Sub

    Private Sub butGenRandom_Click(sender As Object, e As EventArgs) Handles butGenRandom.Click
        curLine.GenRandomAngles()
        RaiseEvent PropertyChanged(curLine)
    End Sub

    Private Sub Label13_Click(sender As Object, e As EventArgs) Handles Label13.Click

    End Sub
End Class

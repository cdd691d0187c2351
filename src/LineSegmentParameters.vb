''' <summary>
''' A property panel that shows an IShape's line settings in its controls and writes the user's
''' edits back to that shape. SetShape must be called first. It fills the controls while the
''' initialize flag is raised, so the change handlers do not write those values back. After that,
''' each edit sets the matching shape property and raises PropertyChanged with the shape.
''' </summary>
Public Class LineSegmentParameters

    Dim curLine As IShape
    Public Event PropertyChanged(sh As IShape)
    ''' <summary>
    ''' True only while SetShape fills the controls; the change handlers check it and skip writing
    ''' back.
    ''' </summary>
    Dim initialize As Boolean

    Private Sub LineSegmentParameters_Load(sender As Object, e As EventArgs) Handles Me.Load
    End Sub
    Public Sub SetShape(s As IShape)

        curLine = s
        initialize = True
        With curLine
            butLineColor.BackColor = .LineColor
            ' Controls are loaded from ActLineWidth and ActWidth, while edits are written to
            ' LineWidth and Width.
            nupdLineWidth.Value = .ActLineWidth

            nupdOffsetX.Value = .OffsetX
            nupdOffsetY.Value = .OffsetY
            nupdAltOffsetX.Value = .DOffsetX
            nupdAltOffsetY.Value = .DOffsetY
            nupdGapX.Value = .GapX
            nupdGapY.Value = .GapY
            nupdAngle.Value = .RotateAngle
            nupdRad1.Value = .ActWidth

            ' Setting Checked fires chkRandom_CheckedChanged, which updates control visibility but
            ' stops before writing because initialize is True.
            chkRandom.Checked = .RotateRandom
            nupdScale.Value = .Scale
        End With
        initialize = False

    End Sub

    Private Sub nupdLineWidth_ValueChanged(sender As Object, e As EventArgs) Handles nupdGapY.ValueChanged, nupdGapX.ValueChanged, nupdAltOffsetY.ValueChanged, nupdAltOffsetX.ValueChanged, nupdOffsetY.ValueChanged, nupdLineWidth.ValueChanged, nupdOffsetX.ValueChanged, nupdAngle.ValueChanged, nupdRad1.ValueChanged, nupdScale.ValueChanged
        If initialize OrElse curLine Is Nothing Then Exit Sub

        ' One handler serves all ten numeric controls; the sender's identity picks which property
        ' is set.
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
        ElseIf sender Is nupdAltOffsetX Then
            curLine.DOffsetX = sender.value
        ElseIf sender Is nupdAltOffsetY Then
            curLine.DOffsetY = sender.value
        ElseIf sender Is nupdScale Then
            ' CInt rounds the decimal to the nearest integer, with ties going to even, so 2.5
            ' becomes 2.
            curLine.Scale = CInt(nupdScale.Value)
        End If

        RaiseEvent PropertyChanged(curLine)

    End Sub

    Private Sub butLineColor_Click(sender As Object, e As EventArgs) Handles butLineColor.Click
        Dim frm As New Controls.ColorWheel
        frm.Color = butLineColor.BackColor
        Dim pt As Point
        ' With a 1920-wide working area, a 400-wide dialog and the cursor at X 1700, the total is
        ' 2100 and exceeds 1920, so X becomes 1500.
        If frm.Width + MousePosition.X > Screen.PrimaryScreen.WorkingArea.Width Then
            pt = New Point(Screen.PrimaryScreen.WorkingArea.Width - frm.Width - 20, MousePosition.Y - 150)
        Else
            pt = MousePosition - New Point(0, 150)
        End If
        frm.Location = pt
        If frm.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            butLineColor.BackColor = frm.Color
            ' The colour is applied only on OK; cancelling leaves the shape unchanged.
            curLine.LineColor = frm.Color
            RaiseEvent PropertyChanged(curLine)
        End If

    End Sub

    Private Sub chkRandom_CheckedChanged(sender As Object, e As EventArgs) Handles chkRandom.CheckedChanged
        ' Visibility is updated before the guard, so it also follows the value loaded by SetShape.
        butGenRandom.Visible = chkRandom.Checked
        nupdAngle.Visible = Not (chkRandom.Checked)
        Label6.Visible = Not (chkRandom.Checked)
        If initialize OrElse curLine Is Nothing Then Exit Sub
        curLine.RotateRandom = chkRandom.Checked
        RaiseEvent PropertyChanged(curLine)
    End Sub

    Private Sub butGenRandom_Click(sender As Object, e As EventArgs) Handles butGenRandom.Click
        curLine.GenRandomAngles()
        RaiseEvent PropertyChanged(curLine)
    End Sub
End Class

' A panel for editing one shape's line settings: colour, width, offsets, scale, vertical gap and
' rotation. SetShape copies the shape's values into the controls, and the initialize flag stops
' the change handlers from writing them back while that happens. After that, each user edit writes
' one property to the shape and raises PropertyChanged with it. The colour comes from a ColorWheel
' dialog placed near the cursor.
Imports SolroRa.Controls

Public Class LineParameters
    Private curLine As IShape
    Public Event PropertyChanged(sh As IShape)
    ''' <summary>
    ''' True only while SetShape fills the controls.
    ''' </summary>
    Private initialize As Boolean

    Private Sub LineParameters_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' The colour, random-check and generate handlers use curLine directly, so this must be called
    ''' first.
    ''' </summary>
    Public Sub SetShape(s As IShape)
        curLine = s

        initialize = True
        With curLine
            butLineColor.BackColor = .LineColor
            ' The box shows ActLineWidth, but the change handler writes LineWidth.
            nupdLineWidth.Value = .ActLineWidth
            nupdOffsetX.Value = .OffsetX
            nupdOffsetY.Value = .OffsetY
            nupdScale.Value = .Scale
            nupdGapY.Value = .GapY
            nupdAngle.Value = .RotateAngle
            chkRandom.Checked = .RotateRandom
        End With
        initialize = False
    End Sub

    ''' <summary>
    ''' Six spin boxes share this handler, and the sender decides which property gets the value.
    ''' </summary>
    Private Sub nupdLineWidth_ValueChanged(sender As Object, e As EventArgs) _
        Handles nupdLineWidth.ValueChanged, nupdOffsetX.ValueChanged, nupdOffsetY.ValueChanged,
        nupdGapY.ValueChanged, nupdAngle.ValueChanged, nupdScale.ValueChanged
        If initialize Then Exit Sub
        If curLine Is Nothing Then Exit Sub
        If sender Is nupdLineWidth Then
            curLine.LineWidth = sender.value
        ElseIf sender Is nupdOffsetX Then
            curLine.OffsetX = sender.value
        ElseIf sender Is nupdOffsetY Then
            curLine.OffsetY = sender.value
        ElseIf sender Is nupdGapY Then
            curLine.GapY = sender.value
        ElseIf sender Is nupdAngle Then
            curLine.RotateAngle = sender.value

        ElseIf sender Is nupdScale Then
            ' Convert.ToInt32 rounds halves to even, so 2.5 becomes 2.
            curLine.Scale = Convert.ToInt32(nupdScale.Value)
        End If

        RaiseEvent PropertyChanged(curLine)
    End Sub

    Private Sub butLineColor_Click(sender As Object, e As EventArgs) Handles butLineColor.Click
        Dim cw As New ColorWheel With {.Color = butLineColor.BackColor}

        With cw
            Dim p As Point

            ' If the dialog would pass the right edge of the working area, it sits 20 px inside
            ' that edge. For example, with width 400, area 1920 and mouse X 1700, the X becomes
            ' 1500. Either way it sits 150 px above the cursor.
            If .Width + MousePosition.X > Screen.PrimaryScreen.WorkingArea.Width Then
                p = New Point(Screen.PrimaryScreen.WorkingArea.Width - .Width - 20, MousePosition.Y - 150)
            Else
                p = MousePosition - New Point(0, 150)
            End If
            .Location = p
        End With

        If cw.ShowDialog = DialogResult.OK Then
            butLineColor.BackColor = cw.Color
            curLine.LineColor = cw.Color
            RaiseEvent PropertyChanged(curLine)
        End If
    End Sub

    Private Sub chkRandom_CheckedChanged(sender As Object, e As EventArgs) _
        Handles chkRandom.CheckedChanged
        ' The visibility updates run before the initialize check, so the layout also follows a
        ' loaded shape.
        butGenRandom.Visible = chkRandom.Checked
        nupdAngle.Visible = Not chkRandom.Checked
        Label6.Visible = Not chkRandom.Checked
        If initialize Then Exit Sub
        curLine.RotateRandom = chkRandom.Checked
        RaiseEvent PropertyChanged(curLine)

    End Sub

    Private Sub butGenRandom_Click(sender As Object, e As EventArgs) Handles butGenRandom.Click
        curLine.GenRandomAngles()
        RaiseEvent PropertyChanged(curLine)
    End Sub
End Class

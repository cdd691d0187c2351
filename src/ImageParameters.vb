''' <summary>
''' Keeps a shape's layout settings and a panel of numeric controls and a random-rotation checkbox
''' in step, applying each user edit to the shape and raising PropertyChanged with it. SetShape must
''' run before any edit takes effect: it stores the shape and loads every control from it while the
''' initialize flag blocks write-back. The flip and random-angle buttons change the shape directly
''' and raise the same event.
''' </summary>
Public Class ImageParameters


    Public Delegate Sub PropertyChangedEventHandler(sh As IShape)
    Public Event PropertyChanged As PropertyChangedEventHandler
    Dim curLine As IShape
    Public Sub SetShape(s As IShape)
        curLine = s
        ' Set before the controls are filled so their change handlers don't write the loaded
        ' values back or raise PropertyChanged once per control.
        initialize = True
        With curLine

            nupdOffsetX.Value = .OffsetX
            nupdOffsetY.Value = .OffsetY
            nupdAltOffsetX.Value = .DOffsetX
            nupdAltOffsetY.Value = .DOffsetY
            nupdGapX.Value = .GapX
            nupdGapY.Value = .GapY
            nupdAngle.Value = .RotateAngle
            nupdRad1.Value = .ActWidth
            nupdRad2.Value = .ActHeight
            ' While initialize is set, chkRandom_CheckedChanged only shows or hides the angle
            ' controls.
            chkRandom.Checked = .RotateRandom
            nupdScale.Value = .Scale
        End With
        ' Cleared only after all controls are loaded, so from here on each change made by the user
        ' goes straight to the shape.
        initialize = False
    End Sub
    ''' <summary>
    ''' True only while SetShape is copying shape values into the controls.
    ''' </summary>
    Dim initialize As Boolean
    ''' <summary>
    ''' One handler serves ten numeric controls and picks the shape property by comparing sender
    ''' with each control.
    ''' </summary>
    Private Sub nupdLineWidth_ValueChanged(sender As Object, e As EventArgs) Handles nupdOffsetX.ValueChanged, nupdOffsetY.ValueChanged, nupdGapX.ValueChanged, nupdGapY.ValueChanged, nupdAngle.ValueChanged, nupdRad1.ValueChanged, nupdRad2.ValueChanged, nupdAltOffsetX.ValueChanged, nupdAltOffsetY.ValueChanged, nupdScale.ValueChanged
        ' Edits are ignored while controls are being loaded and while no shape has been set yet.
        If Not initialize AndAlso Not curLine Is Nothing Then
            If sender Is nupdOffsetX Then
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
                curLine.Scale = nupdScale.Value
            End If
            ' Raised after each single change so listeners can react to it.
            RaiseEvent PropertyChanged(curLine)
        End If
    End Sub

    Private Sub butFlipHor_Click(sender As Object, e As EventArgs) Handles butFlipHor.Click
        curLine.Flip(RotateFlipType.RotateNoneFlipY)
        RaiseEvent PropertyChanged(curLine)
    End Sub

    Private Sub butFlipVert_Click(sender As Object, e As EventArgs) Handles butFlipVert.Click
        curLine.Flip(RotateFlipType.RotateNoneFlipX)
        RaiseEvent PropertyChanged(curLine)
    End Sub

    ''' <summary>
    ''' The visibility switch runs even during loading so the panel matches the loaded shape; only
    ''' the write-back below is skipped.
    ''' </summary>
    Private Sub chkRandom_CheckedChanged(sender As Object, e As EventArgs) Handles chkRandom.CheckedChanged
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

    Private Sub nupdScale_ValueChanged(sender As Object, e As EventArgs) Handles nupdScale.ValueChanged

    End Sub


End Class

''' <summary>
''' A small square grip that sits at one of eight places on its parent's border, chosen by its
''' index: 0 top-left, then clockwise through 1 top, 2 top-right, 3 right, 4 bottom-right, 5 bottom,
''' 6 bottom-left and 7 left. It follows the parent's Resize to snap back to that place, and a
''' left-button drag moves it, with the side grips locked to one axis. MouseDown has to come first,
''' as it stores the grab point that MouseMove measures from; each drag step then raises
''' LocationChanged with the index and the new place in parent coordinates.
''' </summary>
Public Class Handle
    Inherits Control

    Private p As Pen = New Pen(Color.Black)
    Dim defSize As Integer = 8
    Private WithEvents par As Control
    Dim ix As Integer
    Dim midPt As Integer
    ''' <summary>
    ''' Raised only by MouseMove; placing the grip through Location, as the constructor, par_Resize
    ''' and a listener do, does not raise it.
    ''' </summary>
    Public Event LocationChanged(index As Integer, loc As Point)

    Public Sub New(ix As Integer, par As Control)
        MyBase.New
        Me.BackColor = Color.White
        Me.Size = New Size(defSize, defSize)
        ' defSize / 2 is a Double, stored as 4 here; the centred places subtract it so the grip's
        ' middle lies on the parent's middle, e.g. width 200 gives x 96.
        midPt = defSize / 2
        Me.ix = ix
        Me.par = par
        Select Case ix
            Case 0
                Me.Cursor = Cursors.PanNW
                Me.Location = New Point(0, 0)
            Case 1
                Me.Cursor = Cursors.PanNorth
                Me.Location = New Point(par.Width / 2 - midPt, 0)
            Case 2
                Me.Cursor = Cursors.PanNE
                ' The far-edge places keep one pixel free: width 200 puts the grip at 191,
                ' covering 191 to 198.
                Me.Location = New Point(par.Width - Me.Width - 1, 0)
            Case 3
                Me.Cursor = Cursors.PanEast
                Me.Location = New Point(par.Width - Me.Width - 1, par.Height / 2 - midPt)
            Case 4
                Me.Cursor = Cursors.PanSE
                Me.Location = New Point(par.Width - Me.Width - 1, par.Height - Me.Height - 1)
            Case 5
                Me.Cursor = Cursors.PanSouth
                Me.Location = New Point(par.Width / 2 - midPt, par.Height - Me.Height - 1)
            Case 6
                Me.Cursor = Cursors.PanSW
                Me.Location = New Point(0, par.Height - Me.Height - 1)
            Case 7
                Me.Cursor = Cursors.PanWest
                Me.Location = New Point(0, par.Height / 2 - midPt)
        End Select
    End Sub

    Private Sub Handle_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint
        e.Graphics.DrawRectangle(p, New Rectangle(0, 0, defSize, defSize))
    End Sub

    ''' <summary>
    ''' Repeats the constructor's placement on every parent resize, so a dragged grip jumps back to
    ''' its edge place.
    ''' </summary>
    Private Sub par_Resize(sender As Object, e As EventArgs) Handles par.Resize
        Select Case ix
            Case 0
                Me.Location = New Point(0, 0)
            Case 1
                Me.Location = New Point(par.Width / 2 - midPt, 0)
            Case 2
                Me.Location = New Point(par.Width - Me.Width - 1, 0)
            Case 3
                Me.Location = New Point(par.Width - Me.Width - 1, par.Height / 2 - midPt)
            Case 4
                Me.Location = New Point(par.Width - Me.Width - 1, par.Height - Me.Height - 1)
            Case 5
                Me.Location = New Point(par.Width / 2 - midPt, par.Height - Me.Height - 1)
            Case 6
                Me.Location = New Point(0, par.Height - Me.Height - 1)
            Case 7
                Me.Location = New Point(0, par.Height / 2 - midPt)
        End Select
    End Sub
    ''' <summary>
    ''' Grip-local point where the left button went down, set by Handle_MouseDown and read by each
    ''' drag step.
    ''' </summary>
    Dim dx, dy As Single
    Private Sub Handle_MouseMove(sender As Object, e As MouseEventArgs) Handles MyBase.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dim ddx As Integer
            Dim ddy As Integer
            Dim p As Point = e.Location
            ' Each branch below moves the grip and returns without raising LocationChanged, so the
            ' other grips and the red box are not updated for this move.
            ' e is grip-local, so the grip's own place is added to compare the pointer with the parent.
            If Left + e.X >= par.Width Then
                ' Snaps to par.Width - defSize, e.g. 192 for width 200, one pixel further right
                ' than the constructor's place.
                CType(sender, Control).Left = par.Width - defSize
                Exit Sub
            ElseIf Left + e.X <= 0 Then
                CType(sender, Control).Left = 0
                Exit Sub
            ElseIf Top + e.Y >= par.Height Then
                CType(sender, Control).Top = par.Height - defSize
                Exit Sub
            ElseIf Top + e.Y <= 0 Then
                CType(sender, Control).Top = 0
                Exit Sub
            End If
            ' Because the grip moves with the pointer, e.Location keeps returning near the grab
            ' point, so the difference is the movement since the last step: grabbed at (3,3) and
            ' now at (7,5) shifts the grip by (4,2), after which the pointer is back at (3,3) in
            ' the grip.
            ddx = p.X - dx
            ddy = p.Y - dy
            ' Corners take both parts of the shift; the top and bottom grips keep their x and the
            ' side grips keep their y.
            Select Case ix
                Case 0
                    Me.Location += New Point(ddx, ddy)
                Case 1
                    Me.Location += New Point(0, ddy)
                Case 2
                    Me.Location += New Point(ddx, ddy)
                Case 3
                    Me.Location += New Point(ddx, 0)
                Case 4
                    Me.Location += New Point(ddx, ddy)
                Case 5
                    Me.Location += New Point(0, ddy)
                Case 6
                    Me.Location += New Point(ddx, ddy)
                Case 7
                    Me.Location += New Point(ddx, 0)
            End Select
            RaiseEvent LocationChanged(ix, Me.Location)
        End If
    End Sub

    Private Sub Handle_MouseDown(sender As Object, e As MouseEventArgs) Handles MyBase.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            dx = e.Location.X
            dy = e.Location.Y
        End If
    End Sub
End Class

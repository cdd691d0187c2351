' Lets the user build a composite vector shape on a canvas. In tracking mode, clicks collect the
' points of one element into pts, mirrored in lstPoints. butSaveThis_Click turns those points into
' a closed CShape and adds it to cplxShape. Outside tracking mode, clicks select and drags move
' either one element (edit mode) or the whole composite. CShapeCanvas1_Paint redraws everything
' from this state in order: grid, stored elements, selection rectangles, then the unsaved element
' styled from the controls. Saving finalises cplxShape, writes XML plus a full-size PNG and a
' thumbnail, and clears IsDirty, which the new, open and exit handlers check before going on.
Imports System.IO
Imports System.Xml
Imports System.Drawing.Drawing2D

Friend Class Shapemaker
    ''' <summary>
    ''' Paint compares cboDir.SelectedIndex against these values, so they act as combo box
    ''' positions; butSaveThis_Click stores that same index in CShape.GradDirection.
    ''' </summary>
    Enum GradDir
        LTtoRB = 0
        RTtoLB = 1
        RBtoLT = 2
        LBtoRT = 3
        LeftToRight = 4
        TopToBottom = 5
        BottomtoTop = 6
        RightToLeft = 7
    End Enum
    Private curvPen As New Pen(Brushes.Black)
    ''' <summary>
    ''' Solid pen for the major grid lines drawn every gridSize pixels; Load sets its width and dash
    ''' style again.
    ''' </summary>
    Private cyPen As New Pen(Brushes.DarkOrange, 1)
    ''' <summary>
    ''' Pen for the minor grid lines every smallGrid pixels; Load makes it dotted.
    ''' </summary>
    Private dotcyPen As New Pen(Brushes.Orange)
    ''' <summary>
    ''' Major grid spacing. smallGrid below is both the minor grid spacing and the step that
    ''' snapping and snapped drags use.
    ''' </summary>
    Private gridSize As Integer = 50
    Private smallGrid As Integer = 5
    Private actWid As Integer
    Private actht As Integer
    ''' <summary>
    ''' Points of the element still being drawn, in outline order. Each index matches the lstPoints
    ''' entry at the same index, and the add, drag and delete code all depend on that alignment.
    ''' </summary>
    Private pts As New List(Of Point)
    ''' <summary>
    ''' Set by a left press in tracking mode once newIndex names the point under the cursor; while
    ''' it is set, a non-continuous drag moves that point. MouseUp clears it.
    ''' </summary>
    Private pointAdded As Boolean
    Private newX, newY As Integer
    Private modVal As Integer
    Private nPoint As Point
    ''' <summary>
    ''' The composite being built. Its CShapes list is painted in index order, so later entries sit
    ''' on top of earlier ones.
    ''' </summary>
    Private cplxShape As New ComplexShape
    Private objName As String = "Object-"
    ''' <summary>
    ''' Counter behind Getnextnumber, which increments it before use, so the first generated name is
    ''' Object-002.
    ''' </summary>
    Private nexNum As Integer = 1
    Private selPen As New Pen(Brushes.Yellow)
    ''' <summary>
    ''' Element picked in edit mode. While set, the colour, border and gradient controls write into
    ''' it; while Nothing, they only style the next new element.
    ''' </summary>
    Private currentSel As CShape
    ''' <summary>
    ''' Drag anchor. Each drag move computes its shift from these values and then moves them to the
    ''' new position.
    ''' </summary>
    Private locX, locY As Integer
    Private fname As String
    ''' <summary>
    ''' Folder for the saved XML shape files, also handed to the save and open dialogs; imgpth is
    ''' where the rendered PNG images go.
    ''' </summary>
    Private epth As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Pattern Designer VS\Custom Shapes\Editable"
    Private imgpth As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Pattern Designer VS\Custom Shapes\Images"
    ''' <summary>
    ''' Index in pts of the point that a tracking drag moves.
    ''' </summary>
    Private newIndex As Integer = 0
    ''' <summary>
    ''' Mirrors chkContinuous; when set, a drag records every cursor position instead of moving one
    ''' point.
    ''' </summary>
    Private continuousTrack As Boolean

    ''' <summary>
    ''' Shared error reporter for the Try blocks: shows the exception message in a critical message
    ''' box.
    ''' </summary>
    Private Sub DE(ex As Exception)
        MsgBox(ex.Message, MsgBoxStyle.Critical)
    End Sub

    Private Sub CShapeCanvas1_MouseDown(sender As Object, e As MouseEventArgs) Handles CShapeCanvas1.MouseDown
        Dim b As Boolean
        If e.Button = MouseButtons.Left Then
            ' Tracking mode: the press either adds a point to the unsaved element or grabs an
            ' existing one, so that the following drag can move it.
            If chkTrackMouse.Checked Then
                'Start tracking to get the shape
                If chkSnapPoint.Checked Then
                    ' With smallGrid 5, a non-negative coordinate leaves a remainder of 0 to 4.
                    ' That is not above 7, so the coordinate drops to the multiple of 5 below it:
                    ' X = 23 gives modVal 3 and newX 20.
                    modVal = e.Location.X Mod smallGrid
                    newX = IIf(modVal > 7, e.Location.X + (smallGrid - modVal), e.Location.X - modVal)
                    modVal = e.Location.Y Mod smallGrid
                    newY = IIf(modVal > 7, e.Location.Y + (smallGrid - modVal), e.Location.Y - modVal)
                    nPoint = New Point(newX, newY)
                Else
                    nPoint = e.Location
                End If
                ' A press on an existing point does not duplicate it; newIndex is pointed at that
                ' point so the drag moves it instead.
                If pts.Contains(nPoint) Then
                    pointAdded = True
                    newIndex = pts.IndexOf(nPoint)
                    Exit Sub
                End If
                ' The point is added to pts and lstPoints together to keep their indices aligned;
                ' newIndex then names the new last point for dragging.
                pts.Add(nPoint)
                lstPoints.Items.Add(nPoint.ToString)
                newIndex = pts.IndexOf(nPoint)
                pointAdded = True
                CShapeCanvas1.Invalidate()
            Else
                'not tracking, edit existing 
                If cplxShape.Edit Then
                    'we are using the individual elements of the shape for editing
                    'start with the last so that the topmost gets selected
                    For i = cplxShape.CShapes.Count - 1 To 0 Step -1
                        ' The hit test below uses the rectangular bounds of the element's outline,
                        ' not its filled area. A click anywhere inside the bounding box of a
                        ' concave shape therefore still selects it.
                        Dim c As CShape = cplxShape.CShapes(i)
                        'create a path for the shape
                        Dim pth As New GraphicsPath
                        pth.AddLines(c.Points.ToArray)
                        ' b stops a second, lower element from being selected once one has been
                        ' hit; every element not hit is deselected.
                        If pth.GetBounds.Contains(e.Location) And b = False Then
                            'This element has been clicked
                            c.Selected = True
                            currentSel = c
                            ' The colour buttons and the border width are updated before the
                            ' check boxes, because the check box handlers copy them into currentSel.
                            butBackColor.BackColor = currentSel.FillColor
                            butBordColor.BackColor = currentSel.BorderColor
                            nupdBorderSize.Value = currentSel.BorderSize
                            butGrad2Color.BackColor = currentSel.Grad2Color
                            chkBorderSize.Checked = currentSel.Border
                            chkFillColor.Checked = currentSel.Fill
                            chkGradient.Checked = currentSel.HasGradient
                            cboDir.SelectedIndex = currentSel.GradDirection
                            ' The press position becomes the drag anchor for MouseMove.
                            locX = e.X
                            locY = e.Y
                            b = True
                        Else
                            'unselect the element
                            c.Selected = False
                        End If
                    Next i
                    ' A click on empty canvas leaves currentSel as Nothing; MouseMove treats that
                    ' in edit mode as nothing to drag.
                    If b = False Then currentSel = Nothing
                    CShapeCanvas1.Invalidate()
                Else
                    'we are only editing the complexShape
                    currentSel = Nothing
                    ' Only the bounding box of the finished composite path decides selection here,
                    ' because b is never set on this branch.
                    If cplxShape.FinalPath.GetBounds.Contains(e.Location) And b = False Then
                        'The complexShape is selected
                        cplxShape.Selected = True
                        locX = e.X
                        locY = e.Y
                    Else
                        'Deselection
                        cplxShape.Selected = False
                    End If
                    CShapeCanvas1.Invalidate()
                End If
            End If
        ElseIf e.Button = MouseButtons.Right Then
            'Remove point
            If chkTrackMouse.Checked Then
                ' Right clicks snap the same way, so a right click near a snapped point lands on
                ' it; removal still needs an exact match with a stored point.
                If chkSnapPoint.Checked Then
                    modVal = e.Location.X Mod smallGrid
                    newX = IIf(modVal > 7, e.Location.X + (smallGrid - modVal), e.Location.X - modVal)
                    modVal = e.Location.Y Mod smallGrid
                    newY = IIf(modVal > 7, e.Location.Y + (smallGrid - modVal), e.Location.Y - modVal)
                    nPoint = New Point(newX, newY)
                Else
                    nPoint = e.Location
                End If
                ' Both lists drop the same index to stay aligned, and newIndex returns to 0.
                If pts.Contains(nPoint) Then
                    newIndex = pts.IndexOf(nPoint)
                    lstPoints.Items.RemoveAt(newIndex)
                    pts.RemoveAt(newIndex)
                    CShapeCanvas1.Invalidate()
                    newIndex = 0
                End If
            End If
        End If
    End Sub

    Private Sub CShapeCanvas1_MouseMove(sender As Object, e As MouseEventArgs) Handles CShapeCanvas1.MouseMove
        If e.Button = MouseButtons.Left And chkTrackMouse.Checked Then
            ' Continuous mode stores every unsnapped position the cursor passes while the left
            ' button is down; positions already in pts are skipped.
            If continuousTrack Then
                'this means that every point has to be captured, not just keystroke
                nPoint = e.Location
                'check if this point already exists
                If pts.Contains(nPoint) Then
                    pointAdded = True
                    newIndex = pts.IndexOf(nPoint)
                    Exit Sub
                End If
                pts.Add(nPoint)
                lstPoints.Items.Add(nPoint.ToString)
                newIndex = pts.IndexOf(nPoint)
                pointAdded = True
                CShapeCanvas1.Invalidate()
            Else
                ' Non-continuous tracking: the point grabbed on MouseDown follows the cursor and
                ' is replaced in place at newIndex in both pts and lstPoints.
                If pointAdded Then
                    If chkSnapPoint.Checked Then
                        modVal = e.Location.X Mod smallGrid
                        newX = IIf(modVal > 7, e.Location.X + (smallGrid - modVal), e.Location.X - modVal)
                        modVal = e.Location.Y Mod smallGrid
                        newY = IIf(modVal > 7, e.Location.Y + (smallGrid - modVal), e.Location.Y - modVal)
                        nPoint = New Point(newX, newY)
                    Else
                        nPoint = e.Location
                    End If
                    pts(newIndex) = nPoint
                    lstPoints.Items(newIndex) = nPoint.ToString
                    CShapeCanvas1.Invalidate()
                End If
            End If
        ElseIf Not chkTrackMouse.Checked And e.Button = MouseButtons.Left Then
            ' In edit mode with no element picked, nothing moves. Outside edit mode the anchor
            ' still updates, but ShiftPoints runs only when the composite is selected.
            If Not (cplxShape.Edit = True And currentSel Is Nothing) Then
                'if complexShape is selected or if it is in edit mode and current shape is selected, then it comes here
                If chkSnapPoint.Checked Then
                    ' Snapping here applies to the offset from the anchor, not to the absolute
                    ' position. With locX = 20 and X = 27, modVal is 2, newX is 25 and dX is 5, so
                    ' moves come in steps of 5 without pulling the shape onto the grid.
                    modVal = (e.Location.X - locX) Mod smallGrid
                    newX = IIf(modVal > 7, e.Location.X + (smallGrid - modVal), e.Location.X - modVal)
                    modVal = (e.Location.Y - locY) Mod smallGrid
                    newY = IIf(modVal > 7, e.Location.Y + (smallGrid - modVal), e.Location.Y - modVal)
                    nPoint = New Point(newX, newY)
                Else
                    nPoint = e.Location
                End If
                ' The delta is taken before the anchor moves. Because the anchor becomes the
                ' snapped position, leftover pixels carry into the next move: from anchor 25, a
                ' move to 29 gives dX 0, and a move to 30 gives dX 5.
                Dim dX As Integer = nPoint.X - locX
                Dim dY As Integer = nPoint.Y - locY
                locX = nPoint.X
                locY = nPoint.Y

                If cplxShape.Edit Then
                    currentSel.ShiftPoints(New Point(dX, dY))
                Else
                    If cplxShape.Selected Then cplxShape.ShiftPoints(New Point(dX, dY))
                End If
                CShapeCanvas1.Invalidate()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Ends the point drag. Further non-continuous moves change nothing until a new press grabs or
    ''' adds a point.
    ''' </summary>
    Private Sub CShapeCanvas1_MouseUp(sender As Object, e As MouseEventArgs) Handles CShapeCanvas1.MouseUp
        pointAdded = False
    End Sub

    Private Sub CShapeCanvas1_Paint(sender As Object, e As PaintEventArgs) Handles CShapeCanvas1.Paint
        ' The caller's smoothing mode is saved here and restored at both exits of this method.
        Dim smod As Drawing.Drawing2D.SmoothingMode = e.Graphics.SmoothingMode
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        If chkShowGrid.Checked Then
            ' The grid extent uses the form's size (Me), not the canvas size, rounded by CInt to a
            ' multiple of gridSize and padded by one cell. A Width of 620 gives 12 * 50 + 50 =
            ' 650.
            actWid = CInt(Me.Width / gridSize) * gridSize + gridSize
            actht = CInt(Me.Height / gridSize) * gridSize + gridSize
            For i = 0 To actht Step smallGrid
                'just draw smaller lines to mark the smallGrid positions
                If CInt(i / gridSize) * gridSize <> i Then
                    e.Graphics.DrawLine(dotcyPen, New Point(0, i), New Point(Me.Width, i))
                End If
            Next
            For i = 0 To actWid Step smallGrid
                'just draw smaller lines to mark the smallGrid positions
                If CInt(i / gridSize) * gridSize <> i Then
                    e.Graphics.DrawLine(dotcyPen, New Point(i, 0), New Point(i, Me.Height))
                End If
            Next
            For i = 0 To actht Step gridSize
                e.Graphics.DrawLine(cyPen, New Point(0, i), New Point(Me.Width, i))
            Next
            For i = 0 To actWid Step gridSize
                e.Graphics.DrawLine(cyPen, New Point(i, 0), New Point(i, Me.Height))
            Next
        End If
        ' Elements are painted in list order, so each later element covers earlier ones. This is
        ' the stacking that butSendtoBack and butBringtoFront change and that MouseDown searches
        ' in reverse.
        For Each c As CShape In cplxShape.CShapes
            Dim poses As List(Of Point) = c.Points
            If poses.Count > 0 Then
                'draw the linesegments
                'First create a path for this CShape. This is needed for the gradient fill.
                Dim pth As New Drawing2D.GraphicsPath
                pth.AddLines(poses.ToArray)
                If c.Fill Then
                    If c.HasGradient Then
                        'draw a gradient. 
                        Dim newAngle As Integer
                        ' LinearGradientBrush angles are in degrees clockwise from the x axis with
                        ' y pointing down, so 90 runs top to bottom. Grad2Color is the start
                        ' colour and FillColor the end: LeftToRight blends from Grad2Color at the
                        ' left edge to FillColor at the right.
                        Select Case c.GradDirection
                            Case CShape.GradDir.LeftToRight
                                newAngle = 0
                            Case CShape.GradDir.RightToLeft
                                newAngle = 180
                            Case CShape.GradDir.LTtoRB
                                newAngle = 45
                            Case CShape.GradDir.RBtoLT
                                newAngle = 225
                            Case CShape.GradDir.RTtoLB
                                newAngle = 135
                            Case CShape.GradDir.LBtoRT
                                newAngle = -45
                            Case CShape.GradDir.TopToBottom
                                newAngle = 90
                            Case CShape.GradDir.BottomtoTop
                                newAngle = -90
                        End Select
                        Using lngrbr As New Drawing2D.LinearGradientBrush(c.Path.GetBounds, c.Grad2Color, c.FillColor, newAngle)
                            e.Graphics.FillPath(lngrbr, pth)
                        End Using
                    Else
                        Using br As Brush = c.FillBrush
                            e.Graphics.FillPath(br, pth)
                        End Using
                    End If
                End If
                Dim curPt, nextPt As Point
                ' The border is drawn one segment at a time, from point i-1 to point i. No closing
                ' segment is added here because butSaveThis_Click stores the first point again at
                ' the end: for A, B, C, A the segments are AB, BC and CA.
                For i = 0 To poses.Count - 1
                    If i = 0 Then
                        curPt = poses(i)
                    Else
                        If i > 1 Then curPt = nextPt
                        nextPt = poses(i)
                        If c.Border Then
                            Using p As New Pen(c.BorderColor, c.BorderSize)
                                e.Graphics.DrawLine(p, curPt, nextPt)
                            End Using
                        End If
                    End If
                Next
                curPt = nextPt
                nextPt = poses(0)
            End If
            ' In edit mode, each selected element gets a yellow box around its bounds.
            If c.Selected And cplxShape.Edit Then
                'it is being edited. Draw a rectangle.
                Dim b As RectangleF = c.Bounds
                e.Graphics.DrawRectangle(selPen, New Rectangle(b.Left, b.Top, b.Width, b.Height))
            End If
        Next
        If cplxShape.Selected And Not cplxShape.Edit Then
            'no shape is chosen for editing. Just draw the rectangle
            Dim b As RectangleF = cplxShape.FinalPath.GetBounds
            e.Graphics.DrawRectangle(selPen, New Rectangle(b.Left, b.Top, b.Width, b.Height))
        End If

        If pts.Count > 2 And chkFillColor.Checked Then
            'we need at least three points to create a shape
            Dim pth As New Drawing2D.GraphicsPath
            'this is a change for the fill to be evenly matched with the outline. 
            'If we include the first point at last, then there would be doubly drawn region which makes the fill look heavy 
            pth.AddLines(pts.ToArray)
            ' The unsaved element takes its style live from the controls rather than from a
            ' CShape, so every control change shows at once.
            If chkGradient.Checked Then
                'create a gradient fill
                Dim newAngle As Integer
                ' Same angle table as for stored elements, keyed by the combo index through the
                ' GradDir enum.
                Select Case cboDir.SelectedIndex
                    Case GradDir.LeftToRight
                        newAngle = 0
                    Case GradDir.RightToLeft
                        newAngle = 180
                    Case GradDir.LTtoRB
                        newAngle = 45
                    Case GradDir.RBtoLT
                        newAngle = 225
                    Case GradDir.RTtoLB
                        newAngle = 135
                    Case GradDir.LBtoRT
                        newAngle = -45
                    Case GradDir.TopToBottom
                        newAngle = 90
                    Case GradDir.BottomtoTop
                        newAngle = -90
                End Select
                Using lngrbr As New Drawing2D.LinearGradientBrush(pth.GetBounds, butGrad2Color.BackColor, butBackColor.BackColor, newAngle)
                    e.Graphics.FillPath(lngrbr, pth)
                End Using
            Else
                Using br As New SolidBrush(butBackColor.BackColor)
                    e.Graphics.FillPath(br, pth)
                End Using
            End If
        End If
        ' Outline of the unsaved element, drawn over its fill.
        If pts.Count > 0 Then
            Dim curPt, nextPt As Point
            For i = 0 To pts.Count - 1
                If i = 0 Then
                    'initialize curPt, nextPt
                    curPt = pts(i)
                    ' While tracking, each point gets a blue 6-pixel dot centred on it to mark it
                    ' as a grab target.
                    If chkTrackMouse.Checked Then e.Graphics.FillEllipse(Brushes.Blue, New Rectangle(curPt.X - 3, curPt.Y - 3, 6, 6))
                    If pts.Count = 1 Then
                        'just draw the point and end the display
                        e.Graphics.SmoothingMode = smod
                        Exit Sub
                    End If
                Else
                    If i > 1 Then curPt = nextPt
                    nextPt = pts(i)
                    If chkTrackMouse.Checked Then e.Graphics.FillEllipse(Brushes.Blue, New Rectangle(nextPt.X - 3, nextPt.Y - 3, 6, 6))
                    ' The preview draws its segments whatever chkBorderSize says; that check box
                    ' is copied into the element only when it is stored.
                    Using p As New Pen(butBordColor.BackColor, CType(nupdBorderSize.Value, Single))
                        e.Graphics.DrawLine(p, curPt, nextPt)
                    End Using
                End If
            Next
            ' pts does not repeat its first point, so the closing edge from the last point back to
            ' the first is drawn separately here, 1 pixel wide.
            curPt = nextPt
            nextPt = pts(0)
            Using p As New Pen(butBordColor.BackColor, 1)
                e.Graphics.DrawLine(p, curPt, nextPt)
            End Using
        End If
        e.Graphics.SmoothingMode = smod
    End Sub

    ''' <summary>
    ''' The Delete key removes the element selected in edit mode from the composite.
    ''' </summary>
    Private Sub Shapemaker_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        'Pressing the delete key while a special shape is selected would delete the shape from the list
        If e.KeyCode = Keys.Delete Then
            If Not currentSel Is Nothing Then
                cplxShape.CShapes.Remove(currentSel)
                CShapeCanvas1.Invalidate()
            End If
        End If
    End Sub

    Private Sub Shapemaker_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CShapeCanvas1.BackColor = Color.White
        cyPen.Width = 1
        cyPen.DashStyle = Drawing.Drawing2D.DashStyle.Solid
        dotcyPen.DashStyle = Drawing.Drawing2D.DashStyle.Dot
        dotcyPen.Width = 1
        selPen.Width = 2
        ' Selecting index 4 fires cboCanvasSize_SelectedIndexChanged, which sizes the canvas from
        ' that entry's text. cboDir index 0 corresponds to LTtoRB.
        cboCanvasSize.SelectedIndex = 4
        cboDir.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Also handles chkSnapPoint, so toggling either box repaints the canvas.
    ''' </summary>
    Private Sub chkShowGrid_CheckedChanged(sender As Object, e As EventArgs) Handles chkShowGrid.CheckedChanged, chkSnapPoint.CheckedChanged
        CShapeCanvas1.Invalidate()
    End Sub

    Private Sub CShapeCanvas1_Click(sender As Object, e As EventArgs) Handles CShapeCanvas1.Click

    End Sub

    ''' <summary>
    ''' Starts an empty composite, first offering to save the current one if it has changes.
    ''' </summary>
    Private Sub butnewShape_Click(sender As Object, e As EventArgs) Handles butnewShape.Click
        'When new shape is clicked, if the current shape contains any edits, then prompt to save
        If cplxShape.IsDirty Then
            ' 2 (AbortRetryIgnore) Or 1 (OkCancel) makes 3, the Yes/No/Cancel button set, so the
            ' Yes and Cancel tests below match buttons the box shows. No discards the shape.
            Dim ans As DialogResult = MsgBox("The current shape contains one or more elements. Do you want to save it?", MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.OkCancel Or MsgBoxStyle.Question)
            If ans = DialogResult.Cancel Then Exit Sub
            If ans = DialogResult.Yes Then
                butSavEShape_Click(Nothing, Nothing)
                ' butSavEShape_Click reports success only through IsDirty: a cancelled prompt or
                ' file dialog, or an exception, leaves it True, and the reset is then abandoned.
                If cplxShape.IsDirty Then
                    Exit Sub
                End If
            End If
        End If
        'If not dirty, get a new shape
        cplxShape = New ComplexShape
        pts.Clear()
        lstPoints.Items.Clear()
        currentSel = Nothing
        newIndex = 0
        cplxShape.Name = ""
        CShapeCanvas1.Invalidate()
        ' With pts just cleared, this only switches tracking on, ready for the first element.
        butnewElement_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' More than one unsaved point triggers a prompt: No discards the points and Yes stores them as
    ''' an element. A single point is discarded without asking.
    ''' </summary>
    Private Sub butnewElement_Click(sender As Object, e As EventArgs) Handles butnewElement.Click
        If pts.Count > 1 Then
            Dim ans As DialogResult = MsgBox("Do you want to add save current element?", MsgBoxStyle.YesNoCancel)
            If ans = DialogResult.Cancel Then Exit Sub
            If ans = DialogResult.No Then
                'Clear number and reutrn
                pts.Clear()
                lstPoints.Items.Clear()
                CShapeCanvas1.Invalidate()
                Exit Sub
            End If
            'save
            butSaveThis_Click(Nothing, Nothing)
        Else
            pts.Clear()
            lstPoints.Items.Clear()
        End If
        ' Turning tracking on runs chkTrackMouse_CheckedChanged, which deselects every element.
        chkTrackMouse.Checked = True
    End Sub

    ''' <summary>
    ''' Increments first, then pads to three digits: nexNum 1 becomes 2 and yields Object-002, 10
    ''' yields Object-010, and 100 and above get no padding.
    ''' </summary>
    Private Function Getnextnumber() As String
        nexNum += 1
        If nexNum < 10 Then
            Getnextnumber = objName & "00" & nexNum
        ElseIf nexNum < 100 Then
            Getnextnumber = objName & "0" & nexNum
        Else
            Getnextnumber = objName & nexNum
        End If
    End Function

    Private Sub butBackColor_Click(sender As Object, e As EventArgs) Handles butBackColor.Click
        Try
            'Edit the fill color
            Dim cw As New SolroRa.Controls.ColorWheel
            cw.Location = Me.Location + butBackColor.Location + butBackColor.Size
            ' With no selection, the picker starts from the button colour and only the button
            ' changes. With a selection, it starts from the element's colour and the pick is
            ' written to both. The border and gradient colour buttons work the same way.
            If currentSel Is Nothing Then
                cw.Color = butBackColor.BackColor
            Else
                cw.Color = currentSel.FillColor
            End If
            If cw.ShowDialog = DialogResult.OK Then
                If currentSel Is Nothing Then
                    butBackColor.BackColor = cw.Color
                Else
                    butBackColor.BackColor = cw.Color
                    currentSel.FillColor = cw.Color
                End If
                CShapeCanvas1.Invalidate()
            End If
        Catch ex As Exception
            DE(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Saves the composite to an XML file chosen by the user, then renders it to a PNG and a
    ''' thumbnail named after that file.
    ''' </summary>
    Private Sub butSavEShape_Click(sender As Object, e As EventArgs) Handles butSavEShape.Click
        'Check if current points need to be saved first, then do it.
        If pts.Count > 0 Then
            ' Same Yes/No/Cancel prompt. Cancel returns before anything is finalised, leaving
            ' IsDirty as it was; No leaves the unsaved points out of the file.
            Dim ans As DialogResult = MsgBox("There are some edited points. Do you want to save them too?", MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.OkCancel Or MsgBoxStyle.Question)
            If ans = DialogResult.Cancel Then Exit Sub
            If ans = DialogResult.Yes Then
                butSaveThis_Click(Nothing, Nothing)
            End If
        End If
        'Save the shape.  Once  the shape is saved, it cannot be edited (without creating a copy) 
        Try
            'Finalize the shape for saving
            butFinalize_Click(Nothing, Nothing)
            'Get the file
            Dim css As New CShapeSaver(epth)
            If css.ShowDialog = DialogResult.OK Then
                fname = css.FileName
            Else
                Exit Sub
            End If
            ' The parent folder is created first, then the folder itself, for both the XML
            ' location and the image location.
            If Not Directory.Exists(epth) Then
                If Not Directory.Exists(Path.GetDirectoryName(epth)) Then
                    Directory.CreateDirectory(Path.GetDirectoryName(epth))
                End If
                Directory.CreateDirectory(epth)
            End If
            If Not Directory.Exists(imgpth) Then
                If Not Directory.Exists(Path.GetDirectoryName(imgpth)) Then
                    Directory.CreateDirectory(Path.GetDirectoryName(imgpth))
                End If
                Directory.CreateDirectory(imgpth)
            End If
            ' The composite takes its name from the chosen file, and both image file names are
            ' built from that name.
            cplxShape.Name = Path.GetFileNameWithoutExtension(fname)
            Dim xmlD As XmlDocument = (New CSSerializable).GetXMLDoc(cplxShape)
            ' The second argument False makes the writer overwrite an existing file rather than
            ' append to it.
            Dim sw As New StreamWriter(fname, False)
            xmlD.Save(sw)
            sw.Flush()
            sw.Close()
            sw.Dispose()
            'No longer dirty
            cplxShape.IsDirty = False
            'Save the image as well
            Dim bmp2 As New Bitmap(cplxShape.Width, cplxShape.Height)
            bmp2.MakeTransparent()
            Dim bmpGraphics As Graphics = Graphics.FromImage(bmp2)

            bmpGraphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            cplxShape.RenderImage(bmpGraphics)
            bmpGraphics.Dispose()
            'Save the image as the name of the file
            Dim imgFile As String = imgpth & "\" & cplxShape.Name & ".png"
            ' Any older image with the same name is deleted first, so the new one replaces it.
            If File.Exists(imgFile) Then
                File.Delete(imgFile)
            End If
            bmp2.Save(LocalPath(imgFile))
            'Save the thumbnail
            Dim bmp3 As New Bitmap(48, 48)
            bmp3.MakeTransparent()
            Dim grph As Graphics = Graphics.FromImage(bmp3)
            grph.DrawImage(bmp2, New Rectangle(0, 0, 48, 48))
            grph.DrawRectangle(Pens.Black, New Rectangle(0, 0, 47, 47))
            grph.Dispose()
            bmp2.Dispose()
            bmp3.Save(LocalPath(imgpth & "\" & cplxShape.Name & "_thumb.png"))
            bmp3.Dispose()
        Catch ex As Exception
            DE(ex)
        End Try
    End Sub

    Private Sub pnlWorkspace_Paint(sender As Object, e As PaintEventArgs) Handles pnlWorkspace.Paint

    End Sub

    ''' <summary>
    ''' Turns the unsaved points into a stored element styled from the current controls, then clears
    ''' the points for the next element.
    ''' </summary>
    Private Sub butSaveThis_Click(sender As Object, e As EventArgs) Handles butSaveThis.Click
        'Capture the shape in the list and create a new shape with these points.
        'complete the shape
        If pts.Count > 0 Then
            Dim cshp As New CShape
            For Each p As Point In pts
                cshp.Points.Add(p)
            Next
            ' Repeating the first point closes the stored outline, which Paint's segment loop
            ' depends on because it adds no closing edge of its own.
            cshp.Points.Add(pts(0))
            cshp.Fill = chkFillColor.Checked
            cshp.FillColor = butBackColor.BackColor
            cshp.Border = chkBorderSize.Checked
            cshp.BorderSize = CType(nupdBorderSize.Value, Integer)
            cshp.BorderColor = butBordColor.BackColor
            cshp.Grad2Color = butGrad2Color.BackColor
            cshp.HasGradient = chkGradient.Checked
            ' The combo index is stored directly, and Paint maps it back through CShape.GradDir.
            cshp.GradDirection = cboDir.SelectedIndex
            cshp.Name = Getnextnumber()
            cplxShape.CShapes.Add(cshp)
            cplxShape.IsDirty = True
            pts.Clear()
            lstPoints.Items.Clear()
            newIndex = 0
            CShapeCanvas1.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' Entering or leaving tracking mode deselects every element. Continuous capture can only be
    ''' switched while tracking.
    ''' </summary>
    Private Sub chkTrackMouse_CheckedChanged(sender As Object, e As EventArgs) Handles chkTrackMouse.CheckedChanged
        'If tracking is asked for, then deselect everything
        For Each c As CShape In cplxShape.CShapes
            c.Selected = False
        Next
        currentSel = Nothing
        chkContinuous.Enabled = chkTrackMouse.Checked
    End Sub

    Private Sub cboCanvasSize_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCanvasSize.SelectedIndexChanged
        ' Text such as 400x300 is split at the x and converted to 400 and 300. The 2 added pixels
        ' are the margin butFinalize_Click subtracts, giving a 402x302 canvas.
        CShapeCanvas1.Size = New Size(cboCanvasSize.Text.Split("x")(0), cboCanvasSize.Text.Split("x")(1)) + New Size(2, 2)
    End Sub

    ''' <summary>
    ''' Switches MouseDown and MouseMove to selecting and moving single elements instead of the
    ''' whole composite.
    ''' </summary>
    Private Sub butEditShape_Click(sender As Object, e As EventArgs) Handles butEditShape.Click
        Try
            cplxShape.Edit = True
            cplxShape.IsDirty = True
            CShapeCanvas1.Invalidate()
        Catch ex As Exception
            DE(ex)
        End Try
    End Sub
    Private Sub butBordColor_Click(sender As Object, e As EventArgs) Handles butBordColor.Click
        'Edit the border color
        Dim cw As New SolroRa.Controls.ColorWheel
        cw.Location = Me.Location + butBordColor.Location + butBordColor.Size
        If currentSel Is Nothing Then
            cw.Color = butBordColor.BackColor
        Else
            cw.Color = currentSel.BorderColor
        End If
        If cw.ShowDialog = DialogResult.OK Then
            If currentSel Is Nothing Then
                butBordColor.BackColor = cw.Color
            Else
                butBordColor.BackColor = cw.Color
                currentSel.BorderColor = cw.Color
            End If
            CShapeCanvas1.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' Without a selection, this only repaints the preview when there are points. With a selection,
    ''' it writes Fill and, when checked, the button's fill colour into the element.
    ''' </summary>
    Private Sub chkFillColor_CheckedChanged(sender As Object, e As EventArgs) Handles chkFillColor.CheckedChanged
        If currentSel Is Nothing Then
            If pts.Count = 0 Then Exit Sub
        Else
            If chkFillColor.Checked Then
                currentSel.Fill = True
                currentSel.FillColor = butBackColor.BackColor
            Else
                currentSel.Fill = False
            End If
        End If
        CShapeCanvas1.Invalidate()
    End Sub

    ''' <summary>
    ''' Same pattern for the border: checking it copies the border colour and width from the
    ''' controls into the selected element.
    ''' </summary>
    Private Sub chkBorderSize_CheckedChanged(sender As Object, e As EventArgs) Handles chkBorderSize.CheckedChanged
        If currentSel Is Nothing Then
            If pts.Count = 0 Then Exit Sub
            CShapeCanvas1.Invalidate()
        Else
            If chkBorderSize.Checked Then
                currentSel.Border = True
                currentSel.BorderColor = butBordColor.BackColor
                currentSel.BorderSize = CType(nupdBorderSize.Value, Integer)
                CShapeCanvas1.Invalidate()
            Else
                currentSel.Border = False
                CShapeCanvas1.Invalidate()
            End If
        End If
    End Sub

    ''' <summary>
    ''' This also fires when MouseDown loads a selected element's width into the control, which just
    ''' writes the same value back.
    ''' </summary>
    Private Sub nupdBorderSize_ValueChanged(sender As Object, e As EventArgs) Handles nupdBorderSize.ValueChanged
        If Not currentSel Is Nothing Then currentSel.BorderSize = CType(nupdBorderSize.Value, Integer)
        CShapeCanvas1.Invalidate()
    End Sub

    Private Sub tlstpSendtoBack_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Moving the element one step down the list paints it one layer further back; index 0 is
    ''' already the backmost element.
    ''' </summary>
    Private Sub butSendtoBack_Click(sender As Object, e As EventArgs) Handles butSendtoBack.Click
        If Not currentSel Is Nothing Then
            'Send the current shape to low down the list (this will send it backwards)
            Dim nndx As Integer = cplxShape.CShapes.IndexOf(currentSel)
            If nndx > 0 Then
                Dim c As CShape = currentSel
                cplxShape.CShapes.RemoveAt(nndx)
                cplxShape.CShapes.Insert(nndx - 1, c)
                CShapeCanvas1.Invalidate()
            End If
        End If
    End Sub

    ''' <summary>
    ''' One step up the list paints the element one layer further forward; the last index is already
    ''' frontmost.
    ''' </summary>
    Private Sub butBringtoFront_Click(sender As Object, e As EventArgs) Handles butBringtoFront.Click
        If Not currentSel Is Nothing Then
            'Move the current shape up the list (this will bring it forwards)
            Dim nndx As Integer = cplxShape.CShapes.IndexOf(currentSel)
            If nndx < cplxShape.CShapes.Count - 1 Then
                Dim c As CShape = currentSel
                cplxShape.CShapes.RemoveAt(nndx)
                cplxShape.CShapes.Insert(nndx + 1, c)
                CShapeCanvas1.Invalidate()
            End If
        End If
    End Sub

    Private Sub butFinalize_Click(sender As Object, e As EventArgs) Handles butFinalize.Click
        ' The saved size is the canvas size without the 2-pixel margin that cboCanvasSize adds.
        cplxShape.Size = CShapeCanvas1.Size - New Size(2, 2)
        cplxShape.FinalizeforSave(False)
        cplxShape.IsDirty = True
    End Sub

    Private Sub pnlWorkspace_Resize(sender As Object, e As EventArgs) Handles pnlWorkspace.Resize
        'center the canvas
        Dim ptTarget As Point
        ' Centres the canvas in the panel. On an axis where the canvas is larger, that coordinate
        ' is pinned to 0 so the canvas starts at the edge. A 402-wide canvas in an 800-wide panel
        ' gets x = 400 - 201 = 199.
        If CShapeCanvas1.Width / 2 > pnlWorkspace.Width / 2 And CShapeCanvas1.Height / 2 > pnlWorkspace.Height / 2 Then
            ptTarget = New Point(0, 0)
        ElseIf CShapeCanvas1.Width / 2 > pnlWorkspace.Width / 2 Then
            ptTarget = New Point(0, (pnlWorkspace.Height / 2) - (CShapeCanvas1.Height / 2))
        ElseIf CShapeCanvas1.Height / 2 > pnlWorkspace.Height / 2 Then
            ptTarget = New Point((pnlWorkspace.Width / 2) - (CShapeCanvas1.Width / 2), 0)
        Else
            ptTarget = New Point((pnlWorkspace.Width / 2) - (CShapeCanvas1.Width / 2), (pnlWorkspace.Height / 2) - (CShapeCanvas1.Height / 2))
        End If
        CShapeCanvas1.Location = ptTarget
    End Sub

    Private Sub CShapeCanvas1_Resize(sender As Object, e As EventArgs) Handles CShapeCanvas1.Resize
        ' Any canvas size change, from the combo or from opening a file, recentres the canvas.
        pnlWorkspace_Resize(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Without a selection, this only repaints the preview. With a selection, checking it stores
    ''' HasGradient and the second colour in the element, but not the direction.
    ''' </summary>
    Private Sub chkGradient_CheckedChanged(sender As Object, e As EventArgs) Handles chkGradient.CheckedChanged
        If currentSel Is Nothing Then
            If pts.Count = 0 Then Exit Sub
        Else
            If chkGradient.Checked Then
                currentSel.HasGradient = True
                currentSel.Grad2Color = butGrad2Color.BackColor
            Else
                currentSel.HasGradient = False
            End If
        End If
        CShapeCanvas1.Invalidate()
    End Sub

    Private Sub Shapemaker_ImeModeChanged(sender As Object, e As EventArgs) Handles Me.ImeModeChanged
        ' Any IME mode change puts the canvas size combo back to entry 4, which also resizes the
        ' canvas.
        cboCanvasSize.SelectedIndex = 4
    End Sub

    ''' <summary>
    ''' Loads a composite from an XML file chosen in the open dialog, after the same save prompt
    ''' that the new and exit handlers use.
    ''' </summary>
    Private Sub butOpenShape_Click(sender As Object, e As EventArgs) Handles butOpenShape.Click
        Try
            Dim b As DialogResult
            If cplxShape.IsDirty Then
                b = MsgBox("The current shape contains one or more elements. Do you want to save it?", MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.OkCancel Or MsgBoxStyle.Question)
                If b = DialogResult.Cancel Then Exit Sub
                If b = DialogResult.Yes Then
                    butSavEShape_Click(Nothing, Nothing)
                    If cplxShape.IsDirty Then Exit Sub
                End If
            End If
            Dim cso As New CShapeOpener(epth)
            If cso.ShowDialog = DialogResult.OK Then
                Dim css As New CSSerializable
                cplxShape = css.GetComplexShape(cso.FileNAme)
                ' The canvas gets the saved size with the 2-pixel margin that butFinalize takes off.
                CShapeCanvas1.Size = cplxShape.Size + New Size(2, 2)
                ' With a DropDownList style, setting Text selects the matching entry, if any.
                cboCanvasSize.Text = cplxShape.Size.Width & "x" & cplxShape.Size.Height
                CShapeCanvas1.Invalidate()
            End If
            cso = Nothing
        Catch ex As Exception
            DE(ex)
        End Try
    End Sub

    Private Sub butMergePaths_Click(sender As Object, e As EventArgs)
        'Remove the last point of each shape and merge the paths into one shape
        Dim p As New GraphicsPath
        For Each c As CShape In cplxShape.CShapes
            ' Drops the closing copy of the first point that butSaveThis_Click appended. AddPath
            ' with connect True then joins each element's figure to the previous one.
            c.Points.RemoveAt(c.Points.Count - 1)
            p.AddPath(c.Path, True)
        Next
        'Now clear the shapes from the list and add a new shape with this path's points
        cplxShape.CShapes.Clear()
        Dim cs As New CShape
        ' The merged path points are converted to integer coordinates. The single replacement
        ' element takes its style from the current controls, not from the original elements.
        For Each pp As PointF In p.PathPoints
            cs.Points.Add(New Point(pp.X, pp.Y))
        Next
        cs.Fill = chkFillColor.Checked
        cs.FillColor = butBackColor.BackColor
        cs.Border = chkBorderSize.Checked
        cs.BorderSize = CType(nupdBorderSize.Value, Integer)
        cs.BorderColor = butBordColor.BackColor
        cs.Grad2Color = butGrad2Color.BackColor
        cs.HasGradient = chkGradient.Checked
        cs.GradDirection = cboDir.SelectedIndex
        cs.Name = Getnextnumber()
        cplxShape.CShapes.Add(cs)
        cplxShape.IsDirty = True
        CShapeCanvas1.Invalidate()
    End Sub

    Private Sub chkContinuous_CheckedChanged(sender As Object, e As EventArgs) Handles chkContinuous.CheckedChanged
        continuousTrack = chkContinuous.Checked
    End Sub

    Private Sub butExit_Click(sender As Object, e As EventArgs) Handles butExit.Click
        ' Same save prompt: Cancel, or a save that leaves the shape dirty, keeps the form open.
        If cplxShape.IsDirty Then
            Dim ans As DialogResult = MsgBox("The current shape contains one or more elements. Do you want to save it?", MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.OkCancel Or MsgBoxStyle.Question)
            If ans = DialogResult.Cancel Then Exit Sub
            If ans = DialogResult.Yes Then
                butSavEShape_Click(Nothing, Nothing)
                If cplxShape.IsDirty Then
                    'No save
                    Exit Sub
                End If
            End If
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' The direction is stored on the selected element only while chkGradient is checked; without a
    ''' selection, the preview repaints only when a gradient is shown.
    ''' </summary>
    Private Sub cboDir_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboDir.SelectedIndexChanged
        If currentSel Is Nothing Then
            If pts.Count = 0 Then Exit Sub
            If chkGradient.Checked Then CShapeCanvas1.Invalidate()
        Else
            If chkGradient.Checked Then
                currentSel.GradDirection = cboDir.SelectedIndex
                CShapeCanvas1.Invalidate()
            End If
        End If
    End Sub

    Private Sub butGrad2Color_Click(sender As Object, e As EventArgs) Handles butGrad2Color.Click
        'Edit the gradient color
        Dim cw As New SolroRa.Controls.ColorWheel
        cw.Location = Me.Location + butGrad2Color.Location + butGrad2Color.Size
        If currentSel Is Nothing Then
            cw.Color = butGrad2Color.BackColor
        Else
            cw.Color = currentSel.Grad2Color
        End If
        If cw.ShowDialog = DialogResult.OK Then
            If currentSel Is Nothing Then
                butGrad2Color.BackColor = cw.Color
            Else
                butGrad2Color.BackColor = cw.Color
                currentSel.Grad2Color = cw.Color
            End If
            CShapeCanvas1.Invalidate()
        End If
    End Sub

    Private Sub CShapeCanvas1_MouseCaptureChanged(sender As Object, e As EventArgs) Handles CShapeCanvas1.MouseCaptureChanged

    End Sub

    Private Sub lstPoints_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstPoints.SelectedIndexChanged
    End Sub

    Private Sub lstPoints_KeyPress(sender As Object, e As KeyPressEventArgs) Handles lstPoints.KeyPress

    End Sub

    ''' <summary>
    ''' The Delete key in the point list removes the selected point from both pts and the list.
    ''' </summary>
    Private Sub lstPoints_KeyDown(sender As Object, e As KeyEventArgs) Handles lstPoints.KeyDown
        'Pressing the delete key removes the selected point from the list
        If e.KeyCode = Keys.Delete Then
            If lstPoints.SelectedItems.Count > 0 Then
                If pts.Count > 0 Then
                    ' pts is updated first, while SelectedIndex still names the point; removing
                    ' the list entry afterwards changes SelectedIndex, so reversing the two steps
                    ' would remove the wrong point from pts.
                    pts.RemoveAt(lstPoints.SelectedIndex)
                    lstPoints.Items.RemoveAt(lstPoints.SelectedIndex)
                    CShapeCanvas1.Invalidate()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Discards all unsaved points of the element being drawn.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If pts.Count > 0 Then
            pts.Clear()
            lstPoints.Items.Clear()
            CShapeCanvas1.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' The copy is shifted 10 pixels right and down and appended, so it is painted on top of the
    ''' original.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        'create a clone of the element and add it to the current shape
        If Not currentSel Is Nothing Then
            Dim cln As CShape = currentSel.Clone
            cplxShape.CShapes.Add(cln)
            cln.ShiftPoints(New Point(10, 10))
            CShapeCanvas1.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' Removes the element selected in edit mode, the same as pressing Delete on the form.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        'Delete the currently selected shape
        If Not currentSel Is Nothing Then
            cplxShape.CShapes.Remove(currentSel)
            CShapeCanvas1.Invalidate()
        End If
    End Sub
End Class

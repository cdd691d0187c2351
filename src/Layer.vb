''' <summary>
''' Shows one shape as a row in a layer list: its thumbnail, its name, a visibility toggle button
''' and a border, with the row turning cyan while selected. A click selects the row and raises
''' LayerSelected. A double-click opens a borderless text box over the name, and leaving that box
''' commits the rename. The row listens to its shape, repainting when the name or thumbnail changes
''' and rebuilding the thumbnail when a property changes. Toggling the button writes the shape's
''' IsVisible and raises layervisibilityChanged so the owner can react.
''' </summary>
Public Class Layer
    Inherits Control
    Public Event LayerSelected(ByVal sender As Layer)
    Public Event layervisibilityChanged(ByVal sender As Layer)

    Private WithEvents _sh As IShape
    Private WithEvents t As New TextBox
    Private WithEvents _eye As New CheckBox

    Public Property Selected As Boolean
        Get
            Return _sel
        End Get
        Set(value As Boolean)
            _sel = value
            If value Then
                Me.BackColor = Color.Cyan
                RaiseEvent LayerSelected(Me)
            Else
                Me.BackColor = Color.White
            End If
        End Set
    End Property
    Dim _sel As Boolean
    Dim borderpen As New Pen(Color.Black, 1)
    Public Sub New(l As IShape)
        Me.Height = 40
        _sh = l

        _eye.Appearance = Appearance.Button
        _eye.Size = New Size(20, 20)
        _eye.AutoSize = False
        _eye.FlatStyle = FlatStyle.Flat
        _eye.Anchor = AnchorStyles.Right

        ' Anchored to the right, so the button keeps its distance from the right edge as the row
        ' is resized.
        _eye.Location = New Point(Me.Width - 26, 10)
        _eye.Text = ""
        _eye.Image = My.Resources.eyeopen
        Me.Controls.Add(_eye)
        t.BorderStyle = BorderStyle.None
        ' This is the same point where Layer_Paint draws the name, so the edit box sits over the
        ' label.
        t.Location = New Point(44, 12)
        Me.Selected = False
        Me.Controls.Add(t)
        t.Hide()
        ' Checked means hidden. It is set last, after the handlers are wired, so a hidden shape
        ' fires CheckedChanged here, which shows the closed eye and raises layervisibilityChanged.
        _eye.Checked = Not l.IsVisible
    End Sub

    Public ReadOnly Property Shape As IShape
        Get
            Return _sh
        End Get
    End Property

    Private Sub Layer_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        If Shape.Thumbnail IsNot Nothing Then
            e.Graphics.DrawImage(Shape.Thumbnail, New Point(4, 4))
        End If
        Using f As New Font("Arial", 10, FontStyle.Regular)
            e.Graphics.DrawString(Shape.Name, f, Brushes.Black, New Point(44, 12))
        End Using
        e.Graphics.DrawRectangle(borderpen, New Rectangle(1, 1, Me.Width - 2, Me.Height - 2))
    End Sub

    Private Sub _sh_MetaChanged(sender As IShape) Handles _sh.NameChanged, _sh.ThumbnailChanged
        Me.Invalidate()
    End Sub

    Private Sub _sh_PropertyChanged(sender As IShape) Handles _sh.PropertyChanged
        ' Rebuilds the thumbnail that Layer_Paint draws at (4, 4).
        sender.MakeThumbnail()
    End Sub

    Private Sub Layer_DoubleClick(sender As Object, e As EventArgs) Handles Me.DoubleClick
        t.Show()
        t.Width = Me.Width - 100

        t.Text = Shape.Name
        t.SelectAll()

    End Sub

    ''' <summary>
    ''' The rename is committed on focus loss. Empty or blank text keeps the old name; any other
    ''' text is stored trimmed.
    ''' </summary>
    Private Sub t_LostFocus(sender As Object, e As EventArgs) Handles t.LostFocus
        ' Focus can be lost while the box is hidden, so only an open edit commits.
        If t.Visible Then
            If Not String.IsNullOrWhiteSpace(t.Text) Then
                Shape.Name = t.Text.Trim()
                Me.Invalidate()
            End If

            t.Hide()
        End If
    End Sub

    Private Sub Layer_MouseClick(sender As Object, e As MouseEventArgs) Handles Me.MouseClick
        Selected = True
        RaiseEvent LayerSelected(Me)
    End Sub

    Private Sub _eye_CheckedChanged(sender As Object, e As EventArgs) Handles _eye.CheckedChanged
        Shape.IsVisible = Not _eye.Checked
        If _eye.Checked Then
            _eye.Image = My.Resources.eyeclose
        Else
            _eye.Image = My.Resources.eyeopen
        End If
        RaiseEvent layervisibilityChanged(Me)
    End Sub

End Class

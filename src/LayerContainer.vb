Public Class LayerContainer
    Inherits Panel

    ''' <summary>
    ''' Layer last reported by a child's LayerSelected event; RemoveLayer, MoveDown, MoveUp and
    ''' Duplicate act on it, and it is reset to Nothing on clear or remove.
    ''' </summary>
    Private selLayer As Layer

#Region "Events"
    Public Event ALayerSelected(l As Layer)
    Public Event LayerAdded(l As Layer)
    Public Event LayerVisibilityChanged(l As Layer)
    Public Event LayerGoneDown(l As Layer)
    Public Event LayerGoneUp(l As Layer)
    Public Event LayerRemoved(l As Layer)
    Public Event LayersCleared()
#End Region

    Public Sub New()
        AutoSize = True
    End Sub

    Public Sub Duplicate()
        If Me.Controls.Count = 0 Then Exit Sub
        Dim s As IShape = selLayer.Shape.Clone
        Dim ly As New Layer(s)

        AddLayer(ly)
    End Sub

    ''' <summary>
    ''' New layers are appended to Controls, so higher indexes hold newer layers and sit nearer the
    ''' top; the loop pushes every child, the new one included, down by its height, then the new one
    ''' returns to Top 0.
    ''' </summary>
    Public Sub AddLayer(l As Layer)
        Me.Controls.Add(l)
        AddHandler l.LayerSelected, AddressOf LayerSelected
        AddHandler l.layervisibilityChanged, AddressOf LayerVisibility

        For Each c As Layer In Me.Controls
            c.Top += l.Height
        Next

        l.Top = 0

        l.Width = Me.Width
        l.Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right
        RaiseEvent LayerAdded(l)

        l.Selected = True
    End Sub


    Public Sub ClearLayers()
        ' Handlers are detached before Controls.Clear so the removed layers stop calling back into
        ' this container.
        For Each l As Layer In Me.Controls
            RemoveHandler l.LayerSelected, AddressOf LayerSelected
            RemoveHandler l.layervisibilityChanged, AddressOf LayerVisibility
        Next
        selLayer = Nothing
        Me.Controls.Clear()

        RaiseEvent LayersCleared()
    End Sub

    ''' <summary>
    ''' Keeps one selection by clearing every other selected layer before ALayerSelected is raised.
    ''' </summary>
    Private Sub LayerSelected(l As Layer)
        selLayer = l
        For Each c As Layer In Me.Controls
            If Not (l Is c) Then
                If c.Selected Then c.Selected = False
            End If
        Next
        RaiseEvent ALayerSelected(l)
    End Sub

    Private Sub LayerVisibility(l As Layer)
        RaiseEvent LayerVisibilityChanged(l)
    End Sub

    Public Sub RemoveLayer()
        If selLayer Is Nothing = False Then
            RemoveHandler selLayer.LayerSelected, AddressOf LayerSelected
            RemoveHandler selLayer.layervisibilityChanged, AddressOf LayerVisibility

            Dim selIndex As Integer = 0

            selIndex = Me.Controls.IndexOf(selLayer)

            Me.Controls.Remove(selLayer)
            ' Raised before selLayer is reset, so handlers still receive the removed layer.
            RaiseEvent LayerRemoved(selLayer)
            selLayer = Nothing

            ' Restacks from the highest index down, putting the last index at Top 0 and closing
            ' the gap.
            Dim top As Integer = 0
            For i As Integer = Me.Controls.Count - 1 To 0 Step -1
                Dim c As Layer = CType(Me.Controls(i), Layer)
                c.Top = top
                top += c.Height
            Next
            ' Selects the layer now at the removed index, or the last one; with three layers,
            ' removing index 2 selects index 1.
            If Me.Controls.Count > 0 Then
                If selIndex > Me.Controls.Count - 1 Then
                    CType(Me.Controls(Me.Controls.Count - 1), Layer).Selected = True
                Else
                    CType(Me.Controls(selIndex), Layer).Selected = True
                End If
            Else
                RaiseEvent LayersCleared()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Swaps positions with the layer at the next lower index, just below it, then takes that index
    ''' so index order matches the stack; returns False with no selection or at index 0.
    ''' </summary>
    Public Function MoveDown() As Boolean

        If selLayer Is Nothing = True Then Return False
        Dim ind As Integer = Me.Controls.IndexOf(selLayer)
        If ind = 0 Then Return False

        Dim lStart As Point = selLayer.Location
        Dim c As Layer = CType(Me.Controls(ind - 1), Layer)
        Dim lEnd As Point = c.Location

        c.Location = lStart
        selLayer.Location = lEnd
        Me.Controls.SetChildIndex(selLayer, ind - 1)

        RaiseEvent LayerGoneDown(selLayer)

        Return True
    End Function

    ''' <summary>
    ''' Mirror of MoveDown toward the top; returns False at the last index.
    ''' </summary>
    Public Function MoveUp() As Boolean
        If selLayer Is Nothing = True Then Return False
        Dim ind As Integer = Me.Controls.IndexOf(selLayer)
        If ind >= Me.Controls.Count - 1 Then Return False

        Dim lStart As Point = selLayer.Location
        Dim c As Layer = CType(Me.Controls(ind + 1), Layer)
        Dim lEnd As Point = c.Location

        c.Location = lStart
        selLayer.Location = lEnd
        Me.Controls.SetChildIndex(selLayer, ind + 1)

        RaiseEvent LayerGoneUp(selLayer)

        Return True
    End Function
End Class

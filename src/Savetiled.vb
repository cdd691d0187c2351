''' <summary>
''' Dialog that repeats one image in a grid and saves the result. The constructor builds a 10 by 10
''' board of label tiles as a preview. The column and row up-downs call EnableTiles, which lights
''' the top-left block of tiles and shows the final pixel size. OK draws the image across a new
''' bitmap and saves it as PNG when isTransp is set, otherwise as JPEG.
''' </summary>
Public Class Savetiled
    Private tiles(99) As Label '100 tiles
    Private img As Image
    Private isTransp As Boolean
    Public Sub New(ByVal img As Image, isTransp As Boolean)

        ' This call is required by the designer.
        InitializeComponent()

        Me.isTransp = isTransp
        ' Tiles are 20px with a 2px gap, so each step moves 22px from the start point 182,20.
        Dim x As Integer = 182, y As Integer = 20, col = 1, row As Integer = 1

        ' Add any initialization after the InitializeComponent() call.
        For tileNum = 0 To 99
            tiles(tileNum) = New Label
            Controls.Add(tiles(tileNum))
            With tiles(tileNum)
                .Size = New System.Drawing.Size(20, 20)
                .BackColor = Color.DarkGray
                .BorderStyle = Windows.Forms.BorderStyle.FixedSingle
                ' Every tenth tile wraps to a new row: tile 10 goes to 182,42 as column 1, row 2.
                If tileNum Mod 10 = 0 And tileNum > 0 Then
                    x = 182
                    y += 22
                    row += 1
                    col = 1
                End If
                .Location = New Point(x, y)
                ' EnableTiles reads this 1-based "col,row" tag; for example, tile 23 gets "4,3".
                .Tag = col & "," & row
                col += 1
                x += 22
            End With
        Next
        Me.img = img

        lblTileSize.Text = "Tile size: " & img.Width & "px x " & img.Height & "px"
        'select the first tile
        tiles(0).BackColor = Color.White
    End Sub

    Private Sub nupdCols_ValueChanged(sender As Object, e As EventArgs) Handles nupdCols.ValueChanged

        EnableTiles(nupdCols.Value, nupdRows.Value)
    End Sub
    Public Sub EnableTiles(ByVal cols As Integer, ByVal rows As Integer)
        ' The tiles check covers calls made before the constructor has created the labels.
        If cols = 0 Or rows = 0 OrElse tiles(0) Is Nothing Then Exit Sub
        For i = 0 To 99
            Dim tag As String() = tiles(i).Tag.split(",")
            ' The string parts are compared to the counts by implicit conversion. With 3 columns
            ' and 2 rows, tile "2,2" turns white and tile "4,1" stays gray.
            If tag(1) <= rows Then
                If tag(0) <= cols Then
                    tiles(i).BackColor = Color.White
                Else
                    tiles(i).BackColor = Color.DarkGray

                End If
            Else
                tiles(i).BackColor = Color.DarkGray

            End If
        Next
        ' For a 64 by 32 image with 3 columns and 2 rows, this shows 192px 64px.
        lblFinalSize.Text = "Final size: " & img.Width * cols & "px " & img.Height * rows & "px "
    End Sub

    Private Sub nupdRows_ValueChanged(sender As Object, e As EventArgs) Handles nupdRows.ValueChanged
        EnableTiles(nupdCols.Value, nupdRows.Value)
    End Sub

    Private Sub butOK_Click(sender As Object, e As EventArgs) Handles butOK.Click

        Dim bmp = New Bitmap(CInt(img.Width * nupdCols.Value), CInt(img.Height * nupdRows.Value))
        Dim g = Graphics.FromImage(bmp)
        For i As Integer = 0 To nupdCols.Value
            For j As Integer = 0 To nupdRows.Value
                ' Copy i,j is placed i image widths across and j image heights down.
                g.DrawImage(img, New Point(i * img.Width, j * img.Height))
            Next
        Next
        Dim SD = New SaveFileDialog
        ' PNG keeps the alpha channel, which JPEG cannot store.
        If isTransp Then
            SD.Filter = "PNG Files(*.png)|*.png"
        Else
            SD.Filter = "JPG Files(*.jpg)|*.jpg"
        End If
        If SD.ShowDialog = DialogResult.OK Then
            If isTransp Then
                bmp.Save(SD.FileName, System.Drawing.Imaging.ImageFormat.Png)
            Else
                bmp.Save(SD.FileName, System.Drawing.Imaging.ImageFormat.Jpeg)
            End If
        End If
        ' These objects are released whether the save went ahead or was cancelled.
        g.Dispose()
        bmp.Dispose()
        SD.Dispose()
        Close()
    End Sub

    Private Sub butCancel_Click(sender As Object, e As EventArgs) Handles butCancel.Click
        Close()
    End Sub
End Class

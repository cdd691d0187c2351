''' <summary>
''' Dialog that lets the user pick a square pattern size from a drop-down. When
''' ComFun.IsLimitedEdition is set it offers the shorter list and shows Label2; otherwise it offers
''' the full list and hides Label2. OK and Cancel only set DialogResult and close, leaving the
''' chosen text in cboSize.
''' </summary>
Public Class PatternSize
    Dim fullEdSizes As String() = New String() {"50x50", "100x100", "256x256", "400x400", "512x512", "800x800", "1024x1024",
                            "1200x1200", "2048x2048"}
    Dim limitedEdSizes As String() = New String() {"50x50", "100x100", "256x256", "400x400"}

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        If ComFun.IsLimitedEdition Then
            cboSize.Items.AddRange(limitedEdSizes)
            ' Index 3 is 400x400, the largest limited-edition size.
            cboSize.SelectedIndex = 3
            Label2.Show()
        Else
            cboSize.Items.AddRange(fullEdSizes)
            ' Index 4 makes 512x512 the default in the full list.
            cboSize.SelectedIndex = 4
            Label2.Hide()
        End If
    End Sub
    Public Sub New(oldSize As Size)

        'set the component details
        InitializeComponent()

        If ComFun.IsLimitedEdition Then
            cboSize.Items.AddRange(limitedEdSizes)
            cboSize.SelectedIndex = 3
            Label2.Show()
        Else
            cboSize.Items.AddRange(fullEdSizes)
            cboSize.SelectedIndex = 4
            Label2.Hide()
        End If
        'show the existing size.
        cboSize.Text = oldSize.Width & "x" & oldSize.Height

    End Sub

    Private Sub butOK_Click(sender As Object, e As EventArgs) Handles butOK.Click

        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub butCancel_Click(sender As Object, e As EventArgs) Handles butCancel.Click

        DialogResult = DialogResult.Cancel
        Close()
    End Sub

    Private Sub PatternSize_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub
End Class

''' <summary>
''' On load, shows the version as major.minor.build and the application description, then starts a
''' two-second timer whose first tick stops it and closes the form.
''' </summary>
Public Class SplashScreen
    Dim WithEvents tmr As New Timer()

    Private Sub SplashScreen_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        tmr.Interval = 2000
        tmr.Enabled = True
        Dim ver = My.Application.Info.Version
        lblVersion.Text = $"{ver.Major}.{ver.Minor}.{ver.Build}"
        lblDescription.Text = My.Application.Info.Description
    End Sub

    Private Sub tmr_Tick(sender As Object, e As EventArgs) Handles tmr.Tick
        tmr.Enabled = False
        Me.Close()
    End Sub
End Class

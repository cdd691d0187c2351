Imports System.Threading

''' <summary>
''' Jobs 1, 13 and 14: the start, Help, and the author kept across a close.
''' </summary>
Public Class StartTests
    Private Shared ReadOnly Settings As SolroRa.Applications.My.MySettings = SolroRa.Applications.My.MySettings.Default

    <Fact>
    Sub Start_MakesTheFolderTreeAndA512CanvasAndRestoresTheAuthor()
        If Directory.Exists(Content) Then Directory.Delete(Content, True)
        Settings.Author = "Ann Author"
        Dim f = Started()
        For Each folder In {"Patterns", "Images", "Custom Shapes/Editable", "Custom Shapes/Images"}
            Assert.True(Directory.Exists(Path.Combine(Content, folder)), folder)
        Next
        Assert.Equal(New Size(512, 512), f.Canvas1.ImageSize)
        Assert.Equal("Ann Author", f.txtAuthor.Text)
        Assert.False(f.Canvas1.Modified)
    End Sub

    <Fact>
    Sub Closing_SavesTheAuthorIntoTheSettings()
        Dim f = Started()
        f.txtAuthor.Text = "Bob Builder"
        f.Close()
        Settings.Reload()
        Assert.Equal("Bob Builder", Settings.Author)
    End Sub

    <Fact>
    Sub HelpAbout_ShowsNameVersionCopyrightAndDescription()
        Dim f = Started()
        Dim shown As String = Nothing
        WhenShown(Of About)(Sub(d)
                                shown = String.Join("|", d.lblProduct.Text, d.lblVersion.Text, d.lblCopyright.Text, d.lblDescription.Text)
                                d.butOK.PerformClick()
                            End Sub)
        Run(f, "AboutToolStripMenuItem_Click")
        Assert.Equal("Pattern Designer|Version 1.0.4|(C) 2021-2024 SolroRa|Draws seamless, tiling patterns from layers of shapes.", shown)
    End Sub

    <Fact>
    Sub HelpSupport_HandsTheAddressToTheDesktopsOpener()
        Dim bin = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "pd-opener")).FullName
        Dim asked = Path.Combine(bin, "asked.txt")
        File.Delete(asked)
        File.WriteAllText(Path.Combine(bin, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$@"" > '" & asked & "'" & vbLf)
        Process.Start("chmod", "+x " & Path.Combine(bin, "xdg-open")).WaitForExit()
        Dim oldPath = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", bin & ":" & oldPath)
        Try
            Run(Started(), "SupportToolStripMenuItem_Click")
            For i = 1 To 100
                If File.Exists(asked) AndAlso File.ReadAllText(asked) <> "" Then Exit For
                Thread.Sleep(50)
            Next
            Assert.StartsWith("https://", File.ReadAllText(asked))
        Finally
            Environment.SetEnvironmentVariable("PATH", oldPath)
        End Try
    End Sub
End Class

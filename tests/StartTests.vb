Imports System.Threading

''' <summary>
''' The start, Help, and the author kept across a close.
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
    Sub HelpSupportAndContents_HandTheAddressAndTheShippedManualToTheDesktopsOpener()
        Dim bin = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "pd-opener")).FullName
        Dim asked = Path.Combine(bin, "asked.txt")
        File.WriteAllText(Path.Combine(bin, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$@"" > '" & asked & "'" & vbLf)
        Process.Start("chmod", "+x " & Path.Combine(bin, "xdg-open")).WaitForExit()
        Dim oldPath = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", bin & ":" & oldPath)
        Dim handed = Function(act As Action) As String
                         File.Delete(asked)
                         act()
                         For i = 1 To 100
                             If File.Exists(asked) AndAlso File.ReadAllText(asked) <> "" Then Exit For
                             Thread.Sleep(50)
                         Next
                         Return File.ReadAllText(asked).TrimEnd()
                     End Function
        Try
            Assert.StartsWith("https://", handed(Sub() Run(Started(), "SupportToolStripMenuItem_Click")))
            ' Contents looks next to the running executable, so the program itself is started from
            ' the build of src, on a display of its own, and Help > Contents is clicked in its window
            ' until the opener is called; the splash screen holds the window for the first seconds.
            ' A new Xvfb now and then turns a client away, so the program is started again if it stopped.
            Dim exe = New Uri(GetType(MainForm).Assembly.CodeBase).LocalPath.Replace("/tests/bin/", "/src/bin/")
            File.WriteAllText(Path.Combine(bin, "contents.sh"), "for i in $(seq 30); do kill -0 ""$p"" 2>/dev/null || { mono '" & exe & "' & p=$!; }; sleep 1; " &
                "xdotool search --onlyvisible --pid $p --name '^Pattern Designer$' mousemove --window %1 128 13 click 1 sleep 0.5 mousemove --window %1 174 35 click 1; " &
                "[ -s '" & asked & "' ] && break; done; kill $p" & vbLf)
            Dim manual = handed(Sub() Process.Start("xvfb-run", "-a sh " & Path.Combine(bin, "contents.sh")).WaitForExit())
            Assert.EndsWith("PatternDesigner Manual v1.0.4.pdf", manual)
            Assert.Equal("%PDF-", File.ReadAllText(manual).Substring(0, 5))
        Finally
            Environment.SetEnvironmentVariable("PATH", oldPath)
        End Try
    End Sub
End Class

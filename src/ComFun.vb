''' <summary>
''' Shared edition and licence flags, starting as limited edition with no valid licence.
''' </summary>
Module ComFun
    Friend IsLimitedEdition As Boolean = True
    Friend LicenseValid As Boolean = False

    ''' <summary>
    ''' A path built with backslashes, as the program builds its folders, written with this system's
    ''' separator: System.Drawing's own file calls take no other.
    ''' </summary>
    Friend Function LocalPath(p As String) As String
        Return p.Replace("\"c, IO.Path.DirectorySeparatorChar)
    End Function

    ''' <summary>
    ''' Mono hands no file or address to the desktop's opener through the shell, so there the start
    ''' names the opener, xdg-open, with the target as its argument.
    ''' </summary>
    Friend Function ForDesktop(p As ProcessStartInfo) As ProcessStartInfo
        If Environment.OSVersion.Platform <> PlatformID.Unix Then Return p
        Return New ProcessStartInfo("xdg-open", """" & LocalPath(p.FileName) & """")
    End Function
End Module

''' <summary>
''' Shared edition and licence flags, starting as limited edition with no valid licence.
''' </summary>
Module ComFun
    Friend IsLimitedEdition As Boolean = True
    Friend LicenseValid As Boolean = False
End Module

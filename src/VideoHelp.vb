''' <summary>
''' Declares a public class with no members.
''' </summary>
Public Class VideoHelp

End Class

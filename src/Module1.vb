''' <summary>
''' Holds four public variables visible program-wide; the module has no logic of its own.
''' </summary>
Module Module1
    Public strDrive As String
    Public blnOpen As Boolean
    Public blnFirstOpen As Boolean
    Public strDriveLocation As String
End Module

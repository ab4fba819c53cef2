''' <summary>
''' Holds a shared root directory path, empty until set; printing sets it to the startup folder.
''' </summary>
Public Module Mod_mediport
    Public PAR_DIRECTORIOROOT As String = ""
End Module

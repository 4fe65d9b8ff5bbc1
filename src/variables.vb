''' <summary>
''' Holds the program's name and version string as public, changeable module-wide values.
''' </summary>
Module variables
    Public SoftwareName As String = "Zalvara System Cleaner"
    Public SoftwareVersion As String = "0.50"
End Module

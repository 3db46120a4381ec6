''' <summary>
''' Values the whole program shares: the program's own file name and the folders it works in.
''' </summary>
Public Module Globals
    Public MyApp As String

    Public Class Paths
        Public Shared Property MyDocumentsPath As String
        Public Shared Property CybelioPath As String
        Public Shared Property MergePath As String
    End Class
End Module

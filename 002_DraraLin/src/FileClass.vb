''' <summary>
''' One file offered for the merge, as listed in the wizard.
''' </summary>
Public Class FileClass
    Public Property FileDate As Date
    Public Property FileName As String
    Public Property FolderPath As String
    Public Property Selected As Boolean
    Public Property Duplicate As Boolean

    Public ReadOnly Property FullName As String
        Get
            Return IO.Path.Combine(FolderPath, FileName)
        End Get
    End Property
End Class

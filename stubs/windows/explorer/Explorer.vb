' Stand-in for Windows Explorer (%windir%\explorer.exe), which Linux does not have. Given a
' folder it prints the folder's listing; given a program it starts it (under Mono, a .NET program
' runs in mono). Its arguments are joined with spaces into one path, as Explorer reads its
' command line.
Module Explorer
    Sub Main(args As String())
        Dim target As String = String.Join(" ", args)
        If IO.Directory.Exists(target) Then
            For Each entry In IO.Directory.GetFileSystemEntries(target)
                Console.WriteLine(entry)
            Next
        Else
            Process.Start(target)
        End If
    End Sub
End Module

' Stand-in for Windows Explorer, which Debug > View Log Folder starts as "explorer.exe <folder>":
' lists the folder it is given on standard output.
Module Explorer
    Sub Main(ByVal args() As String)
        Dim folder As String = args(0).Replace("\", "/")
        Console.WriteLine(folder)
        For Each entry In IO.Directory.GetFileSystemEntries(folder)
            Console.WriteLine("  " & IO.Path.GetFileName(entry))
        Next
    End Sub
End Module

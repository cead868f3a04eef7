' Stands in for AutoUpdate.exe, the product's outside installer, which FormMain starts from beside
' Ixrinia.exe when the user agrees at closing to install a downloaded software update. It installs
' nothing: it names each .msi package in Update/Software Update beside it on standard output and ends.
Module AutoUpdate

    Sub Main()
        ' FormMain names it "<folder>\AutoUpdate.exe", which Mono's base directory takes as a file one folder up.
        Dim strHere As String = Path.GetDirectoryName(Reflection.Assembly.GetEntryAssembly().Location.Replace("\"c, Path.DirectorySeparatorChar))
        Dim strFolder As String = Path.Combine(strHere, "Update", "Software Update")
        If Not Directory.Exists(strFolder) Then Return
        For Each strFile As String In Directory.GetFiles(strFolder, "*.msi")
            Console.WriteLine("AutoUpdate stand-in: would install " & Path.GetFileName(strFile))
        Next
    End Sub

End Module

' Stand-in for the vendor's evaluation installer cd-top18.exe, which can't be had here:
' it installs nothing, says that it ran and leaves cd-top18.ran beside itself, so a run can be checked.
Module Program
    Sub Main()
        Dim exePath As String = System.Reflection.Assembly.GetEntryAssembly().Location
        System.Console.WriteLine("cd-top18 stand-in installer ran: " & exePath)
        System.IO.File.WriteAllText(System.IO.Path.ChangeExtension(exePath, ".ran"), exePath)
    End Sub
End Module

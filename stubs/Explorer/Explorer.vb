' Stand-in for the Windows shell (explorer.exe) and for the browser registered for htmlfile.
' explorer.exe --register   registers itself as HKEY_CLASSES_ROOT\htmlfile\shell\open\command
' explorer.exe <folder>     lists the folder's files
' explorer.exe <address>    prints the address it was asked to open
Module Explorer
    Sub Main(ByVal args() As String)
        Dim target As String = String.Join(" ", args)
        If target = "--register" Then
            Dim command As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.CreateSubKey("htmlfile\shell\open\command")
            command.SetValue("", """" & Reflection.Assembly.GetExecutingAssembly().Location & """ %1")
            command.Close()
        ElseIf IO.Directory.Exists(target) Then
            Console.WriteLine("Files in " & target & ":")
            For Each file As String In IO.Directory.GetFiles(target)
                Console.WriteLine("  " & IO.Path.GetFileName(file))
            Next
        Else
            Console.WriteLine("Opening " & target)
        End If
    End Sub
End Module

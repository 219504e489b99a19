' Stand-in for the device's help viewer: given a topic file name, it writes that file, found in
' its own folder, to standard output and exits.
Module Viewer
    Sub Main(ByVal Args As String())
        Console.Write(IO.File.ReadAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, Args(0))))
    End Sub
End Module

' Stand-in for the product's ShutDownCommand.exe: records a power-off request, powers nothing off.
''' <summary>
''' Stand-in for the product's ShutDownCommand.exe, which AppShutdown starts with "Power Off" and
''' which powers the computer off. This one powers nothing off: it records the request, appending
''' a line with the time and its arguments to ShutDownCommand.log in the temp folder, and prints
''' the same line.
''' </summary>
Module ShutDownCommand
    Sub Main(ByVal args() As String)
        Dim line As String = Date.Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & String.Join(" ", args)
        IO.File.AppendAllText(IO.Path.Combine(IO.Path.GetTempPath(), "ShutDownCommand.log"), line & Environment.NewLine)
        Console.WriteLine(line)
    End Sub
End Module

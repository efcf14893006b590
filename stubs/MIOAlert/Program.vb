' Stand-in for MIOAlert.exe, the alert device's own program, which NORVEVEL starts with
' "<sensor number> <alert kind + 1>" when an alert is raised. It only records each call: one line
' "<time> <arguments>" appended to MIOAlert.log beside it.
Module Program
    Sub Main(args As String())
        Dim line As String = Now.ToString("yyyy/MM/dd HH:mm:ss") & " " & String.Join(" ", args)
        ' NORVEVEL names it as "<folder>\MIOAlert.exe"; under Mono the "\" stays in the location.
        Dim folder As String = IO.Path.GetDirectoryName(Reflection.Assembly.GetEntryAssembly().Location.Replace("\", "/"))
        IO.File.AppendAllText(IO.Path.Combine(folder, "MIOAlert.log"), line & Environment.NewLine)
        Console.WriteLine(line)
    End Sub
End Module

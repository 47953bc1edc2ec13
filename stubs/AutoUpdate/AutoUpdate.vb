' Stand-in for the vendor's updater that update.zip carries. It installs nothing: it only
' reports, in AutoUpdate.log beside itself, that it was started and with which application folder.
Module AutoUpdate
    Sub Main(args As String())
        Dim log = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "AutoUpdate.log")
        IO.File.WriteAllText(log, "AutoUpdate started, application folder: " & String.Join(" ", args) & Environment.NewLine)
    End Sub
End Module

' The tests share the display, the keyboard focus and the working folder, so they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module Helpers
    ' A new empty folder under the temp folder.
    Function NewFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    ' Writes a 3-line log file into folder and returns its full path.
    Function WriteLog(folder As String, name As String) As String
        Dim file As String = Path.Combine(folder, name)
        IO.File.WriteAllLines(file, {name + " one", name + " two", name + " three"})
        Return file
    End Function

    ' Waits until done() holds, for 15 s at most.
    Function Eventually(done As Func(Of Boolean)) As Boolean
        Dim deadline As DateTime = DateTime.Now.AddSeconds(15)
        Do Until done()
            If DateTime.Now > deadline Then Return False
            Threading.Thread.Sleep(100)
        Loop
        Return True
    End Function

    ' Runs xdotool with these arguments for 30 s at most, and tells whether it succeeded.
    Function XdoOk(args As String) As Boolean
        Dim xdo As Process = Process.Start(New ProcessStartInfo("xdotool", args) With {.UseShellExecute = False})
        Dim ended As Boolean = xdo.WaitForExit(30000)
        If Not ended Then xdo.Kill()
        Return ended AndAlso xdo.ExitCode = 0
    End Function

    Sub Xdo(args As String)
        Assert.True(XdoOk(args), "xdotool " + args)
    End Sub
End Module

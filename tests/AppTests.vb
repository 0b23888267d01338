' The built satinlogviewer1.exe, started under mono in a temp working folder and driven with xdotool,
' for the jobs that run through satinMain_Load, a modal dialog or the keyboard.
Public Class AppTests
    Implements IDisposable

    ReadOnly folder As String = NewFolder()
    ReadOnly config As String = Path.Combine(folder, "satin-log-viewer-config.txt")
    Dim app As Process

    ' Starts the viewer with these arguments and waits for its window, named title, to have the focus.
    Sub Start(title As String, ParamArray args() As String)
        Dim exe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "satinlogviewer1.exe")
        app = Process.Start(New ProcessStartInfo("mono", exe + " " + String.Join(" ", args)) With {
            .WorkingDirectory = folder, .UseShellExecute = False})
        AwaitWindow(title)
    End Sub

    ' Waits for a top-level window whose name matches the regular expression, and gives it the focus.
    ' The search is tried again while windows come and go, as xdotool fails when one goes during its search.
    Sub AwaitWindow(name As String)
        Assert.True(Eventually(Function() XdoOk("search --onlyvisible --maxdepth 2 --name " + name + " windowactivate --sync")), name)
    End Sub

    Sub Dispose() Implements IDisposable.Dispose
        If app IsNot Nothing AndAlso Not app.HasExited Then app.Kill()
    End Sub

    ' Starts the viewer on a new 3-line view.log.
    Sub StartOnLog()
        Dim file As String = WriteLog(folder, "view.log")
        Start(file, "log=" + file)
    End Sub

    Function ConfigReads(text As String) As Boolean
        Return Eventually(Function() IO.File.Exists(config) AndAlso IO.File.ReadAllLines(config).FirstOrDefault() = text)
    End Function

    <Fact>
    Public Sub StartsWithTheFileInTheTitleAndLogsTheStart()
        Dim file As String = WriteLog(folder, "view.log")
        Dim mainLog As String = Path.Combine(folder, "main.log")
        Start(file, "log=" + file, "path=" + mainLog)
        Dim lines As String() = IO.File.ReadAllLines(mainLog)
        Assert.Single(lines)
        Assert.EndsWith("satinlogviewer1.exe log=" + file + " path=" + mainLog, lines(0))
    End Sub

    <Fact>
    Public Sub OKeyOpensTheTypedFileAndCancelKeepsIt()
        Dim first As String = WriteLog(folder, "first.log")
        Dim second As String = WriteLog(folder, "second.log")
        Start(first, "log=" + first)
        Xdo("key o")
        AwaitWindow("^Open$")
        Xdo("type --delay 20 " + second)
        Xdo("key Return")
        AwaitWindow(second)
        Xdo("key o")
        AwaitWindow("^Open$")
        Xdo("key Escape")
        Assert.False(app.WaitForExit(1000))
        AwaitWindow(second)
    End Sub

    <Fact>
    Public Sub FontSizeFromTheConfigIsSteppedAndSaved()
        IO.File.WriteAllText(config, "FontSize = 20")
        StartOnLog()
        Xdo("key equal")
        Assert.True(ConfigReads("FontSize = 21"))
    End Sub

    <Fact>
    Public Sub KeysWorkAfterTheListIsClicked()
        StartOnLog()
        Xdo("getactivewindow mousemove --window %1 100 80 click 1 sleep 0.5 key equal")
        Assert.True(ConfigReads("FontSize = 11"))
    End Sub

    <Fact>
    Public Sub HKeyShowsTheHelp()
        StartOnLog()
        Xdo("key h")
        AwaitWindow("^satinlogviewer1$")
    End Sub

    <Fact>
    Public Sub EscThenCancelEndsTheProgram()
        StartOnLog()
        Xdo("key Escape")
        AwaitWindow("^Open$")
        Xdo("key Escape")
        Assert.True(app.WaitForExit(15000))
    End Sub

    <Fact>
    Public Sub ErrorsGoToTheTmpLog()
        Start("^Satin.Log.Viewer$", "log=" + Path.Combine(folder, "missing.log"), "path=" + Path.Combine(folder, "no-folder", "main.log"))
        Dim tmpLog As String = Directory.GetFiles(folder).Single(Function(f) f.Contains("C:\satin\tmp\satin-log-viewer_"))
        Dim text As String = IO.File.ReadAllText(tmpLog)
        Assert.Contains("Unable to open log file", text)
        Assert.Contains("File does not exist!", text)
    End Sub
End Class

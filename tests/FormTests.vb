' The form's own members, called in this process with a temp working folder (the config file is relative).
Public Class FormTests
    Implements IDisposable

    ReadOnly folder As String = NewFolder()
    ReadOnly form As satinMain

    Sub New()
        Environment.CurrentDirectory = folder
        form = New satinMain()
    End Sub

    Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
    End Sub

    Function Lines() As String()
        Return form.logDataList.Items.Cast(Of String)().ToArray()
    End Function

    Function ConfigLines() As String()
        Return IO.File.ReadAllLines("satin-log-viewer-config.txt")
    End Function

    <Fact>
    Public Sub ViewsTheFileWithTitleLastLineAndAge()
        Dim file As String = WriteLog(folder, "view.log")
        IO.File.SetLastWriteTime(file, DateTime.Now.AddYears(-3))
        form.getFileNames("log=" + file)
        form.openLogFile()
        Assert.Equal(IO.File.ReadAllLines(file), Lines())
        Assert.Equal(2, form.logDataList.SelectedIndex)
        Assert.Equal(file, form.Text)
        Assert.Equal("3 Year/s ago", form.ToolStripTextBox1.Text)

        ' A name without a folder is a file in the working folder.
        form.logDataList.Items.Clear()
        form.getFileNames("log=view.log")
        form.openLogFile()
        Assert.Equal(IO.File.ReadAllLines(file), Lines())
    End Sub

    <Fact>
    Public Sub GetFileNamesSendsPathToTheStartupLogAndAnArgumentWithoutEqualsToNoFile()
        Dim mainLog As String = Path.Combine(folder, "main.log")
        form.getFileNames("PATH=" + mainLog)
        form.updateMainLogFile()
        Assert.True(IO.File.Exists(mainLog))

        ' view.log is a file in the working folder, yet an argument with no "=" names no file.
        form.getFileNames("log=" + WriteLog(folder, "view.log"))
        form.getFileNames("view.log")
        form.openLogFile()
        Assert.Empty(Lines())
    End Sub

    <Fact>
    Public Sub FollowsLinesAppendedToTheFile()
        Dim file As String = WriteLog(folder, "view.log")
        form.getFileNames("log=" + file)
        form.openLogFile()
        IO.File.AppendAllLines(file, {"four", "five"})
        ' The watcher and logTimer act through the window messages, so they are pumped while waiting.
        Eventually(Function()
                       Application.DoEvents()
                       Return form.logDataList.Items.Count >= 5
                   End Function)
        Assert.Equal(IO.File.ReadAllLines(file), Lines())
        Assert.Equal(4, form.logDataList.SelectedIndex)

        ' A change reported for a file that is then deleted keeps the lines shown, past the next tick.
        IO.File.Delete(file)
        form.logFileOnChanged(Nothing, Nothing)
        Dim afterTick As DateTime = DateTime.Now.AddSeconds(4)
        Do While DateTime.Now < afterTick
            Application.DoEvents()
        Loop
        Assert.Equal(5, form.logDataList.Items.Count)
    End Sub

    <Fact>
    Public Sub FontButtonsStepTheSizeAndSaveIt()
        form.ToolStripFontLarge.PerformClick()
        Assert.Equal(11.0F, form.logDataList.Font.Size)
        Assert.Equal("FontSize = 11", ConfigLines()(0))
        form.ToolStripFontSmall.PerformClick()
        Assert.Equal(10.0F, form.logDataList.Font.Size)
        form.ToolStripFontDefault.PerformClick()
        Assert.Equal(13.0F, form.logDataList.Font.Size)
        Assert.Equal("FontSize = 13", ConfigLines()(0))
    End Sub

    <Fact>
    Public Sub FontStepsStopAtTheLimits()
        For i As Integer = 1 To 70
            form.increaseFont()
        Next
        Assert.Equal(72.0F, form.logDataList.Font.Size)
        For i As Integer = 1 To 70
            form.decreaseFont()
        Next
        Assert.Equal(5.0F, form.logDataList.Font.Size)
    End Sub

    <Fact>
    Public Sub FontStepKeepsTheConfigsOtherLines()
        IO.File.WriteAllLines("satin-log-viewer-config.txt", {"FileName = a.log", "FontSize = 9"})
        form.ToolStripFontLarge.PerformClick()
        Assert.Equal({"FileName = a.log", "FontSize = 11"}, ConfigLines())
    End Sub
End Class

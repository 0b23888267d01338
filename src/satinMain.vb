Public Class satinMain

    Public Const maxFontSize As Integer = 72
    Public Const minFontSize As Integer = 5
    Public Const defaultFontSize As Integer = 13
    ''' <summary>
    ''' Until the config file or a font step sets it, the list keeps the designer's 9.75 pt font.
    ''' The first step therefore starts from 10 rather than from what is shown.
    ''' </summary>
    Dim fontSize As Integer = 10
    Dim fontName As String = "Lucida Console"
    Dim fileChanged As Boolean = False
    Dim mainLogName As String = "C:\satin\log\satin-log-viewer.txt"
    Dim tmpLogPath As String = "C:\satin\tmp\satin-log-viewer_"
    Dim tmpLogName As String
    Dim logData As String
    Dim logFileName As String
    Dim lineNumber As Integer = 0
    Dim configFile As String = "satin-log-viewer-config.txt"
    Dim cfgFileName As String = "FileName"
    Dim myWatcher As IO.FileSystemWatcher

    Private Sub satinMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' ....................................................................................................
        ' Initialisations
        lineNumber = 0

        ' ....................................................................................................
        ' build the log data IAW format "<date> <program name> <parameters given>"
        Dim localTime As DateTime = DateTime.Now
        ' Fields are not zero-padded, so 7 minutes is written as 7.
        logData = localTime.Year.ToString() + "-" + localTime.Month.ToString() + "-" +
                  localTime.Day.ToString() + ":" + localTime.Hour.ToString() + ":" +
                  localTime.Minute.ToString() + ":" + localTime.Second.ToString() + "  " +
                  System.IO.Path.GetFileName(Application.ExecutablePath)
        ' Parts are not zero-padded and there is no extension, so the name length varies with the
        ' start time.
        tmpLogName = tmpLogPath + localTime.Year.ToString() + localTime.Month.ToString() +
            localTime.Day.ToString() + localTime.Hour.ToString() + localTime.Minute.ToString() +
            localTime.Second.ToString()

        ' ....................................................................................................
        ' Checking for available command line arguments
        For Each item In My.Application.CommandLineArgs
            ' Arguments are parsed before updateMainLogFile so that a "path=" argument redirects
            ' the startup entry written below.
            getFileNames(item)
            logData += " " + item
        Next

        ' ....................................................................................................
        ' open mainLogFile to update with startup information
        updateMainLogFile()

        ' ....................................................................................................
        ' Checking for available config file
        If Dir(configFile) <> "" Then
            ' configFile is a relative path, so it is looked up in the current working directory.
            Dim reader As New System.IO.StreamReader(configFile)

            Do Until reader.Peek = -1
                Dim line As String
                line = reader.ReadLine

                ' This match is case-sensitive and only at the start of a line, while
                ' updateConfigFile replaces any line that merely contains "FontSize".
                If line.StartsWith("FontSize") Then
                    Dim ptrPlace As Integer
                    Dim strFontSize As String
                    ptrPlace = line.IndexOf("=")
                    strFontSize = line.Substring(ptrPlace + 1)
                    ' The text after the first "=" must be an integer. Int32.Parse accepts the
                    ' spaces that updateConfigFile writes around it, so " 14" gives 14. The value
                    ' is not checked against minFontSize or maxFontSize.
                    fontSize = Int32.Parse(strFontSize)
                    setFontSize()
                End If
            Loop
            reader.Close()
        End If

        ' ....................................................................................................
        ' If not file name is given through commandline
        ' The user is asked for a file name
        If String.IsNullOrEmpty(logFileName) Then
            getUserFile(False)
        End If
        openLogFile()
    End Sub

    Private Sub ToolStripFontSmall_Click(sender As Object, e As EventArgs) Handles ToolStripFontSmall.Click
        decreaseFont()
    End Sub

    Private Sub ToolStripFontDefault_Click(sender As Object, e As EventArgs) Handles ToolStripFontDefault.Click
        setDefaultFont()
    End Sub

    Private Sub ToolStripFontLarge_Click(sender As Object, e As EventArgs) Handles ToolStripFontLarge.Click
        increaseFont()
    End Sub

    Private Sub ToolStripOpenFile_Click(sender As Object, e As EventArgs) Handles ToolStripOpenFile.Click
        ' If the dialog is cancelled, logFileName keeps its previous value, so the last file is
        ' reloaded into the cleared list.
        logDataList.Items.Clear()
        getUserFile(False)
        openLogFile()
    End Sub

    Private Sub satinMain_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        '   +   : 187 
        '   -   : 189 
        '   ENT : 13
        '   O   : 79
        '   ESC : 27
        '   H   : 72
        If (e.KeyCode = Keys.Oemplus) Then
            increaseFont()
        ElseIf (e.KeyCode = Keys.OemMinus) Then
            decreaseFont()
        ElseIf (e.KeyCode = Keys.Enter) Then
            setDefaultFont()
        ElseIf (e.KeyCode = Keys.O) Then
            logDataList.Items.Clear()
            getUserFile(False)
            openLogFile()
        ElseIf (e.KeyCode = Keys.H) Then
            launchHelp()
        ElseIf (e.KeyCode = Keys.Escape) Then
            logDataList.Items.Clear()
            ' Esc asks for a new file. Cancelling that dialog exits the application.
            getUserFile(True)
            openLogFile()
        End If
    End Sub

    ' ####################################################################################################
    '   Function Name   :   logFileOnChanged
    '   Purpose         :   marks the log file as changed
    '   Inputs          :   None
    ' ####################################################################################################
    Public Sub logFileOnChanged(ByVal source As Object, ByVal e As System.IO.FileSystemEventArgs)
        fileChanged = True
    End Sub

    ''' <summary>
    ''' The watcher raises Changed on a worker thread, so it only sets fileChanged. This UI timer
    ''' does the reading and the list updates. It runs every 3000 ms and is enabled from the start.
    ''' </summary>
    Private Sub logTimer_Tick(sender As Object, e As EventArgs) Handles logTimer.Tick
        Dim newLine As String
        Dim iter As Integer

        If fileChanged = True Then
            ' Reset before reading, so a change reported during the read is read at the next tick.
            fileChanged = False
            ' A file that was deleted or can't be read is recorded in the tmp log, and the lines
            ' already shown stay.
            Try
                ' Opened with FileShare.ReadWrite, so a program that still has the log open for
                ' writing doesn't stop it being read.
                Using reader As New System.IO.StreamReader(New System.IO.FileStream(logFileName,
                        IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite))
                    ' go to the first line of change
                    For iter = 0 To lineNumber - 1
                        ' This skips the lineNumber lines already shown and appends the rest. It assumes
                        ' the file only grows: earlier lines that are edited are not re-read, and a
                        ' shortened file adds nothing.
                        newLine = reader.ReadLine()
                    Next

                    ' Read each line and add it to the list box
                    Do Until reader.Peek = -1
                        newLine = reader.ReadLine()
                        logDataList.Items.Add(newLine)
                        lineNumber = lineNumber + 1
                    Loop

                    ' Select the last line
                    If (logDataList.Items.Count > 0) Then
                        ' Selecting the last item keeps the newest line in view.
                        logDataList.SelectedIndex = (logDataList.Items.Count - 1)
                    End If
                End Using
                getFileAttrib_Modify()
            Catch ex As Exception
                updateTmpLogFile(ex.Message)
            End Try
        End If
    End Sub

    ' ####################################################################################################
    '   Function Name   :   getFileNames
    '   Inputs          :   String - command line argument
    '   O/P Parameter   :   None
    ' ####################################################################################################
    Public Sub getFileNames(ByVal args As String)
        Dim i As Integer = 0
        Dim lineLength As Integer = 0
        Dim equalFound As Integer = 0
        ' Both buffers hold 257 characters (indices 0 to 256), so each part of an argument must
        ' fit in that.
        Dim command(256) As Char
        Dim parameter(256) As Char

        lineLength = args.Length
        For i = 0 To lineLength - 1
            If (args(i) = "=" AndAlso equalFound = 0) Then
                equalFound = 1
            Else
                If (equalFound = 0) Then
                    command(i) = args(i)
                Else
                    ' Parameter characters are stored from index 1, because equalFound is 1 right
                    ' after the "=". Index 0 stays ChrW(0) and the Trim below removes it. Example:
                    ' "log=C:\a.txt" gives command "log" and parameter "C:\a.txt".
                    parameter(equalFound) = args(i)
                    equalFound = equalFound + 1
                End If
            End If
        Next

        ' A "path" command, in any case, sets the startup log file. Any other command, or an
        ' argument with no "=", sets the file to view. With no "=" the parameter is empty, so
        ' logFileName becomes "" and the user is asked for a file.
        If (String.Compare(New String(command).TrimEnd(ChrW(0)), "path", True) <> 0) Then
            logFileName = New String(parameter).Trim(ChrW(0))
        Else
            mainLogName = New String(parameter).Trim(ChrW(0))
        End If

    End Sub

    ' ####################################################################################################
    '   Function Name   :   increaseFont
    '   Inputs          :   None
    '   O/P Parameter   :   None
    ' ####################################################################################################
    Public Sub increaseFont()
        ' The limits bound only these steps. A size loaded from the config file is used as is, and
        ' every step is saved at once.
        If (fontSize < maxFontSize) Then
            fontSize = fontSize + 1
            setFontSize()
            updateConfigFile()
        End If
    End Sub

    ' ####################################################################################################
    '   Function Name   :   decreaseFont
    '   Inputs          :   None
    '   O/P Parameter   :   None
    ' ####################################################################################################
    Public Sub decreaseFont()

        If (fontSize > minFontSize) Then
            fontSize = fontSize - 1
            setFontSize()
            updateConfigFile()
        End If
    End Sub

    ' ####################################################################################################
    '   Function Name   :   setDefaultFont
    '   Inputs          :   None
    '   O/P Parameter   :   None
    ' ####################################################################################################
    Public Sub setDefaultFont()
        fontSize = defaultFontSize
        setFontSize()
        updateConfigFile()
    End Sub

    ' ####################################################################################################
    '   Function Name   :   setFontSize
    '   Inputs          :   None
    '   O/P Parameter   :   None
    ' ####################################################################################################
    Public Sub setFontSize()
        logDataList.Font = New Font(New FontFamily(fontName), fontSize, FontStyle.Regular)
    End Sub

    ' ####################################################################################################
    '   Function Name   :   updateConfigFile
    '   Inputs          :   None
    '   O/P Parameter   :   None
    ' ####################################################################################################
    Public Sub updateConfigFile()
        ' A new config file is written from this 256-slot array, so it gets the FontSize line
        ' followed by 255 empty lines.
        Dim allLines As String() = New String(255) {}
        Dim lineCount As Integer

        ' Errors are swallowed here, so the new size still shows on screen but may not be saved.
        Try
            If Dir(configFile) <> "" Then
                allLines = IO.File.ReadAllLines(configFile)
                ' An existing file with no FontSize line is written back unchanged, so the size is
                ' then not saved.
                For lineCount = 0 To allLines.Length - 1
                    If allLines(lineCount).Contains("FontSize") Then
                        allLines(lineCount) = "FontSize = " + fontSize.ToString
                    End If
                Next
            Else
                allLines(0) = "FontSize = " + fontSize.ToString
            End If
            IO.File.WriteAllLines(configFile, allLines)
        Catch ex As Exception

        End Try
    End Sub

    ' ####################################################################################################
    '   Function Name   :   launchHelp
    '   Purpose         :   launches help
    '   Inputs          :   None
    '   O/P Parameter   :   None
    ' ####################################################################################################
    Public Sub launchHelp()
        MsgBox("O : Opens Log File" + System.Environment.NewLine +
               "- : Decrease Font Size" + System.Environment.NewLine +
               "= : Increase Font Size" + System.Environment.NewLine +
               "<Enter>: Set Default Font Size" + System.Environment.NewLine +
               "<Esc> : Exit Application")
    End Sub

    ' ####################################################################################################
    '   Function Name   :   getUserFile
    '   Purpose         :   abstraction for user to select the file
    '   Inputs          :   shouldExit: if not selected to exit
    '   O/P Parameter   :   None
    ' ####################################################################################################
    Public Sub getUserFile(ByVal shouldExit As Boolean)
        Dim result As DialogResult

        ' Calling the file dialogue
        result = OpenFileDialog1.ShowDialog()

        ' If selected file is valid
        If (result = DialogResult.OK) Then
            logFileName = OpenFileDialog1.FileName
        Else
            If shouldExit Then
                Application.Exit()
            End If
        End If
    End Sub

    ' ####################################################################################################
    '   Function Name   :   openLogFile
    '   Purpose         :   takes care of opening the log file and displaying on screen
    '   Inputs          :   None
    '   O/P Parameter   :   None
    ' ####################################################################################################
    Sub openLogFile()
        ' Callers must clear logDataList first, because this appends every line and restarts
        ' lineNumber at 0. lineNumber must then equal the number of lines shown. A missing file,
        ' or an empty name after a cancelled dialog, only writes to the tmp log.
        Dim rootPath As String
        Dim fileName As String
        Dim newLine As String

        ' .....................................................................................
        ' # 1 <Check if FILE exists?>
        ' #       YES - Jump to <# 2>
        ' #       N - Exit
        If IO.File.Exists(logFileName) Then
            ' reset line counter
            lineNumber = 0

            ' .................................................................................
            ' # 2 <Display all lines from file>
            Dim reader As New System.IO.StreamReader(New System.IO.FileStream(logFileName,
                IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite))
            rootPath = System.IO.Path.GetDirectoryName(System.IO.Path.GetFullPath(logFileName))
            fileName = System.IO.Path.GetFileName(logFileName)

            ' Read each line and add it to the list box
            Do Until reader.Peek = -1
                newLine = reader.ReadLine()
                logDataList.Items.Add(newLine)
                lineNumber = lineNumber + 1
            Loop
            ' Select the last line
            If (logDataList.Items.Count > 0) Then
                logDataList.SelectedIndex = (logDataList.Items.Count - 1)
            End If
            reader.Close()

            ' .................................................................................
            ' # 3 <Start a timer to check for changes every N Seconds>
            ' The watcher of the file shown before is disposed, so it stops reporting its changes.
            If (myWatcher IsNot Nothing) Then
                myWatcher.Dispose()
            End If
            myWatcher = New IO.FileSystemWatcher(rootPath)

            AddHandler myWatcher.Changed,
            AddressOf logFileOnChanged

            myWatcher.EnableRaisingEvents = True

            ' The watcher covers only this file name in its folder and reacts only to last-write
            ' changes.
            myWatcher.NotifyFilter = IO.NotifyFilters.LastWrite
            myWatcher.Filter = fileName
            getFileAttrib_Modify()
            Me.Text = logFileName
            logTimer.Start()
        Else
            ' Update tmp log file
            updateTmpLogFile("File does not exist!")
        End If
    End Sub

    ' ####################################################################################################
    '   Function Name   :   getFileAttrib_Modify
    '   Purpose         :   shows how long ago the log file was last changed
    '   Inputs          :   None
    '   O/P Parameter   :   None
    ' ####################################################################################################
    Public Sub getFileAttrib_Modify()
        ' This is called only when a file is opened or a change is read, so the shown age does not
        ' advance while the file is idle.
        Dim currentTime As DateTime = DateTime.Now
        Dim changedTime As DateTime = IO.File.GetLastWriteTime(logFileName)
        Dim elapsed As TimeSpan = currentTime - changedTime
        Dim timeIn As Integer
        Dim timeStr As String = ""

        ' The elapsed time is shown in its largest whole unit, a year counted as 365 days and a
        ' month as 30. Under one second, timeStr stays empty and the box is cleared.
        timeIn = elapsed.Days \ 365
        If (timeIn > 0) Then
            timeStr = timeIn.ToString() + " Year/s ago"
        Else
            timeIn = elapsed.Days \ 30
            If (timeIn > 0) Then
                timeStr = timeIn.ToString() + " Month/s ago"
            Else
                timeIn = elapsed.Days
                If (timeIn > 0) Then
                    timeStr = timeIn.ToString() + " Day/s ago"
                Else
                    timeIn = elapsed.Hours
                    If (timeIn > 0) Then
                        timeStr = timeIn.ToString() + " Hour/s ago"
                    Else
                        timeIn = elapsed.Minutes
                        If (timeIn > 0) Then
                            timeStr = timeIn.ToString() + " Minute/s ago"
                        Else
                            timeIn = elapsed.Seconds
                            If (timeIn > 0) Then
                                timeStr = timeIn.ToString() + " Second/s ago"
                            End If
                        End If
                    End If
                End If
            End If
        End If
        If (String.Compare(ToolStripTextBox1.Text, timeStr, True) <> 0) Then
            ToolStripTextBox1.Text = timeStr
        End If
    End Sub

    ' ####################################################################################################
    '   Function Name   :   updateMainLogFile
    '   Purpose         :   global function to update log file
    '   Inputs          :   None
    '   O/P Parameter   :   None
    ' ####################################################################################################
    Public Sub updateMainLogFile()
        Dim logFile As System.IO.StreamWriter
        Try
            ' This opens in append mode and creates the file if needed. Any failure, such as a
            ' missing folder, is recorded in the tmp log instead.
            logFile = My.Computer.FileSystem.OpenTextFileWriter(mainLogName, True)
            logFile.WriteLine(logData)
            logFile.Close()
        Catch ex As Exception
            updateTmpLogFile("Unable to open log file")
        End Try
    End Sub

    ' ####################################################################################################
    '   Function Name   :   updateTmpLogFile
    '   Purpose         :   writes the failure descriptions directed to the this tmp file
    '   Inputs          :   String - message
    '   O/P Parameter   :   None
    ' ####################################################################################################
    Public Sub updateTmpLogFile(ByVal str As String)
        Dim logFile As System.IO.StreamWriter
        ' build the log data IAW format "<date> <program name> <parameters given>"
        Dim localTime As DateTime = DateTime.Now
        Dim tmpLogData As String = localTime.Year.ToString() + "-" +
                                localTime.Month.ToString() + "-" +
                                localTime.Day.ToString() + ":" +
                                localTime.Hour.ToString() + ":" +
                                localTime.Minute.ToString() + ":" +
                                localTime.Second.ToString() + "  " +
                                str

        ' Errors are swallowed here, so this is the last place a failure can be recorded.
        Try
            ' Try opening the tmp log file
            logFile = My.Computer.FileSystem.OpenTextFileWriter(tmpLogName, True)
            ' Write the log message
            logFile.WriteLine(tmpLogData)
            logFile.Close()
        Catch ex As Exception

        End Try
    End Sub

End Class

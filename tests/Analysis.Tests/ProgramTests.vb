''' <summary>The built program itself, started the README's way in a folder and home of its own.</summary>
<Collection("forms")>
Public Class ProgramTests

    ''' <summary>
    ''' The GUID in the name gives every started program its own folder.
    ''' </summary>
    Private Shared Function NewFolder() As String
        Return Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "analysis-" & Guid.NewGuid().ToString("N"))).FullName
    End Function

    ''' <summary>Copies the program beside the tests, less the files named, and starts it.</summary>
    Private Shared Function StartProgram(ByVal home As String, ByVal ParamArray leftOut As String()) As Process
        Dim folder As String = NewFolder()
        For Each file As String In Directory.GetFiles(AppDomain.CurrentDomain.BaseDirectory)
            Dim name As String = Path.GetFileName(file)
            ' Test runner and test assembly files are not copied, nor are the leftOut names, so a
            ' test can start the program without one of its data files.
            If Not name.StartsWith("xunit") AndAlso Not name.StartsWith("Analysis.Tests") AndAlso Not leftOut.Contains(name) Then IO.File.Copy(file, Path.Combine(folder, name))
        Next
        Dim start As New ProcessStartInfo("mono", "Analysis.exe") With {.UseShellExecute = False, .WorkingDirectory = folder}
        ' HOME and the XDG folders point into home, so the settings and log the program writes are
        ' found there by the recursive searches below.
        start.EnvironmentVariables("HOME") = home
        start.EnvironmentVariables("XDG_CONFIG_HOME") = Path.Combine(home, ".config")
        start.EnvironmentVariables("XDG_DATA_HOME") = Path.Combine(home, ".local", "share")
        Return Process.Start(start)
    End Function

    Private Shared Sub Xdotool(ByVal arguments As String)
        Process.Start(New ProcessStartInfo("xdotool", arguments) With {.UseShellExecute = False}).WaitForExit()
    End Sub

    <Fact>
    Public Sub AnUnhandledExceptionIsWrittenToTheApplicationLog()
        Dim home As String = NewFolder()
        ' Without db-services.txt, the program must end within a minute and leave an Analysis.log
        ' naming that file beside "Unhandled Exception!".
        Using program As Process = StartProgram(home, "db-services.txt")
            Assert.True(program.WaitForExit(60000))
        End Using
        Dim log As String = File.ReadAllText(Directory.GetFiles(home, "Analysis.log", SearchOption.AllDirectories).Single())
        Assert.Contains("db-services.txt", log)
        Assert.Contains("Unhandled Exception!", log)
    End Sub

    <Fact>
    Public Sub SettingsAreSavedWhenTheProgramExits()
        ' The in-process main window is closed after its title is read, so the exact-title search
        ' finds only the started program's window.
        Dim title As String = ""
        Run(Sub()
                title = MainForm.Text
                MainForm.Close()
            End Sub)
        Dim home As String = NewFolder()
        Using program As Process = StartProgram(home)
            Dim window As String = ""
            ' Up to 100 searches 200 ms apart, about 20 seconds, wait for the window to become
            ' visible.
            For i As Integer = 1 To 100
                Dim search As New Process With {.StartInfo = New ProcessStartInfo("xdotool", "search --onlyvisible --name ""^" & title & "$""") With {.UseShellExecute = False, .RedirectStandardOutput = True}}
                search.Start()
                window = search.StandardOutput.ReadToEnd().Trim()
                If window <> "" Then Exit For
                Threading.Thread.Sleep(200)
            Next
            Threading.Thread.Sleep(2000)
            ' File, then Exit, the second item of its menu.
            Xdotool("mousemove --window " & window & " 28 14 click 1")
            Threading.Thread.Sleep(1000)
            Xdotool("mousemove --window " & window & " 60 62 click 1")
            Assert.True(program.WaitForExit(30000))
        End Using
        ' Nothing was changed, yet user.config must hold the defaults 1000 and 250, so settings
        ' are written on exit.
        Dim saved As String = File.ReadAllText(Directory.GetFiles(home, "user.config", SearchOption.AllDirectories).Single())
        Assert.Matches("<setting name=""usrWidth"" serializeAs=""String"">\s*<value>1000</value>", saved)
        Assert.Matches("<setting name=""usrSplit3"" serializeAs=""String"">\s*<value>250</value>", saved)
    End Sub

End Class

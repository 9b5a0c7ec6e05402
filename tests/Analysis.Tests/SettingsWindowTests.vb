''' <summary>
''' Tests the settings dialog, opened through the main window's menu. InSettings hands the visible
''' dialog to a callback and returns once it has closed. The tests check what OK and Cancel leave in
''' My.Settings and the main window, how the log path is detected, the rules between check boxes,
''' and the About tab.
''' </summary>
<Collection("forms")>
Public Class SettingsWindowTests

    ''' <summary>
    ''' OK stores the path and enables Run. Cancel keeps the stored path and DNS choice although
    ''' both were edited, and reopening shows the stored path. OK with an empty path disables Run
    ''' and brings the prompt back.
    ''' </summary>
    <Fact>
    Public Sub OkSavesTheLogCancelKeepsItAndAnEmptyPathDisablesRun()
        Start()
        Dim log As String = WriteLog(Row("DROP", "TCP", "10.0.0.5", "4001", "80"))
        Configure(log)
        Run(Sub()
                Assert.Equal(log, My.Settings.usrLogFileName)
                Assert.True(MainForm.Enabled)
                Assert.True(MainForm.RunToolStripMenuItem.Enabled)
                Assert.False(MainForm.lblConfigureSettings.Visible)

                InSettings(AddressOf OpenSettings, Sub(dialog)
                                                       dialog.txtLogName.Text = "/elsewhere/pfirewall.log"
                                                       dialog.chkUseDNS.Checked = True
                                                       dialog.cmdCancel.PerformClick()
                                                   End Sub)
                Assert.Equal(log, My.Settings.usrLogFileName)
                Assert.False(My.Settings.usrUseDNS)

                InSettings(AddressOf OpenSettings, Sub(dialog)
                                                       Assert.Equal(log, dialog.txtLogName.Text)
                                                       dialog.txtLogName.Text = ""
                                                       dialog.cmdOK.PerformClick()
                                                   End Sub)
                Assert.False(MainForm.RunToolStripMenuItem.Enabled)
                Assert.True(MainForm.lblConfigureSettings.Visible)
            End Sub)
    End Sub

    <Fact>
    Public Sub DetectNowFillsThePathThatNetshReportsAndFallsBackToBrowsing()
        Start()
        Dim log As String = WriteLog(Row("DROP", "TCP", "10.0.0.5", "4001", "80"))
        ' FIREWALL_LOG is set to the test log. The detected path is compared with it only when the
        ' OS version starts with one of the four listed values. detected and failed are filled in
        ' the callback and read after Run returns.
        Environment.SetEnvironmentVariable("FIREWALL_LOG", log)
        Dim detected, failed As String
        Dim netshBranch As Boolean = {"5.1", "5.2", "6.0", "6.1"}.Contains(Strings.Left(My.MyProject.Computer.Info.OSVersion, 3))
        Run(Sub()
                InSettings(AddressOf OpenSettings, Sub(dialog)
                                                       dialog.rdoDetectLog.Checked = True
                                                       dialog.cmdDetectLog.PerformClick()
                                                       detected = dialog.txtLogName.Text
                                                       ' With TempDirectory on a missing folder, detection
                                                       ' must fail. The box is emptied, Browse is selected
                                                       ' and enabled, and a message asks for a manual path.
                                                       MainForm.TempDirectory = "/nonexistent/"
                                                       dialog.txtLogName.Text = "/before.log"
                                                       dialog.cmdDetectLog.PerformClick()
                                                       failed = dialog.txtLogName.Text & "|" & dialog.rdoBrowseLog.Checked & "|" & dialog.cmdBrowse.Enabled
                                                       dialog.cmdCancel.PerformClick()
                                                   End Sub)
            End Sub)
        If netshBranch Then
            Assert.Equal(log, detected)
            Assert.Contains("Detected filename: " & log, Messages)
        End If
        Assert.Equal("|True|True", failed)
        Assert.Contains("Failed to detect. Please specify a log file manually.", Messages)
    End Sub

    <Fact>
    Public Sub NoiseAndPathBoxesKeepTheirRules()
        Start()
        Run(Sub()
                InSettings(AddressOf OpenSettings, Sub(dialog)
                                                       ' Checking UDP forces all three UDP noise boxes on
                                                       ' and disabled, even after NetBIOS 137 was cleared
                                                       ' by hand. Unchecking UDP clears and enables them
                                                       ' again.
                                                       dialog.chkNetBIOS137.Checked = False
                                                       dialog.chkProtoUDP.Checked = True
                                                       Assert.True(dialog.chkNetBIOS137.Checked And dialog.chkNetBIOS138.Checked And dialog.chkDHCP.Checked)
                                                       Assert.False(dialog.chkNetBIOS137.Enabled Or dialog.chkNetBIOS138.Enabled Or dialog.chkDHCP.Enabled)
                                                       dialog.chkProtoUDP.Checked = False
                                                       Assert.False(dialog.chkNetBIOS137.Checked Or dialog.chkNetBIOS138.Checked Or dialog.chkDHCP.Checked)
                                                       Assert.True(dialog.chkNetBIOS137.Enabled And dialog.chkNetBIOS138.Enabled And dialog.chkDHCP.Enabled)

                                                       ' After the four path boxes are checked in turn,
                                                       ' Receive ends unchecked and the other three
                                                       ' checked. Checking Receive then clears Send, so
                                                       ' after each step not all four are checked.
                                                       dialog.chkPathSend.Checked = True
                                                       dialog.chkPathReceive.Checked = True
                                                       dialog.chkPathForward.Checked = True
                                                       dialog.chkPathUnknown.Checked = True
                                                       Assert.False(dialog.chkPathReceive.Checked)
                                                       Assert.True(dialog.chkPathSend.Checked And dialog.chkPathForward.Checked And dialog.chkPathUnknown.Checked)
                                                       dialog.chkPathReceive.Checked = True
                                                       Assert.False(dialog.chkPathSend.Checked)
                                                       dialog.cmdCancel.PerformClick()
                                                   End Sub)
            End Sub)
    End Sub

    <Fact>
    Public Sub AboutShowsTheHelpTabAndTheSupportLinkGoesToTheBrowser()
        Start()
        Dim opener As String = Path.Combine(Path.GetTempPath(), "opener-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(opener)
        ' A shell script named xdg-open, placed first on PATH, writes its first argument to the
        ' file "opened", showing which link the program handed over.
        File.WriteAllText(Path.Combine(opener, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" > """ & opener & "/opened""" & vbLf)
        Process.Start("chmod", "+x " & opener & "/xdg-open").WaitForExit()
        Dim oldPath As String = Environment.GetEnvironmentVariable("PATH")
        Dim link As String = ""
        Environment.SetEnvironmentVariable("PATH", opener & ":" & oldPath)
        Try
            Run(Sub()
                    InSettings(Sub() MainForm.AboutToolStripMenuItem.PerformClick(),
                               Sub(dialog)
                                   Assert.Same(dialog.TabPage3, dialog.TabControl1.SelectedTab)
                                   Dim info As String() = dialog.txtInfo.Text.Split({vbCrLf}, StringSplitOptions.None)
                                   Assert.Equal({"App Version: " & My.MyProject.Application.Info.Version.ToString(), "Windows Version: " & My.MyProject.Computer.Info.OSVersion,
                                                 "App Path: " & AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c) & "\", "Temp Path: " & Path.GetTempPath(), ""},
                                                info.Where(Function(line) Not line.StartsWith("Copyright ")))
                                   link = dialog.lblSupport.Text
                                   ' OnLinkClicked is protected, so it is invoked by reflection
                                   ' with the first link to act as a click.
                                   GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).
                                       Invoke(dialog.lblSupport, {New LinkLabelLinkClickedEventArgs(dialog.lblSupport.Links(0))})
                                   dialog.cmdCancel.PerformClick()
                               End Sub)
                End Sub)
            Dim opened As String = Path.Combine(opener, "opened")
            ' The script runs in its own process, so the file is polled up to 50 times, 100 ms
            ' apart.
            For i As Integer = 1 To 50
                If File.Exists(opened) Then Exit For
                Threading.Thread.Sleep(100)
            Next
            Assert.StartsWith("http://", link)
            Assert.Equal(link, File.ReadAllText(opened).Trim())
        Finally
            ' Restoring PATH in Finally keeps later tests from reaching this xdg-open script.
            Environment.SetEnvironmentVariable("PATH", oldPath)
        End Try
    End Sub

End Class

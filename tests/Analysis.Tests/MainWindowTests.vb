''' <summary>
''' Tests the main window end to end through the Ui module. Start resets saved settings and reopens
''' the forms. Analyse fills in the settings dialog and presses File &gt; Run. Run executes the
''' assertions on the one forms thread, where Cells turns each grid into "a|b|c" strings. Every test
''' calls Start first, because My.Settings, the forms' default instances and the Messages list carry
''' over between tests.
''' </summary>
<Collection("forms")>
Public Class MainWindowTests

    ''' <summary>
    ''' Before any log is set, the service and protocol tables are already filled from the program's
    ''' own data, while Run stays disabled and the prompt to configure settings is shown.
    ''' </summary>
    <Fact>
    Public Sub StartLoadsServicesAndProtocolsAndAsksForALog()
        Start()
        Run(Sub()
                Assert.Contains("TCP-3389|ms-wbt-server|Remote Desktop. Allow it only from known addresses or through a VPN.", Cells(Settings.DataGridViewServices))
                Assert.Contains("6|TCP|transmission control protocol", Cells(Settings.DataGridViewProtocols))
                Assert.False(MainForm.RunToolStripMenuItem.Enabled)
                Assert.True(MainForm.lblConfigureSettings.Visible)
            End Sub)
    End Sub

    ''' <summary>
    ''' The sixth row carries an 18th field, and the grids and the status "5 of 5 rows" show it is
    ''' neither counted nor analysed. Ports are keyed protocol-port, so the two drops to TCP 445
    ''' give "TCP-445|2", and protocol 47 with "-" ports gives "47--". Ties are expected in log
    ''' order, and TCP totals 3 (445, 445, 3389).
    ''' </summary>
    <Fact>
    Public Sub RunFillsTheTablesAndChartsFromTheLog()
        Start()
        Analyse(WriteLog(Row("DROP", "TCP", "10.0.0.5", "4001", "445"),
                         Row("DROP", "TCP", "10.0.0.5", "4002", "445"),
                         Row("DROP", "TCP", "10.0.0.6", "4003", "3389"),
                         Row("ALLOW", "UDP", "10.0.0.7", "5353", "53", "SEND"),
                         Row("DROP", "47", "10.0.0.8", "-", "-"),
                         Row("DROP", "TCP", "10.0.0.9", "4004", "80") & " 18th-field"))
        Run(Sub()
                Assert.Equal(5, Cells(MainForm.DataGridView0).Count)
                Assert.Equal({"TCP-445|2|microsoft-ds - Microsoft Naked CIFS", "TCP-3389|1|ms-wbt-server", "UDP-53|1|domain", "47--|1|"}, Cells(MainForm.DataGridView1))
                Assert.Equal({"10.0.0.5|2", "10.0.0.6|1", "10.0.0.7|1", "10.0.0.8|1"}, Cells(MainForm.DataGridView2))
                Assert.Equal("10.0.0.5 - TCP/445|2", Cells(MainForm.DataGridView3)(0))
                Assert.Equal({"TCP|3|transmission control protocol", "UDP|1|user datagram protocol", "47|1|General Routing Encapsulation"}, Cells(MainForm.DataGridView4))
                Dim ports = MainForm.Chart1.Series("Default").Points
                Assert.Equal({"TCP-445", "TCP-3389", "UDP-53", "47--"}, ports.Select(Function(p) p.AxisLabel))
                Assert.Equal({2.0, 1, 1, 1}, ports.Select(Function(p) p.YValues(0)))
                Assert.Equal(4, MainForm.Chart2.Series("Default").Points.Count)
                Assert.Equal(4, MainForm.Chart3.Series("Default").Points.Count)
                Assert.Equal({"TCP", "UDP", "47"}, MainForm.Chart4.Series("Default").Points.Select(Function(p) p.AxisLabel))
                Assert.Equal("Ready. Excluding: (Analysing 5 of 5 rows)", MainForm.ToolStripStatusLabel1.Text)
                Assert.True(MainForm.pnlMain.Visible)
            End Sub)
    End Sub

    ''' <summary>
    ''' Source 10.0.1.i sends i rows to port 1000+i for i from 1 to 12, so counts run from 1 to 12
    ''' (78 rows). Range(3, 10) reversed is 12 down to 3, so each summary keeps ten and drops the
    ''' counts 1 and 2.
    ''' </summary>
    <Fact>
    Public Sub EachSummaryKeepsItsTopTen()
        Start()
        Dim rows As New List(Of String)
        For i As Integer = 1 To 12
            For j As Integer = 1 To i
                rows.Add(Row("DROP", "TCP", "10.0.1." & i, "5000", (1000 + i).ToString()))
            Next
        Next
        Analyse(WriteLog(rows.ToArray()))
        Run(Sub()
                Assert.Equal(Enumerable.Range(3, 10).Reverse().Select(Function(i) "TCP-" & (1000 + i) & "|" & i & "|"), Cells(MainForm.DataGridView1))
                Assert.Equal(Enumerable.Range(3, 10).Reverse().Select(Function(i) "10.0.1." & i & "|" & i), Cells(MainForm.DataGridView2))
                Assert.Equal(10, Cells(MainForm.DataGridView3).Count)
                Assert.Equal(10, MainForm.Chart1.Series("Default").Points.Count)
            End Sub)
    End Sub

    ''' <summary>
    ''' The missing log must show up as a message box naming the file, which Ui's timer records and
    ''' closes. The main panel stays hidden and no port rows remain.
    ''' </summary>
    <Fact>
    Public Sub RunOnAMissingLogShowsTheErrorAndNoResults()
        Start()
        Analyse("/nonexistent/pfirewall.log")
        Run(Sub()
                Assert.Contains(Messages, Function(m) m.StartsWith("Error: ") AndAlso m.Contains("pfirewall.log"))
                Assert.False(MainForm.pnlMain.Visible)
                Assert.Empty(Cells(MainForm.DataGridView1))
            End Sub)
    End Sub

    ''' <summary>
    ''' Each excluded row matches a box: ICMP by protocol, FORWARD and UNKNOWN by path, ALLOW by
    ''' action, INFO-EVENTS-LOST by the lost box, UDP 137 to 137 by NetBIOS 137, and 68 to 67 by
    ''' DHCP. Only the TCP 445 and UDP 138 rows remain, hence "2 of 9 rows".
    ''' </summary>
    <Fact>
    Public Sub ExcludedRowsAreLeftOutAndListed()
        Start()
        Dim log As String = WriteLog(Row("DROP", "TCP", "10.0.0.5", "4001", "445"),
                                     Row("DROP", "ICMP", "10.0.0.6", "-", "-"),
                                     Row("DROP", "TCP", "10.0.0.7", "4002", "80", "FORWARD"),
                                     Row("DROP", "TCP", "10.0.0.7", "4003", "80", "UNKNOWN"),
                                     Row("ALLOW", "TCP", "10.0.0.8", "4004", "80", "SEND"),
                                     Row("INFO-EVENTS-LOST", "TCP", "10.0.0.8", "4005", "80"),
                                     Row("DROP", "UDP", "10.0.0.9", "137", "137"),
                                     Row("DROP", "UDP", "10.0.0.9", "68", "67"),
                                     Row("DROP", "UDP", "10.0.0.9", "138", "138"))
        Analyse(log, Sub(dialog)
                         dialog.chkProtoICMP.Checked = True
                         dialog.chkPathForward.Checked = True
                         dialog.chkPathUnknown.Checked = True
                         dialog.chkActionAllow.Checked = True
                         dialog.chkActionLost.Checked = True
                         dialog.chkNetBIOS137.Checked = True
                         dialog.chkDHCP.Checked = True
                     End Sub)
        Run(Sub()
                Assert.Equal({"TCP-445|1|microsoft-ds - Microsoft Naked CIFS", "UDP-138|1|netbios-dgm - NETBIOS Datagram Service"}, Cells(MainForm.DataGridView1))
                Assert.Equal("Ready. Excluding: ICMP, FORWARD, UNKNOWN, ALLOW, LOST, U137, DHCP, (Analysing 2 of 9 rows)", MainForm.ToolStripStatusLabel1.Text)
            End Sub)

        ' No Start runs in between, so the same log is analysed again. Adding TCP and UDP is
        ' expected to end in the filtering error message instead of results; Messages is read
        ' after Run has returned.
        Analyse(log, Sub(dialog)
                         dialog.chkProtoTCP.Checked = True
                         dialog.chkProtoUDP.Checked = True
                     End Sub)
        Assert.Contains(Messages, Function(m) m.StartsWith("Error in filtering log."))
    End Sub

    ''' <summary>
    ''' Of ports 445 and 80, only 445 has a note, so one suggestion appears, the menu item is
    ''' enabled, and clicking it opens settings on TabPage4.
    ''' </summary>
    <Fact>
    Public Sub PortsWithANoteGiveSuggestions()
        Start()
        Analyse(WriteLog(Row("DROP", "TCP", "10.0.0.5", "4001", "445"), Row("DROP", "TCP", "10.0.0.5", "4002", "80")))
        Run(Sub()
                Assert.Equal({"445|SMB file sharing, a common worm target. Never open it to the Internet."}, Cells(Settings.DataGridViewSuggestions))
                Assert.True(MainForm.ToolStripStatusLabel2.Visible)
                Assert.True(MainForm.SuggestionsToolStripMenuItem.Enabled)
                InSettings(Sub() MainForm.SuggestionsToolStripMenuItem.PerformClick(),
                           Sub(dialog)
                               Assert.Same(dialog.TabPage4, dialog.TabControl1.SelectedTab)
                               Assert.True(dialog.TabPage4.Visible And Not dialog.TabPage1.Visible)
                               dialog.cmdCancel.PerformClick()
                           End Sub)
            End Sub)

        ' After a fresh Start, ports 80 and 53 give no suggestion, so the menu item is disabled
        ' again.
        Start()
        Analyse(WriteLog(Row("DROP", "TCP", "10.0.0.5", "4002", "80"), Row("DROP", "UDP", "10.0.0.5", "4003", "53")))
        Run(Sub()
                Assert.Empty(Cells(Settings.DataGridViewSuggestions))
                Assert.False(MainForm.SuggestionsToolStripMenuItem.Enabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub LookupHostnamesAddsTheNamesOfTheSources()
        Dim getent As New Process With {.StartInfo = New ProcessStartInfo("getent", "-s files hosts 127.0.0.1") With {.UseShellExecute = False, .RedirectStandardOutput = True}}
        getent.Start()
        Dim name As String = getent.StandardOutput.ReadToEnd().Split({" "c, vbTab(0), vbLf(0)}, StringSplitOptions.RemoveEmptyEntries)(1)
        Start()
        Analyse(WriteLog(Row("DROP", "TCP", "127.0.0.1", "4001", "80"), Row("DROP", "TCP", "127.0.0.1", "4002", "80"), Row("DROP", "TCP", "10.255.255.254", "4003", "80")),
                Sub(dialog) dialog.chkUseDNS.Checked = True)
        Run(Sub() Assert.Equal({"127.0.0.1|2|" & name, "10.255.255.254|1|"}, Cells(MainForm.DataGridView2)))
    End Sub

    <Fact>
    Public Sub ContinuousRefreshRunsTheAnalysisAgainOnTheTimer()
        Start()
        Dim log As String = WriteLog(Row("DROP", "TCP", "10.0.0.5", "4001", "80"))
        Analyse(log, Sub(dialog) dialog.chkUseRefresh.Checked = True)
        Run(Sub()
                ' Refresh arms tmrMin at 300000 ms. The test shortens it to 100 ms and pumps for
                ' 1.5 s so at least one tick re-reads the appended log, then restores the interval
                ' before asserting two rows.
                Assert.True(MainForm.tmrMin.Enabled)
                Assert.Equal(300000, MainForm.tmrMin.Interval)
                File.AppendAllLines(log, {Row("DROP", "TCP", "10.0.0.6", "4002", "80")})
                MainForm.tmrMin.Interval = 100
                Pump(1500)
                MainForm.tmrMin.Interval = 300000
                Assert.Equal(2, Cells(MainForm.DataGridView0).Count)
            End Sub)
        Configure(log, Sub(dialog) dialog.chkUseRefresh.Checked = False)
        Run(Sub() Assert.False(MainForm.tmrMin.Enabled))
    End Sub

    <Fact>
    Public Sub PanelPositionsAreKeptWhenAskedFor()
        Start()
        ' With chkSaveSplits on, closing must write the two splitter distances and the width. The
        ' window is reshown and read in separate Runs so its layout happens in the pump between
        ' them. With the box off, 250, 250 and 1000 by 750 are expected.
        Configure(WriteLog(Row("DROP", "TCP", "10.0.0.5", "4001", "80")), Sub(dialog) dialog.chkSaveSplits.Checked = True)
        Run(Sub()
                MainForm.Width = 1100
                MainForm.SplitContainer1.SplitterDistance = 200
                MainForm.SplitContainer3.SplitterDistance = 300
                MainForm.Close()
                Assert.Equal({200, 300, 1100}, {My.Settings.usrSplit1, My.Settings.usrSplit3, My.Settings.usrWidth})
                MainForm.Show()
            End Sub)
        Run(Sub() Assert.Equal({200, 300, 1100}, {MainForm.SplitContainer1.SplitterDistance, MainForm.SplitContainer3.SplitterDistance, MainForm.Width}))

        Configure(My.Settings.usrLogFileName, Sub(dialog) dialog.chkSaveSplits.Checked = False)
        Run(Sub()
                MainForm.Close()
                MainForm.Show()
            End Sub)
        Run(Sub() Assert.Equal({250, 250, 1000, 750}, {MainForm.SplitContainer1.SplitterDistance, MainForm.SplitContainer3.SplitterDistance, MainForm.Width, MainForm.Height}))
    End Sub

    <Fact>
    Public Sub LinkedSplittersFollowEachOther()
        Start()
        Analyse(WriteLog(Row("DROP", "TCP", "10.0.0.5", "4001", "80")))
        Run(Sub()
                MainForm.SplitContainer3.SplitterDistance = 280
                Assert.Equal(280, MainForm.SplitContainer5.SplitterDistance)
                ' Moving SplitContainer3 must move SplitContainer5 and Label2, 6 must move 4, and
                ' 8 must move 7. Label4's left edge sums the three distances and three splitter
                ' widths; with a width of 4 that is 280 + 200 + 150 + 12 = 642.
                Assert.Equal(280 + MainForm.SplitContainer3.SplitterWidth, MainForm.Label2.Left)
                MainForm.SplitContainer6.SplitterDistance = 200
                Assert.Equal(200, MainForm.SplitContainer4.SplitterDistance)
                MainForm.SplitContainer8.SplitterDistance = 150
                Assert.Equal(150, MainForm.SplitContainer7.SplitterDistance)
                Assert.Equal(280 + 200 + 150 + 3 * MainForm.SplitContainer3.SplitterWidth, MainForm.Label4.Left)
            End Sub)
    End Sub

    <Fact>
    Public Sub ExitClosesBothWindows()
        Start()
        Run(Sub()
                ' Settings is opened and cancelled first so that it exists at Exit. The m_ fields
                ' are read because the Forms properties would create a new instance in place of a
                ' disposed or missing one.
                InSettings(AddressOf OpenSettings, Sub(dialog) dialog.cmdCancel.PerformClick())
                MainForm.ExitToolStripMenuItem.PerformClick()
                Assert.True(My.MyProject.Forms.m_FirewallLogForm.IsDisposed)
                Assert.True(My.MyProject.Forms.m_SettingsForm Is Nothing OrElse Not My.MyProject.Forms.m_SettingsForm.Visible)
            End Sub)
    End Sub

End Class

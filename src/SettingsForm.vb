''' <summary>
''' Settings dialog that copies the stored user settings into its controls when it loads and writes
''' them back only when OK is pressed. It finds the firewall log either by running netsh and reading
''' the "File location" line from its output, or through a file browse dialog. On OK it also enables
''' or disables the main form's Run menu, configure prompt and refresh timer. The checkbox handlers
''' enforce two rules: the four path boxes are never all checked, and excluding UDP forces the
''' NetBIOS and DHCP boxes on and locks them. It reads the main form's temp folder, app folder and
''' scroll bar width.
''' </summary>
Public Class SettingsForm
    ''' <summary>
    ''' DetectLog compares only the first three characters of this string; a version such as
    ''' "6.1.7601" gives "6.1".
    ''' </summary>
    Dim XPVersion As String = My.Computer.Info.OSVersion.ToString
    ''' <summary>
    ''' Counts Paint events on the suggestions grid so that column widths are set only on the first
    ''' paint.
    ''' </summary>
    Dim GridNum As Integer = 0
    Dim objAdapter As System.Data.OleDb.OleDbDataAdapter

    Private Sub frmSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Places the dialog 100 pixels right of and below the main form's top-left corner.
        Me.Left = FirewallLogForm.Left + 100
        Me.Top = FirewallLogForm.Top + 100
        ' Under Mono the window is made anew at each ShowDialog, and the page that was in front when
        ' it last closed stays over the tab that was chosen since, so only the chosen page is shown.
        For Each page As TabPage In TabControl1.TabPages
            If page IsNot TabControl1.SelectedTab Then page.Hide()
        Next

        ' The two radios are always set to opposite values, and their CheckedChanged handlers then
        ' enable either Detect or Browse.
        rdoDetectLog.Checked = My.Settings.usrUseDetectedLog
        rdoBrowseLog.Checked = Not (My.Settings.usrUseDetectedLog)

        txtLogName.Text = My.Settings.usrLogFileName.ToString
        chkUseDNS.Checked = My.Settings.usrUseDNS
        chkUseRefresh.Checked = My.Settings.usrUseRefresh
        chkProtoTCP.Checked = My.Settings.usrExclTCP
        ' Setting this box fires its handler, which forces the NetBIOS and DHCP boxes; these boxes
        ' are loaded afterwards, so their stored values overwrite what the handler set.
        chkProtoUDP.Checked = My.Settings.usrExclUDP
        chkProtoICMP.Checked = My.Settings.usrExclICMP
        chkPathSend.Checked = My.Settings.usrExclSend
        chkPathReceive.Checked = My.Settings.usrExclReceive
        chkPathForward.Checked = My.Settings.usrExclForward
        chkPathUnknown.Checked = My.Settings.usrExclUnknown
        chkActionAllow.Checked = My.Settings.usrExclAllow
        chkActionDrop.Checked = My.Settings.usrExclDrop
        chkActionLost.Checked = My.Settings.usrExclLost
        chkNetBIOS137.Checked = My.Settings.usrExclNetBIOS137
        chkNetBIOS138.Checked = My.Settings.usrExclNetBIOS138
        chkDHCP.Checked = My.Settings.usrExclDHCP
        chkSaveSplits.Checked = My.Settings.usrSaveSplits

        lblSupport.Text = "http://www.toolvendor.example"

        txtInfo.Text = "App Version: " & My.Application.Info.Version.Major.ToString & "." & My.Application.Info.Version.Minor.ToString & "." & My.Application.Info.Version.Build.ToString & "." & My.Application.Info.Version.Revision.ToString & vbCrLf & "Windows Version: " & XPVersion & vbCrLf & "Copyright 2006-2010 Toolvendor Software. All rights reserved." & vbCrLf
        txtInfo.Text = txtInfo.Text & "App Path: " & FirewallLogForm.AppDirectory & vbCrLf
        txtInfo.Text = txtInfo.Text & "Temp Path: " & FirewallLogForm.TempDirectory & vbCrLf
    End Sub

    ''' <summary>
    ''' Runs netsh through cmd, redirects its output to a temp file and reads that file. The first
    ''' line starting with "File location" becomes the log name. Any exception, including a missing
    ''' file, resets the form to manual browse with an empty name.
    ''' </summary>
    Private Sub DetectLog()
        Dim strDetectedFolder As String
        Dim Proc As New Process
        Dim objNETSH As Object
        ' TempDirectory is joined with no separator, so it must already end with one.
        Dim TempFile As String = FirewallLogForm.TempDirectory & "netsh_output.txt"
        Dim objNetshFile As Object 'StreamReader
        Dim strLine As Object
        strDetectedFolder = ""

        objNETSH = CreateObject("Scripting.FileSystemObject")

        Try
            Dim strVersion As String = Strings.Left((XPVersion), 3)
            Dim response As Integer
            ' Versions 5.1, 5.2 and 6.0 take the first branch and 6.1 takes the ElseIf, both with
            ' the same command. For any other version FileName stays empty, Proc.Start throws, and
            ' the Catch shows the failure message.
            Select Case strVersion
                Case "5.1", "5.2"  'XP , 2003
                    response = 1
                Case "6.0" 'vista
                    response = 1
                Case Else
                    response = 0
            End Select
            If response = 1 Then
                Proc.StartInfo.FileName = "cmd.exe"
                Proc.StartInfo.Arguments = "/C netsh firewall show logging > " & """" & TempFile & """" & " && exit"
            ElseIf strVersion = "6.1" Then
                Proc.StartInfo.FileName = "cmd.exe"
                Proc.StartInfo.Arguments = "/C netsh firewall show logging > " & """" & TempFile & """" & " && exit"
            Else
            End If


            Proc.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
            Proc.StartInfo.CreateNoWindow = True
            Proc.Start()
            ' Waits at most 5000 ms; the process is then killed so the dialog cannot hang, and the
            ' file may hold only partial output.
            Proc.WaitForExit(5000) 'ms
            If Not Proc.HasExited Then
                Proc.Kill()
            End If
            Proc.Close()

            'build output
            objNetshFile = objNETSH.OpenTextFile(TempFile, FirewallLogForm.ForReading, False)
            ' Reads one line at a time until the end of the file; if no line matches, nothing on
            ' the form changes and no message is shown.
            Do Until objNetshFile.AtEndOfStream = True
                strLine = objNetshFile.ReadLine

                'find logfilelocation
                If Strings.Left((strLine), 13) = "File location" Then
                    ' "File location = X:\logs\fw.log" becomes " = X:\logs\fw.log" after the label
                    ' is removed, then loses every "=", and Trim leaves "X:\logs\fw.log".
                    strDetectedFolder = Replace((strLine), "File location", "")
                    strDetectedFolder = Replace((strDetectedFolder), "=", "")
                    strDetectedFolder = Trim(strDetectedFolder)
                    MessageBox.Show("Detected filename: " & strDetectedFolder)
                    txtLogName.Text = strDetectedFolder
                    rdoDetectLog.Checked = True
                    rdoBrowseLog.Checked = False
                    ' Stops at the first matching line.
                    Exit Do
                End If
            Loop
            objNetshFile.Close()
        Catch ex As Exception
            ' Clears the name and switches to Browse so the user can enter the path by hand.
            MessageBox.Show("Failed to detect. Please specify a log file manually.", "Settings")
            rdoDetectLog.Checked = False
            rdoBrowseLog.Checked = True
            txtLogName.Text = ""
            txtLogName.Focus()
        End Try
    End Sub
    Private Sub cmdDetectLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDetectLog.Click
        DetectLog()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Closing without saving discards all edits, because Load fills the controls from
        ' My.Settings again the next time the dialog opens.
        Me.Close()
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' Copies every control back into My.Settings; this is the only place this dialog changes
        ' the stored values.
        My.Settings.usrUseDetectedLog = rdoDetectLog.Checked
        My.Settings.usrExclUDP = chkProtoUDP.Checked
        My.Settings.usrExclTCP = chkProtoTCP.Checked
        My.Settings.usrExclICMP = chkProtoICMP.Checked
        My.Settings.usrExclSend = chkPathSend.Checked
        My.Settings.usrExclReceive = chkPathReceive.Checked
        My.Settings.usrExclForward = chkPathForward.Checked
        My.Settings.usrExclUnknown = chkPathUnknown.Checked
        My.Settings.usrExclAllow = chkActionAllow.Checked
        My.Settings.usrExclDrop = chkActionDrop.Checked
        My.Settings.usrExclLost = chkActionLost.Checked
        My.Settings.usrExclNetBIOS137 = chkNetBIOS137.Checked
        My.Settings.usrExclNetBIOS138 = chkNetBIOS138.Checked
        My.Settings.usrExclDHCP = chkDHCP.Checked
        My.Settings.usrSaveSplits = chkSaveSplits.Checked

        My.Settings.usrLogFileName = txtLogName.Text
        ' With no log name, the main form's Run menu is disabled and its configure label is shown;
        ' a non-empty name reverses both.
        If My.Settings.usrLogFileName.ToString = "" Then
            FirewallLogForm.RunToolStripMenuItem.Enabled = False
            FirewallLogForm.lblConfigureSettings.Visible = True
        Else

            FirewallLogForm.RunToolStripMenuItem.Enabled = True
            FirewallLogForm.lblConfigureSettings.Visible = False
        End If

        My.Settings.usrUseDNS = chkUseDNS.Checked
        My.Settings.usrUseRefresh = chkUseRefresh.Checked
        ' The main form's refresh timer follows the checkbox at once, not just at the next start.
        If chkUseRefresh.Checked = True Then
            FirewallLogForm.tmrMin.Enabled = True
        Else
            FirewallLogForm.tmrMin.Enabled = False
        End If
        Me.Close()

    End Sub

    Private Sub frmSettings_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
    End Sub

    Private Sub frmSettings_RightToLeftLayoutChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.RightToLeftLayoutChanged

    End Sub

    Private Sub frmSettings_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Runs after the form is visible, so the prompt appears over the dialog when no log has
        ' been chosen yet.
        If My.Settings.usrLogFileName = "" Then
            MessageBox.Show("Select ""Detect Now"" to automatically find your firewall log, or enter it manually.")
        End If
    End Sub

    Private Sub lblSupport_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblSupport.LinkClicked
        ' Mono 6 no longer hands an address to the system's browser (it looks for a program of
        ' that name and throws), so off Windows the address goes to xdg-open, the system's opener.
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            System.Diagnostics.Process.Start("xdg-open", "http://www.toolvendor.example")
        Else
            System.Diagnostics.Process.Start("http://www.toolvendor.example")
        End If
        'launch webpage
    End Sub

    ''' <summary>
    ''' Has no Handles clause, so it runs only if something wires it; it hides the main form's
    ''' second status label.
    ''' </summary>
    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.EventArgs)
        FirewallLogForm.ToolStripStatusLabel2.Visible = False
    End Sub

    ''' <summary>
    ''' Checking the fourth path box clears another one: Send when Receive was checked last,
    ''' otherwise Receive. Clearing a box fires that box's handler again, but the all-four test is
    ''' then false, so the chain stops after one step.
    ''' </summary>
    Private Sub chkPathReceive_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkPathReceive.CheckedChanged
        'check to see if all 4 are checked
        If chkPathReceive.Checked = True And chkPathSend.Checked = True And chkPathForward.Checked = True And chkPathUnknown.Checked = True Then
            'autoclear an arbitrary checkbox
            chkPathSend.Checked = False
        End If
    End Sub

    Private Sub chkPathSend_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkPathSend.CheckedChanged
        If chkPathReceive.Checked = True And chkPathSend.Checked = True And chkPathForward.Checked = True And chkPathUnknown.Checked = True Then
            'autoclear an arbitrary checkbox
            chkPathReceive.Checked = False
        End If
    End Sub
    Private Sub chkPathForward_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkPathForward.CheckedChanged
        If chkPathReceive.Checked = True And chkPathSend.Checked = True And chkPathForward.Checked = True And chkPathUnknown.Checked = True Then
            'autoclear an arbitrary checkbox
            chkPathReceive.Checked = False
        End If
    End Sub
    Private Sub chkPathUnknown_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkPathUnknown.CheckedChanged
        If chkPathReceive.Checked = True And chkPathSend.Checked = True And chkPathForward.Checked = True And chkPathUnknown.Checked = True Then
            'autoclear an arbitrary checkbox
            chkPathReceive.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Excluding UDP also excludes NetBIOS 137/138 and DHCP, which run over UDP, so those boxes are
    ''' checked and locked. Unchecking UDP clears and unlocks them, which drops any values chosen
    ''' earlier.
    ''' </summary>
    Private Sub chkProtoUDP_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkProtoUDP.CheckedChanged
        'tick checkbox and grey out...
        If chkProtoUDP.Checked = True Then
            chkNetBIOS137.Checked = True
            chkNetBIOS138.Checked = True
            chkDHCP.Checked = True


            chkNetBIOS137.Enabled = False
            chkNetBIOS138.Enabled = False
            chkDHCP.Enabled = False

        Else
            chkNetBIOS137.Checked = False
            chkNetBIOS138.Checked = False
            chkDHCP.Checked = False

            chkNetBIOS137.Enabled = True
            chkNetBIOS138.Enabled = True
            chkDHCP.Enabled = True

        End If
    End Sub

    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click
        ' The chosen file reaches the text box only through the FileOk handler, so a cancelled
        ' dialog leaves the name unchanged.
        OpenFileDialog1.ShowDialog()
    End Sub

    Private Sub OpenFileDialog1_FileOk(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog1.FileOk
        txtLogName.Text = OpenFileDialog1.FileName
    End Sub

    ''' <summary>
    ''' This handler and the next both read rdoDetectLog alone, so a change to either radio gives
    ''' the same button state.
    ''' </summary>
    Private Sub rdoDetectLog_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoDetectLog.CheckedChanged
        If rdoDetectLog.Checked = True Then
            cmdDetectLog.Enabled = True
            cmdBrowse.Enabled = False
        Else
            cmdDetectLog.Enabled = False
            cmdBrowse.Enabled = True
        End If
    End Sub

    Private Sub rdoBrowseLog_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoBrowseLog.CheckedChanged
        If rdoDetectLog.Checked = True Then
            cmdDetectLog.Enabled = True
            cmdBrowse.Enabled = False
        Else
            cmdDetectLog.Enabled = False
            cmdBrowse.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Only the first paint sets widths, and only when the grid has at least two columns; if the
    ''' columns are added later, the widths are never set. Width 500 with a 17-pixel scroll bar
    ''' leaves 477, giving CInt(47.7) = 48 and CInt(429.3) = 429.
    ''' </summary>
    Private Sub DataGridViewSuggestions_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles DataGridViewSuggestions.Paint
        If GridNum < 1 Then
            If DataGridViewSuggestions.ColumnCount > 1 Then
                DataGridViewSuggestions.Columns(0).Width = CInt(0.1 * (DataGridViewSuggestions.Width - FirewallLogForm.ScrollBarWidth - 6))
                DataGridViewSuggestions.Columns(1).Width = CInt(0.9 * (DataGridViewSuggestions.Width - FirewallLogForm.ScrollBarWidth - 6))
            End If
        End If
        GridNum = GridNum + 1
    End Sub
End Class

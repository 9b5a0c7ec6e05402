Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Threading

''' <summary>
''' Drives the program's own forms, its default instances, on one thread with a message loop, as
''' the program does. Message boxes that the program shows are read and closed here.
''' </summary>
Friend Module Ui

    Private ReadOnly work As New BlockingCollection(Of Action)
    Private ReadOnly uiThread As Thread = StartThread()
    Private closer As Windows.Forms.Timer
    Private onDialog As Action(Of SettingsForm)
    Private dialogFailure As Exception

    ''' <summary>Texts of the message boxes closed since the last Start.</summary>
    Public ReadOnly Messages As New List(Of String)

    Public ReadOnly Property MainForm As FirewallLogForm
        Get
            Return My.MyProject.Forms.FirewallLogForm
        End Get
    End Property

    Public ReadOnly Property Settings As SettingsForm
        Get
            Return My.MyProject.Forms.SettingsForm
        End Get
    End Property

    Private Function StartThread() As Thread
        Dim t As New Thread(Sub()
                                For Each action In work.GetConsumingEnumerable()
                                    action()
                                Next
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.IsBackground = True
        t.Start()
        Return t
    End Function

    ''' <summary>Runs the action on the forms' thread, lets the windows catch up, and waits.</summary>
    Public Sub Run(ByVal action As Action)
        Dim failure As Exception = Nothing
        Using done As New ManualResetEventSlim
            work.Add(Sub()
                         Try
                             If closer Is Nothing Then
                                 closer = New Windows.Forms.Timer With {.Interval = 100, .Enabled = True}
                                 AddHandler closer.Tick, AddressOf CloseDialogs
                             End If
                             action()
                             Pump(200)
                         Catch ex As Exception
                             failure = ex
                         Finally
                             done.Set()
                         End Try
                     End Sub)
            If Not done.Wait(120000) Then Throw New TimeoutException("The forms did not answer.")
        End Using
        If failure IsNot Nothing Then Throw New TargetInvocationException(failure.Message, failure)
    End Sub

    ''' <summary>Handles the program's events for a while; call it on the forms' thread.</summary>
    Public Sub Pump(ByVal milliseconds As Integer)
        Dim until As Date = Date.Now.AddMilliseconds(milliseconds)
        Do
            Application.DoEvents()
            Thread.Sleep(10)
        Loop While Date.Now < until
    End Sub

    ''' <summary>
    ''' Opens the settings window through the program's own entry point (open), does the work on it
    ''' once it is up, and returns when the window has closed.
    ''' </summary>
    Public Sub InSettings(ByVal open As Action, ByVal dialogWork As Action(Of SettingsForm))
        onDialog = dialogWork
        dialogFailure = Nothing
        open()
        Assert.Null(onDialog)
        If dialogFailure IsNot Nothing Then Throw New TargetInvocationException(dialogFailure.Message, dialogFailure)
    End Sub

    ''' <summary>Edit > Settings.</summary>
    Public Sub OpenSettings()
        MainForm.ServicesToolStripMenuItem.PerformClick()
    End Sub

    Private Sub CloseDialogs(ByVal sender As Object, ByVal e As EventArgs)
        For Each form As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If form.Visible AndAlso form.GetType().Name = "MessageBoxForm" Then
                Messages.Add(CStr(form.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(form)))
                form.Close()
                Return
            End If
        Next
        If onDialog IsNot Nothing AndAlso Settings.Visible Then
            Dim dialogWork As Action(Of SettingsForm) = onDialog
            onDialog = Nothing
            ' Posted, not run here, so that this timer goes on closing the message boxes it opens.
            Settings.BeginInvoke(New MethodInvoker(Sub()
                                                       Try
                                                           dialogWork(Settings)
                                                       Catch ex As Exception
                                                           dialogFailure = ex
                                                           Settings.Close()
                                                       End Try
                                                   End Sub))
        End If
    End Sub

    ''' <summary>A first start: no saved settings, and the program's windows opened anew.</summary>
    Public Sub Start()
        Run(Sub()
                If My.MyProject.Forms.m_FirewallLogForm IsNot Nothing Then MainForm.Close()
                If My.MyProject.Forms.m_SettingsForm IsNot Nothing Then Settings.Dispose()
                My.Settings.Reset()
                Messages.Clear()
                MainForm.Show()
            End Sub)
    End Sub

    ''' <summary>Writes a Windows Firewall log with the given rows and returns its path.</summary>
    Public Function WriteLog(ByVal ParamArray rows As String()) As String
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), "fwlog-" & Guid.NewGuid().ToString("N") & ".log")
        File.WriteAllLines(path, {"#Version: 1.5", "#Software: Microsoft Windows Firewall", "#Time Format: Local",
                                  "#Fields: date time action protocol src-ip dst-ip src-port dst-port size tcpflags tcpsyn tcpack tcpwin icmptype icmpcode info path", ""}.Concat(rows))
        Return path
    End Function

    ''' <summary>One log row of the 17 fields.</summary>
    Public Function Row(ByVal action As String, ByVal protocol As String, ByVal source As String, ByVal sourcePort As String, ByVal destinationPort As String, Optional ByVal path As String = "RECEIVE") As String
        Return String.Join(" ", "2010-05-01", "10:00:00", action, protocol, source, "10.0.0.1", sourcePort, destinationPort, "48", "S", "1", "0", "65535", "-", "-", "-", path)
    End Function

    ''' <summary>
    ''' Edit > Settings: types the log's path, does the rest of the work given, and presses OK.
    ''' </summary>
    Public Sub Configure(ByVal logPath As String, Optional ByVal more As Action(Of SettingsForm) = Nothing)
        Run(Sub() InSettings(AddressOf OpenSettings,
                             Sub(dialog)
                                 dialog.txtLogName.Text = logPath
                                 If more IsNot Nothing Then more(dialog)
                                 dialog.cmdOK.PerformClick()
                             End Sub))
    End Sub

    ''' <summary>Configures the log and runs File > Run.</summary>
    Public Sub Analyse(ByVal logPath As String, Optional ByVal more As Action(Of SettingsForm) = Nothing)
        Configure(logPath, more)
        Run(Sub() MainForm.RunToolStripMenuItem.PerformClick())
    End Sub

    ''' <summary>The cells of a grid as text, a row a line, cells joined by "|".</summary>
    Public Function Cells(ByVal grid As DataGridView) As List(Of String)
        Return (From r As DataGridViewRow In grid.Rows Where Not r.IsNewRow
                Select String.Join("|", From c As DataGridViewCell In r.Cells Select Convert.ToString(c.Value))).ToList()
    End Function

End Module

''' <summary>The form tests share the one forms thread; their windows are disposed at the end.</summary>
<CollectionDefinition("forms")>
Public Class FormsCollection
    Implements ICollectionFixture(Of OpenWindows)
End Class

Public Class OpenWindows
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        Run(Sub()
                For Each form As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    form.Dispose()
                Next
            End Sub)
    End Sub
End Class

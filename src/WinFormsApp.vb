' Records unhandled application exceptions in the application log and the Windows event log.
Namespace My

Partial Friend Class MyApplication

    Private Sub App_UnhandledException(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
        Try
            My.Application.Log.WriteException(e.Exception, TraceEventType.Critical, "Unhandled Exception!")
            ' The source must exist before WriteEntry uses it; failures here are swallowed by the
            ' empty Catch.
            If Not EventLog.SourceExists("RenlaNex") Then EventLog.CreateEventSource("RenlaNex", "RenlaNex")
            EventLog.WriteEntry("RenlaNex", e.Exception.ToString(), EventLogEntryType.Error)
        Catch ex As Exception
        End Try
    End Sub

End Class

End Namespace

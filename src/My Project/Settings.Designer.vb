Option Strict On
Option Explicit On


Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "16.0.0.0"), _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

#Region "My.Settings Auto-Save Functionality"
#If _MyType = "WindowsForms" Then
        Private Shared addedHandler As Boolean

        Private Shared addedHandlerLockObject As New Object

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Private Shared Sub AutoSaveSettings(sender As Global.System.Object, e As Global.System.EventArgs)
            If My.Application.SaveMySettingsOnExit Then
                My.Settings.Save()
            End If
        End Sub
#End If
#End Region

        Public Shared ReadOnly Property [Default]() As MySettings
            Get

#If _MyType = "WindowsForms" Then
                If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
#End If
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property usrLogFileName() As String
            Get
                Return CType(Me("usrLogFileName"), String)
            End Get
            Set
                Me("usrLogFileName") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property usrUseDetectedLog() As Boolean
            Get
                Return CType(Me("usrUseDetectedLog"), Boolean)
            End Get
            Set
                Me("usrUseDetectedLog") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property usrUseDNS() As Boolean
            Get
                Return CType(Me("usrUseDNS"), Boolean)
            End Get
            Set
                Me("usrUseDNS") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property usrUseRefresh() As Boolean
            Get
                Return CType(Me("usrUseRefresh"), Boolean)
            End Get
            Set
                Me("usrUseRefresh") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property usrExclTCP() As Boolean
            Get
                Return CType(Me("usrExclTCP"), Boolean)
            End Get
            Set
                Me("usrExclTCP") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property usrExclUDP() As Boolean
            Get
                Return CType(Me("usrExclUDP"), Boolean)
            End Get
            Set
                Me("usrExclUDP") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property usrExclICMP() As Boolean
            Get
                Return CType(Me("usrExclICMP"), Boolean)
            End Get
            Set
                Me("usrExclICMP") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property usrExclSend() As Boolean
            Get
                Return CType(Me("usrExclSend"), Boolean)
            End Get
            Set
                Me("usrExclSend") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property usrExclReceive() As Boolean
            Get
                Return CType(Me("usrExclReceive"), Boolean)
            End Get
            Set
                Me("usrExclReceive") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property usrExclForward() As Boolean
            Get
                Return CType(Me("usrExclForward"), Boolean)
            End Get
            Set
                Me("usrExclForward") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property usrExclUnknown() As Boolean
            Get
                Return CType(Me("usrExclUnknown"), Boolean)
            End Get
            Set
                Me("usrExclUnknown") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property usrExclAllow() As Boolean
            Get
                Return CType(Me("usrExclAllow"), Boolean)
            End Get
            Set
                Me("usrExclAllow") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property usrExclDrop() As Boolean
            Get
                Return CType(Me("usrExclDrop"), Boolean)
            End Get
            Set
                Me("usrExclDrop") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property usrExclLost() As Boolean
            Get
                Return CType(Me("usrExclLost"), Boolean)
            End Get
            Set
                Me("usrExclLost") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property usrExclNetBIOS137() As Boolean
            Get
                Return CType(Me("usrExclNetBIOS137"), Boolean)
            End Get
            Set
                Me("usrExclNetBIOS137") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property usrExclNetBIOS138() As Boolean
            Get
                Return CType(Me("usrExclNetBIOS138"), Boolean)
            End Get
            Set
                Me("usrExclNetBIOS138") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property usrExclDHCP() As Boolean
            Get
                Return CType(Me("usrExclDHCP"), Boolean)
            End Get
            Set
                Me("usrExclDHCP") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property usrSaveSplits() As Boolean
            Get
                Return CType(Me("usrSaveSplits"), Boolean)
            End Get
            Set
                Me("usrSaveSplits") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property usrSplit1() As Integer
            Get
                Return CType(Me("usrSplit1"), Integer)
            End Get
            Set
                Me("usrSplit1") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property usrSplit2() As Integer
            Get
                Return CType(Me("usrSplit2"), Integer)
            End Get
            Set
                Me("usrSplit2") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property usrSplit3() As Integer
            Get
                Return CType(Me("usrSplit3"), Integer)
            End Get
            Set
                Me("usrSplit3") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property usrSplit4() As Integer
            Get
                Return CType(Me("usrSplit4"), Integer)
            End Get
            Set
                Me("usrSplit4") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property usrSplit5() As Integer
            Get
                Return CType(Me("usrSplit5"), Integer)
            End Get
            Set
                Me("usrSplit5") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property usrSplit6() As Integer
            Get
                Return CType(Me("usrSplit6"), Integer)
            End Get
            Set
                Me("usrSplit6") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property usrSplit7() As Integer
            Get
                Return CType(Me("usrSplit7"), Integer)
            End Get
            Set
                Me("usrSplit7") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property usrHeight() As Integer
            Get
                Return CType(Me("usrHeight"), Integer)
            End Get
            Set
                Me("usrHeight") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property usrWidth() As Integer
            Get
                Return CType(Me("usrWidth"), Integer)
            End Get
            Set
                Me("usrWidth") = value
            End Set
        End Property
    End Class
End Namespace

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")> _
        Friend ReadOnly Property Settings() As Global.Analysis.My.MySettings
            Get
                Return Global.Analysis.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace

Option Strict On
Option Explicit On


'''<summary>
'''  A strongly-typed resource class, for looking up localized strings, etc.
'''</summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0"), _
 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
 Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
 Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
Friend Module Resources2

    Private resourceMan As Global.System.Resources.ResourceManager

    '''<summary>
    '''  Returns the cached ResourceManager instance used by this class.
    '''</summary>
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
        Get
            If Object.ReferenceEquals(resourceMan, Nothing) Then
                resourceMan = New Global.System.Resources.ResourceManager("Analysis.Resources2", GetType(Resources2).Assembly)
            End If
            Return resourceMan
        End Get
    End Property

    Friend ReadOnly Property about_16() As System.Drawing.Bitmap
        Get
            Return CType(ResourceManager.GetObject("about_16"), System.Drawing.Bitmap)
        End Get
    End Property

    Friend ReadOnly Property go_16() As System.Drawing.Bitmap
        Get
            Return CType(ResourceManager.GetObject("go_16"), System.Drawing.Bitmap)
        End Get
    End Property

    Friend ReadOnly Property remove_icon_16() As System.Drawing.Bitmap
        Get
            Return CType(ResourceManager.GetObject("remove_icon_16"), System.Drawing.Bitmap)
        End Get
    End Property

    Friend ReadOnly Property settings_16() As System.Drawing.Bitmap
        Get
            Return CType(ResourceManager.GetObject("settings_16"), System.Drawing.Bitmap)
        End Get
    End Property

    Friend ReadOnly Property suggestions_16() As System.Drawing.Bitmap
        Get
            Return CType(ResourceManager.GetObject("suggestions_16"), System.Drawing.Bitmap)
        End Get
    End Property

    Friend ReadOnly Property z_diddy_64() As System.Drawing.Bitmap
        Get
            Return CType(ResourceManager.GetObject("z_diddy_64"), System.Drawing.Bitmap)
        End Get
    End Property
End Module

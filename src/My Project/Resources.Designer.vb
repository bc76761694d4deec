Namespace My.Resources

    'Strongly typed access to the images in My Project\Resources.resx.
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("xSleep.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property alarmclock48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("alarmclock48", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property alarmclock48x() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("alarmclock48x", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Drive1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Drive1", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Folder1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Folder1", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace

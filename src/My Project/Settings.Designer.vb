Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)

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

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("xSleepKeepAlive")>  _
        Public Property xSleep() As String
            Get
                Return CType(Me("xSleep"),String)
            End Get
            Set
                Me("xSleep") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute(".txt")>  _
        Public Property FileExt() As String
            Get
                Return CType(Me("FileExt"),String)
            End Get
            Set
                Me("FileExt") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("c:\")>  _
        Public Property WritePath() As String
            Get
                Return CType(Me("WritePath"),String)
            End Get
            Set
                Me("WritePath") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public Property Minutes() As Decimal
            Get
                Return CType(Me("Minutes"),Decimal)
            End Get
            Set
                Me("Minutes") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("C:\")>  _
        Public Property WritePath2() As String
            Get
                Return CType(Me("WritePath2"),String)
            End Get
            Set
                Me("WritePath2") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("C:\")>  _
        Public Property WritePath3() As String
            Get
                Return CType(Me("WritePath3"),String)
            End Get
            Set
                Me("WritePath3") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("C:\")>  _
        Public Property WritePath4() As String
            Get
                Return CType(Me("WritePath4"),String)
            End Get
            Set
                Me("WritePath4") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Autorun() As Boolean
            Get
                Return CType(Me("Autorun"),Boolean)
            End Get
            Set
                Me("Autorun") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property WorkingDay() As Boolean
            Get
                Return CType(Me("WorkingDay"),Boolean)
            End Get
            Set
                Me("WorkingDay") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Cont() As Boolean
            Get
                Return CType(Me("Cont"),Boolean)
            End Get
            Set
                Me("Cont") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property xMultiDrive() As Boolean
            Get
                Return CType(Me("xMultiDrive"),Boolean)
            End Get
            Set
                Me("xMultiDrive") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property xDrive2() As Boolean
            Get
                Return CType(Me("xDrive2"),Boolean)
            End Get
            Set
                Me("xDrive2") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property xDrive3() As Boolean
            Get
                Return CType(Me("xDrive3"),Boolean)
            End Get
            Set
                Me("xDrive3") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property xDrive4() As Boolean
            Get
                Return CType(Me("xDrive4"),Boolean)
            End Get
            Set
                Me("xDrive4") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("9")>  _
        Public Property AltTime() As Integer
            Get
                Return CType(Me("AltTime"),Integer)
            End Get
            Set
                Me("AltTime") = value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Start")>  _
        Public ReadOnly Property xStart() As String
            Get
                Return CType(Me("xStart"),String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Stop")>  _
        Public ReadOnly Property xStop() As String
            Get
                Return CType(Me("xStop"),String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("...")>  _
        Public ReadOnly Property StrPad() As String
            Get
                Return CType(Me("StrPad"),String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("The folder can't be used. Choose another one with Path.")>  _
        Public ReadOnly Property xSleepErr() As String
            Get
                Return CType(Me("xSleepErr"),String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("xSleep keeps this drive awake by writing this file and deleting it again.")>  _
        Public ReadOnly Property xSleepMsg() As String
            Get
                Return CType(Me("xSleepMsg"),String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("SOFTWARE\Microsoft\Windows\CurrentVersion\Run")>  _
        Public ReadOnly Property RegKey() As String
            Get
                Return CType(Me("RegKey"),String)
            End Get
        End Property
    End Class
End Namespace

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.xSleep.My.MySettings
            Get
                Return Global.xSleep.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace

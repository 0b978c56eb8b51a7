Namespace My

    ''' <summary>
    ''' The user-scoped settings that Form1 reads and writes, saved when the program ends.
    ''' </summary>
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)

#Region "My.Settings Auto-Save Functionality"
        Private Shared addedHandler As Boolean

        Private Shared addedHandlerLockObject As New Object

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
            If My.Application.SaveMySettingsOnExit Then
                My.Settings.Save()
            End If
        End Sub
#End Region

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property Power() As Integer
            Get
                Return CType(Me("Power"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("Power") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property Size() As Integer
            Get
                Return CType(Me("Size"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("Size") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property Box() As Boolean
            Get
                Return CType(Me("Box"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("Box") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property LogCount() As String
            Get
                Return CType(Me("LogCount"), String)
            End Get
            Set(ByVal value As String)
                Me("LogCount") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property SSpath() As String
            Get
                Return CType(Me("SSpath"), String)
            End Get
            Set(ByVal value As String)
                Me("SSpath") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0.4")> _
        Public Property f4op() As Double
            Get
                Return CType(Me("f4op"), Double)
            End Get
            Set(ByVal value As Double)
                Me("f4op") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("11")> _
        Public Property f4xx() As Byte
            Get
                Return CType(Me("f4xx"), Byte)
            End Get
            Set(ByVal value As Byte)
                Me("f4xx") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("459")> _
        Public Property f2x() As Integer
            Get
                Return CType(Me("f2x"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("f2x") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("710")> _
        Public Property f2y() As Integer
            Get
                Return CType(Me("f2y"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("f2y") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("870")> _
        Public Property f3x() As Integer
            Get
                Return CType(Me("f3x"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("f3x") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("668")> _
        Public Property f3y() As Integer
            Get
                Return CType(Me("f3y"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("f3y") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property f4x() As Integer
            Get
                Return CType(Me("f4x"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("f4x") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property f4y() As Integer
            Get
                Return CType(Me("f4y"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("f4y") = value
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
        Friend ReadOnly Property Settings() As Global.draranor.My.MySettings
            Get
                Return Global.draranor.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace

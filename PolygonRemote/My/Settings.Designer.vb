Option Strict On
Option Explicit On


Namespace My

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "8.0.0.0"), _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)

#Region "My.Settings Auto-Save Functionality"
#If _MyType = "WindowsForms" Then
        Private Shared addedHandler As Boolean

        Private Shared addedHandlerLockObject As New Object

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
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

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property frmMainWidth() As Integer
            Get
                Return CType(Me("frmMainWidth"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("frmMainWidth") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property frmMainHeight() As Integer
            Get
                Return CType(Me("frmMainHeight"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("frmMainHeight") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property video1Width() As Integer
            Get
                Return CType(Me("video1Width"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("video1Width") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property video1Height() As Integer
            Get
                Return CType(Me("video1Height"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("video1Height") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property LastHostNum() As Integer
            Get
                Return CType(Me("LastHostNum"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("LastHostNum") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property ViewData1() As String
            Get
                Return CType(Me("ViewData1"), String)
            End Get
            Set(ByVal value As String)
                Me("ViewData1") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property ViewData2() As String
            Get
                Return CType(Me("ViewData2"), String)
            End Get
            Set(ByVal value As String)
                Me("ViewData2") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property ViewData3() As String
            Get
                Return CType(Me("ViewData3"), String)
            End Get
            Set(ByVal value As String)
                Me("ViewData3") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property ViewData4() As String
            Get
                Return CType(Me("ViewData4"), String)
            End Get
            Set(ByVal value As String)
                Me("ViewData4") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property ViewData5() As String
            Get
                Return CType(Me("ViewData5"), String)
            End Get
            Set(ByVal value As String)
                Me("ViewData5") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property ViewData6() As String
            Get
                Return CType(Me("ViewData6"), String)
            End Get
            Set(ByVal value As String)
                Me("ViewData6") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property ViewData7() As String
            Get
                Return CType(Me("ViewData7"), String)
            End Get
            Set(ByVal value As String)
                Me("ViewData7") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property ViewData8() As String
            Get
                Return CType(Me("ViewData8"), String)
            End Get
            Set(ByVal value As String)
                Me("ViewData8") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property ViewData9() As String
            Get
                Return CType(Me("ViewData9"), String)
            End Get
            Set(ByVal value As String)
                Me("ViewData9") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property ViewData10() As String
            Get
                Return CType(Me("ViewData10"), String)
            End Get
            Set(ByVal value As String)
                Me("ViewData10") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property ViewData11() As String
            Get
                Return CType(Me("ViewData11"), String)
            End Get
            Set(ByVal value As String)
                Me("ViewData11") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property ViewData12() As String
            Get
                Return CType(Me("ViewData12"), String)
            End Get
            Set(ByVal value As String)
                Me("ViewData12") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property ViewData13() As String
            Get
                Return CType(Me("ViewData13"), String)
            End Get
            Set(ByVal value As String)
                Me("ViewData13") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property ViewData14() As String
            Get
                Return CType(Me("ViewData14"), String)
            End Get
            Set(ByVal value As String)
                Me("ViewData14") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property ViewData15() As String
            Get
                Return CType(Me("ViewData15"), String)
            End Get
            Set(ByVal value As String)
                Me("ViewData15") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property ViewData16() As String
            Get
                Return CType(Me("ViewData16"), String)
            End Get
            Set(ByVal value As String)
                Me("ViewData16") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property ViewData17() As String
            Get
                Return CType(Me("ViewData17"), String)
            End Get
            Set(ByVal value As String)
                Me("ViewData17") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property ViewData18() As String
            Get
                Return CType(Me("ViewData18"), String)
            End Get
            Set(ByVal value As String)
                Me("ViewData18") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property ViewData19() As String
            Get
                Return CType(Me("ViewData19"), String)
            End Get
            Set(ByVal value As String)
                Me("ViewData19") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property ViewData20() As String
            Get
                Return CType(Me("ViewData20"), String)
            End Get
            Set(ByVal value As String)
                Me("ViewData20") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property LastSlotNum() As Integer
            Get
                Return CType(Me("LastSlotNum"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("LastSlotNum") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property Default4CameraView() As String
            Get
                Return CType(Me("Default4CameraView"), String)
            End Get
            Set(ByVal value As String)
                Me("Default4CameraView") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property Default8CameraView() As String
            Get
                Return CType(Me("Default8CameraView"), String)
            End Get
            Set(ByVal value As String)
                Me("Default8CameraView") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property Default16CameraView() As String
            Get
                Return CType(Me("Default16CameraView"), String)
            End Get
            Set(ByVal value As String)
                Me("Default16CameraView") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property Default32CameraView() As String
            Get
                Return CType(Me("Default32CameraView"), String)
            End Get
            Set(ByVal value As String)
                Me("Default32CameraView") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property Default64CameraView() As String
            Get
                Return CType(Me("Default64CameraView"), String)
            End Get
            Set(ByVal value As String)
                Me("Default64CameraView") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property RegCode() As String
            Get
                Return CType(Me("RegCode"), String)
            End Get
            Set(ByVal value As String)
                Me("RegCode") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property ComputerID() As String
            Get
                Return CType(Me("ComputerID"), String)
            End Get
            Set(ByVal value As String)
                Me("ComputerID") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property TotalUses() As Integer
            Get
                Return CType(Me("TotalUses"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("TotalUses") = value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
         Public ReadOnly Property ProtectProgram() As Boolean
            Get
                Return CType(Me("ProtectProgram"), Boolean)
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property MultiViewNum() As String
            Get
                Return CType(Me("MultiViewNum"), String)
            End Get
            Set(ByVal value As String)
                Me("MultiViewNum") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property MultiViewName() As String
            Get
                Return CType(Me("MultiViewName"), String)
            End Get
            Set(ByVal value As String)
                Me("MultiViewName") = value
            End Set
        End Property
    End Class
End Namespace

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")> _
        Friend ReadOnly Property Settings() As Global.PolygonRemote.My.MySettings
            Get
                Return Global.PolygonRemote.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace

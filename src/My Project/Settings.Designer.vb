Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property Is_AutoRun() As Boolean
            Get
                Return CType(Me("Is_AutoRun"), Boolean)
            End Get
            Set
                Me("Is_AutoRun") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0, 0")> _
        Public Property frm_Main_Location() As Global.System.Drawing.Point
            Get
                Return CType(Me("frm_Main_Location"), Global.System.Drawing.Point)
            End Get
            Set
                Me("frm_Main_Location") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0, 0")> _
        Public Property frm_Main_Size() As Global.System.Drawing.Size
            Get
                Return CType(Me("frm_Main_Size"), Global.System.Drawing.Size)
            End Get
            Set
                Me("frm_Main_Size") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0, 0")> _
        Public Property frm_WebBrowser_Location() As Global.System.Drawing.Point
            Get
                Return CType(Me("frm_WebBrowser_Location"), Global.System.Drawing.Point)
            End Get
            Set
                Me("frm_WebBrowser_Location") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0, 0")> _
        Public Property frm_WebBrowser_Size() As Global.System.Drawing.Size
            Get
                Return CType(Me("frm_WebBrowser_Size"), Global.System.Drawing.Size)
            End Get
            Set
                Me("frm_WebBrowser_Size") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Simple")> _
        Public Property DisplayFormat() As String
            Get
                Return CType(Me("DisplayFormat"), String)
            End Get
            Set
                Me("DisplayFormat") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property TextFileName() As String
            Get
                Return CType(Me("TextFileName"), String)
            End Get
            Set
                Me("TextFileName") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property dgvEvent_col_0() As Integer
            Get
                Return CType(Me("dgvEvent_col_0"), Integer)
            End Get
            Set
                Me("dgvEvent_col_0") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property dgvEvent_col_1() As Integer
            Get
                Return CType(Me("dgvEvent_col_1"), Integer)
            End Get
            Set
                Me("dgvEvent_col_1") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property dgvEvent_col_2() As Integer
            Get
                Return CType(Me("dgvEvent_col_2"), Integer)
            End Get
            Set
                Me("dgvEvent_col_2") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property dgvEvent_col_3() As Integer
            Get
                Return CType(Me("dgvEvent_col_3"), Integer)
            End Get
            Set
                Me("dgvEvent_col_3") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property dgvEvent_col_4() As Integer
            Get
                Return CType(Me("dgvEvent_col_4"), Integer)
            End Get
            Set
                Me("dgvEvent_col_4") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property dgvEvent_col_5() As Integer
            Get
                Return CType(Me("dgvEvent_col_5"), Integer)
            End Get
            Set
                Me("dgvEvent_col_5") = Value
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
        Friend ReadOnly Property Settings() As Global.HowManyDaysLeft.My.MySettings
            Get
                Return Global.HowManyDaysLeft.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace

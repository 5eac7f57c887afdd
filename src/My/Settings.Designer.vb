Option Strict On
Option Explicit On

Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "17.0.0.0"),
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("255, 128, 128")>
        Public Property ErrColor() As Global.System.Drawing.Color
            Get
                Return CType(Me("ErrColor"), Global.System.Drawing.Color)
            End Get
            Set
                Me("ErrColor") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("192, 255, 192")>
        Public Property DefColor() As Global.System.Drawing.Color
            Get
                Return CType(Me("DefColor"), Global.System.Drawing.Color)
            End Get
            Set
                Me("DefColor") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Microsoft Sans Serif, 8.25pt")>
        Public Property UserFont() As Global.System.Drawing.Font
            Get
                Return CType(Me("UserFont"), Global.System.Drawing.Font)
            End Get
            Set
                Me("UserFont") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Public Property RecentFilesK() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("RecentFilesK"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("RecentFilesK") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Public Property RecentFilesV() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("RecentFilesV"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("RecentFilesV") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property UserName() As String
            Get
                Return CType(Me("UserName"), String)
            End Get
            Set
                Me("UserName") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property UserID() As String
            Get
                Return CType(Me("UserID"), String)
            End Get
            Set
                Me("UserID") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property UserDate() As String
            Get
                Return CType(Me("UserDate"), String)
            End Get
            Set
                Me("UserDate") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property UserEmail() As String
            Get
                Return CType(Me("UserEmail"), String)
            End Get
            Set
                Me("UserEmail") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>
        Public Property MeSize() As Global.System.Drawing.Size
            Get
                Return CType(Me("MeSize"), Global.System.Drawing.Size)
            End Get
            Set
                Me("MeSize") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>
        Public Property MePosition() As Global.System.Drawing.Point
            Get
                Return CType(Me("MePosition"), Global.System.Drawing.Point)
            End Get
            Set
                Me("MePosition") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("СМ-1, СМ-6")>
        Public Property U1() As String
            Get
                Return CType(Me("U1"), String)
            End Get
            Set
                Me("U1") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("СМ-2, СМ-3, СМ-7")>
        Public Property U2() As String
            Get
                Return CType(Me("U2"), String)
            End Get
            Set
                Me("U2") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("СМ-2, СМ-3, СМ-7, СМ-8")>
        Public Property U3() As String
            Get
                Return CType(Me("U3"), String)
            End Get
            Set
                Me("U3") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("СМ-8, СМ-9")>
        Public Property U4() As String
            Get
                Return CType(Me("U4"), String)
            End Get
            Set
                Me("U4") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("СМ-9, СМ-10")>
        Public Property U5() As String
            Get
                Return CType(Me("U5"), String)
            End Get
            Set
                Me("U5") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("СМ-4, СМ-5, СМ-11")>
        Public Property U6() As String
            Get
                Return CType(Me("U6"), String)
            End Get
            Set
                Me("U6") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("СМ-11, СМ-12, СМ-13, СМ-14, СМ-15")>
        Public Property U9() As String
            Get
                Return CType(Me("U9"), String)
            End Get
            Set
                Me("U9") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>
        Friend ReadOnly Property Settings() As Global.F_VyborkaKK.My.MySettings
            Get
                Return Global.F_VyborkaKK.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace

Option Strict On
Option Explicit On


<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "10.0.0.0")>  _
Friend NotInheritable Class MyGCDSettings
    Inherits Global.System.Configuration.ApplicationSettingsBase
    
    Private Shared defaultInstance As MyGCDSettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MyGCDSettings()),MyGCDSettings)
    
    Public Shared ReadOnly Property [Default]() As MyGCDSettings
        Get
            Return defaultInstance
        End Get
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("DEM_Default.lyr")>  _
    Public Property SymbologyDEM() As String
        Get
            Return CType(Me("SymbologyDEM"),String)
        End Get
        Set
            Me("SymbologyDEM") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("Slope.lyr")>  _
    Public Property SymbologySlope() As String
        Get
            Return CType(Me("SymbologySlope"),String)
        End Get
        Set
            Me("SymbologySlope") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("PointDensity.lyr")>  _
    Public Property SymbologyPointDensity() As String
        Get
            Return CType(Me("SymbologyPointDensity"),String)
        End Get
        Set
            Me("SymbologyPointDensity") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("Error_Default.lyr")>  _
    Public Property SymbologyError() As String
        Get
            Return CType(Me("SymbologyError"),String)
        End Get
        Set
            Me("SymbologyError") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("DEM_Default.lyr")>  _
    Public Property SymbologyDefault() As String
        Get
            Return CType(Me("SymbologyDefault"),String)
        End Get
        Set
            Me("SymbologyDefault") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("DOD_Classed_1m.lyr")>  _
    Public Property SymbologyDoD() As String
        Get
            Return CType(Me("SymbologyDoD"),String)
        End Get
        Set
            Me("SymbologyDoD") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Configuration.DefaultSettingValueAttribute("PointQuality.lyr")>  _
    Public Property SymbologyPointQuality() As String
        Get
            Return CType(Me("SymbologyPointQuality"),String)
        End Get
        Set
            Me("SymbologyPointQuality") = value
        End Set
    End Property
End Class

Namespace My
    
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Module MyGCDSettingsProperty
        
        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.GCDSettings")>  _
        Friend ReadOnly Property GCDSettings() As Global.GCD.MyGCDSettings
            Get
                Return Global.GCD.MyGCDSettings.Default
            End Get
        End Property
    End Module
End Namespace

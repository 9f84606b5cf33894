Option Strict On
Option Explicit On


Namespace My
    
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "16.8.1.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)
        
        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.ConnectionString),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Data Source=db101.example\SQLEXPRESS;Initial Catalog=CyrofenAssetSystem;Persist Sec"& _ 
            "urity Info=True;User ID=sa;Password=<password>")>  _
        Public ReadOnly Property ZenlaRixConnectionString() As String
            Get
                Return CType(Me("ZenlaRixConnectionString"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.ConnectionString),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Data Source=db103.example\SQLEXPRESS;Initial Catalog=CyrofenAssetInventorySystem;P"& _ 
            "ersist Security Info=True;User ID=sa;Password=<password>")>  _
        Public ReadOnly Property CyrofenAssetInventorySystemConnectionString() As String
            Get
                Return CType(Me("CyrofenAssetInventorySystemConnectionString"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.ConnectionString),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Data Source=server04.example;Initial Catalog=CyrofenAssetInventorySystem;Persist Securit"& _ 
            "y Info=True;User ID=sa;Password=<password>")>  _
        Public ReadOnly Property CyrofenAssetInventorySystemConnectionString1() As String
            Get
                Return CType(Me("CyrofenAssetInventorySystemConnectionString1"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.ConnectionString),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Data Source=db103.example\SQLEXPRESS;Initial Catalog=CyrofenAssetConsumableMon;Pers"& _ 
            "ist Security Info=True;User ID=sa;Password=<password>")>  _
        Public ReadOnly Property CyrofenAssetConsumableMonConnectionString() As String
            Get
                Return CType(Me("CyrofenAssetConsumableMonConnectionString"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.ConnectionString),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Data Source=laptop1.example\WASPDBEXPRESS;Initial Catalog=CyrofenAssetConsumableMana"& _ 
            "ger_IM;Persist Security Info=True;User ID=sa;Password=<password>")>  _
        Public ReadOnly Property CyrofenAssetConsumableManager_IMConnectionString() As String
            Get
                Return CType(Me("CyrofenAssetConsumableManager_IMConnectionString"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.ConnectionString),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Data Source=laptop1.example\WASPDBEXPRESS;Initial Catalog=CyrofenAssetConsumableMana"& _ 
            "ger_APP;Persist Security Info=True;User ID=sa;Password=<password>")>  _
        Public ReadOnly Property CyrofenAssetConsumableManager_APPConnectionString() As String
            Get
                Return CType(Me("CyrofenAssetConsumableManager_APPConnectionString"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.ConnectionString),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Data Source=nb11.example\SQLEXPRESS;Initial Catalog=CyrofenAssetConsumableManager_OF"& _ 
            "F;Persist Security Info=True;User ID=sa;Password=<password>")>  _
        Public ReadOnly Property CyrofenAssetConsumableManager_OFFConnectionString() As String
            Get
                Return CType(Me("CyrofenAssetConsumableManager_OFFConnectionString"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.ConnectionString),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Data Source=nb11.example\SQLEXPRESS;Initial Catalog=CyrofenAssetConsumableManageme"& _ 
            "nt;Persist Security Info=True;User ID=sa;Password=<password>")>  _
        Public ReadOnly Property CyrofenAssetConsumableManagementConnectionString() As String
            Get
                Return CType(Me("CyrofenAssetConsumableManagementConnectionString"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.ConnectionString),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Data Source=nb11.example\SQLEXPRESS12;Initial Catalog=CyrofenAssetConsumableManage"& _ 
            "r_CC;Persist Security Info=True;User ID=sa;Password=<password>")>  _
        Public ReadOnly Property CyrofenAssetConsumableManager_CCConnectionString() As String
            Get
                Return CType(Me("CyrofenAssetConsumableManager_CCConnectionString"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.ConnectionString),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Data Source=nb21.example\SQLEXPRESS12;Initial Catalog=CyrofenAssetConsumableManage"& _ 
            "r_CC;Persist Security Info=True;User ID=sa;Password=<password>")>  _
        Public ReadOnly Property CyrofenAssetConsumableManager_CCConnectionString1() As String
            Get
                Return CType(Me("CyrofenAssetConsumableManager_CCConnectionString1"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.ConnectionString),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Data Source=nb21.example\SQLEXPRESS12;Initial Catalog=CyrofenAssetConsumableManage"& _ 
            "r_EI;Persist Security Info=True;User ID=sa;Password=<password>")>  _
        Public ReadOnly Property CyrofenAssetConsumableManager_EIConnectionString() As String
            Get
                Return CType(Me("CyrofenAssetConsumableManager_EIConnectionString"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://assets.example:8914/CyrofenWebService.asmx")>  _
        Public ReadOnly Property FensaFen_wsRAM_Cyrofen_Asset_Web_Service_V101() As String
            Get
                Return CType(Me("FensaFen_wsRAM_Cyrofen_Asset_Web_Service_V101"),String)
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
        Friend ReadOnly Property Settings() As Global.My.MySettings
            Get
                Return Global.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace

Option Strict On
Option Explicit On

Imports System

Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("JustABitFaster.Service.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property _32Bit() As String
            Get
                Return ResourceManager.GetString("_32Bit", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property _64Bit() As String
            Get
                Return ResourceManager.GetString("_64Bit", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ApiUrl() As String
            Get
                Return ResourceManager.GetString("ApiUrl", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property AppData() As String
            Get
                Return ResourceManager.GetString("AppData", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property AppDataComponents() As String
            Get
                Return ResourceManager.GetString("AppDataComponents", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property AppDataLocal() As String
            Get
                Return ResourceManager.GetString("AppDataLocal", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property AppDataNuget() As String
            Get
                Return ResourceManager.GetString("AppDataNuget", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property AppDataProjects() As String
            Get
                Return ResourceManager.GetString("AppDataProjects", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property B() As String
            Get
                Return ResourceManager.GetString("B", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Blank() As String
            Get
                Return ResourceManager.GetString("Blank", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property [Cache]() As String
            Get
                Return ResourceManager.GetString("Cache", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property [Checked]() As String
            Get
                Return ResourceManager.GetString("Checked", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property closeVS() As String
            Get
                Return ResourceManager.GetString("closeVS", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property closeVSCode() As String
            Get
                Return ResourceManager.GetString("closeVSCode", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property [Components]() As String
            Get
                Return ResourceManager.GetString("Components", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ContentType() As String
            Get
                Return ResourceManager.GetString("ContentType", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property [Dir]() As String
            Get
                Return ResourceManager.GetString("Dir", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Dot() As String
            Get
                Return ResourceManager.GetString("Dot", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property drive() As String
            Get
                Return ResourceManager.GetString("drive", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property eb() As String
            Get
                Return ResourceManager.GetString("eb", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ExcludeOther() As String
            Get
                Return ResourceManager.GetString("ExcludeOther", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ExcludePackage() As String
            Get
                Return ResourceManager.GetString("ExcludePackage", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property [File]() As String
            Get
                Return ResourceManager.GetString("File", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property [Finished]() As String
            Get
                Return ResourceManager.GetString("Finished", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property freedSpace() As String
            Get
                Return ResourceManager.GetString("freedSpace", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property gb() As String
            Get
                Return ResourceManager.GetString("gb", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property HealthAlertBody() As String
            Get
                Return ResourceManager.GetString("HealthAlertBody", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property HealthAlertSubject() As String
            Get
                Return ResourceManager.GetString("HealthAlertSubject", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property HttpPostRequest() As String
            Get
                Return ResourceManager.GetString("HttpPostRequest", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Intel() As String
            Get
                Return ResourceManager.GetString("Intel", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property kb() As String
            Get
                Return ResourceManager.GetString("kb", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property [Location]() As String
            Get
                Return ResourceManager.GetString("Location", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LogFileName() As String
            Get
                Return ResourceManager.GetString("LogFileName", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property mib() As String
            Get
                Return ResourceManager.GetString("mib", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Microsoft() As String
            Get
                Return ResourceManager.GetString("Microsoft", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property [Name]() As String
            Get
                Return ResourceManager.GetString("Name", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NewVersionAviable() As String
            Get
                Return ResourceManager.GetString("NewVersionAviable", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property nuget() As String
            Get
                Return ResourceManager.GetString("nuget", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property [Number]() As String
            Get
                Return ResourceManager.GetString("Number", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property openVS() As String
            Get
                Return ResourceManager.GetString("openVS", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property openVSCode() As String
            Get
                Return ResourceManager.GetString("openVSCode", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Os() As String
            Get
                Return ResourceManager.GetString("Os", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property OsBit() As String
            Get
                Return ResourceManager.GetString("OsBit", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property [Package]() As String
            Get
                Return ResourceManager.GetString("Package", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property packages() As String
            Get
                Return ResourceManager.GetString("packages", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PathIntelCache() As String
            Get
                Return ResourceManager.GetString("PathIntelCache", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PAthLocal() As String
            Get
                Return ResourceManager.GetString("PAthLocal", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PathNugetPackages() As String
            Get
                Return ResourceManager.GetString("PathNugetPackages", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PathProjects() As String
            Get
                Return ResourceManager.GetString("PathProjects", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PathSourceVS() As String
            Get
                Return ResourceManager.GetString("PathSourceVS", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property pathtoVSCode() As String
            Get
                Return ResourceManager.GetString("pathtoVSCode", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PathUserProfileAppData() As String
            Get
                Return ResourceManager.GetString("PathUserProfileAppData", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PathVisualstudio() As String
            Get
                Return ResourceManager.GetString("PathVisualstudio", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PathVScomponents() As String
            Get
                Return ResourceManager.GetString("PathVScomponents", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property pb() As String
            Get
                Return ResourceManager.GetString("pb", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property [Projects]() As String
            Get
                Return ResourceManager.GetString("Projects", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Python() As String
            Get
                Return ResourceManager.GetString("Python", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RecycleBIn() As String
            Get
                Return ResourceManager.GetString("RecycleBIn", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SearchAll() As String
            Get
                Return ResourceManager.GetString("SearchAll", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SearchAndDelete() As String
            Get
                Return ResourceManager.GetString("SearchAndDelete", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SendeApiKey() As String
            Get
                Return ResourceManager.GetString("SendeApiKey", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Shader() As String
            Get
                Return ResourceManager.GetString("Shader", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Tab() As String
            Get
                Return ResourceManager.GetString("Tab", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property tb() As String
            Get
                Return ResourceManager.GetString("tb", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property [Temp]() As String
            Get
                Return ResourceManager.GetString("Temp", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TemperatureAlertBody() As String
            Get
                Return ResourceManager.GetString("TemperatureAlertBody", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TemperatureAlertSubject() As String
            Get
                Return ResourceManager.GetString("TemperatureAlertSubject", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Token() As String
            Get
                Return ResourceManager.GetString("Token", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property unknown() As String
            Get
                Return ResourceManager.GetString("unknown", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property [User]() As String
            Get
                Return ResourceManager.GetString("User", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UserAgent() As String
            Get
                Return ResourceManager.GetString("UserAgent", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Visualstudio() As String
            Get
                Return ResourceManager.GetString("Visualstudio", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Vsweb() As String
            Get
                Return ResourceManager.GetString("Vsweb", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Zero() As String
            Get
                Return ResourceManager.GetString("Zero", resourceCulture)
            End Get
        End Property
    End Module
End Namespace

Namespace My

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("JustABitFaster.Resources", GetType(Resources).Assembly)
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

        Friend ReadOnly Property about_Small() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("about_Small", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property about_Smart() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("about_Smart", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property about_SmartBig() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("about_SmartBig", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Attention2() As String
            Get
                Return ResourceManager.GetString("Attention2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property btnDisable() As String
            Get
                Return ResourceManager.GetString("btnDisable", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property btnEnable() As String
            Get
                Return ResourceManager.GetString("btnEnable", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property btnRemove() As String
            Get
                Return ResourceManager.GetString("btnRemove", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property C_MSG_BOX_PREMIUM_FEATURE() As String
            Get
                Return ResourceManager.GetString("C_MSG_BOX_PREMIUM_FEATURE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property check() As String
            Get
                Return ResourceManager.GetString("check", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property cManagedFileChangeProject() As String
            Get
                Return ResourceManager.GetString("cManagedFileChangeProject", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property colActivate() As String
            Get
                Return ResourceManager.GetString("colActivate", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property colAutostartFolderLnk() As String
            Get
                Return ResourceManager.GetString("colAutostartFolderLnk", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property colDeactivate() As String
            Get
                Return ResourceManager.GetString("colDeactivate", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property colFullPath() As String
            Get
                Return ResourceManager.GetString("colFullPath", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property colFullPath1() As String
            Get
                Return ResourceManager.GetString("colFullPath1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property colManagerTask() As String
            Get
                Return ResourceManager.GetString("colManagerTask", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property colName() As String
            Get
                Return ResourceManager.GetString("colName", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property colName1() As String
            Get
                Return ResourceManager.GetString("colName1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property colPath() As String
            Get
                Return ResourceManager.GetString("colPath", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property colPath1() As String
            Get
                Return ResourceManager.GetString("colPath1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property colRegistryHKCU32() As String
            Get
                Return ResourceManager.GetString("colRegistryHKCU32", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property colRegistryHKCU64() As String
            Get
                Return ResourceManager.GetString("colRegistryHKCU64", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property colRegistryHKLM32() As String
            Get
                Return ResourceManager.GetString("colRegistryHKLM32", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property colRegistryHKLM32WOW() As String
            Get
                Return ResourceManager.GetString("colRegistryHKLM32WOW", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property colRegistryHKLM64() As String
            Get
                Return ResourceManager.GetString("colRegistryHKLM64", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property colRegistryHKLM64WOW() As String
            Get
                Return ResourceManager.GetString("colRegistryHKLM64WOW", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property colState() As String
            Get
                Return ResourceManager.GetString("colState", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property colState1() As String
            Get
                Return ResourceManager.GetString("colState1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property colType() As String
            Get
                Return ResourceManager.GetString("colType", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property colType1() As String
            Get
                Return ResourceManager.GetString("colType1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property colTypeDescription() As String
            Get
                Return ResourceManager.GetString("colTypeDescription", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property [Confirm]() As String
            Get
                Return ResourceManager.GetString("Confirm", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ContextMenuStrip1() As String
            Get
                Return ResourceManager.GetString("ContextMenuStrip1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DataGridHostsActive() As String
            Get
                Return ResourceManager.GetString("DataGridHostsActive", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DataGridHostsAddress() As String
            Get
                Return ResourceManager.GetString("DataGridHostsAddress", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DataGridHostsComment() As String
            Get
                Return ResourceManager.GetString("DataGridHostsComment", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DataGridHostsIP() As String
            Get
                Return ResourceManager.GetString("DataGridHostsIP", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property days() As String
            Get
                Return ResourceManager.GetString("days", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property dgvAutostartApps() As String
            Get
                Return ResourceManager.GetString("dgvAutostartApps", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property emailAuthFailure() As String
            Get
                Return ResourceManager.GetString("emailAuthFailure", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property emailGeneralFailure() As String
            Get
                Return ResourceManager.GetString("emailGeneralFailure", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property emailSslFailure() As String
            Get
                Return ResourceManager.GetString("emailSslFailure", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property emailTest() As String
            Get
                Return ResourceManager.GetString("emailTest", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property emailTestComplete() As String
            Get
                Return ResourceManager.GetString("emailTestComplete", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FontRegular() As String
            Get
                Return ResourceManager.GetString("FontRegular", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FormHosts() As String
            Get
                Return ResourceManager.GetString("FormHosts", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property frmAutostart() As String
            Get
                Return ResourceManager.GetString("frmAutostart", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property frmAutostart5() As String
            Get
                Return ResourceManager.GetString("frmAutostart5", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property frmAutostartCatRegistrySystem() As String
            Get
                Return ResourceManager.GetString("frmAutostartCatRegistrySystem", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property frmAutostartCatRegistryUser() As String
            Get
                Return ResourceManager.GetString("frmAutostartCatRegistryUser", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property frmAutostartCatTaskManager() As String
            Get
                Return ResourceManager.GetString("frmAutostartCatTaskManager", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property frmSMARTPrefMsgBox() As String
            Get
                Return ResourceManager.GetString("frmSMARTPrefMsgBox", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property HealthAlertSubject() As String
            Get
                Return ResourceManager.GetString("HealthAlertSubject", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property HealthError() As String
            Get
                Return ResourceManager.GetString("HealthError", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property HostCreateEditFail() As String
            Get
                Return ResourceManager.GetString("HostCreateEditFail", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Hosts_Confirm_Delete() As String
            Get
                Return ResourceManager.GetString("Hosts_Confirm_Delete", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property HostSaved() As String
            Get
                Return ResourceManager.GetString("HostSaved", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property HostSaveFail() As String
            Get
                Return ResourceManager.GetString("HostSaveFail", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property HostsEditEdit() As String
            Get
                Return ResourceManager.GetString("HostsEditEdit", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property HostsEditNew() As String
            Get
                Return ResourceManager.GetString("HostsEditNew", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LastUpdate() As String
            Get
                Return ResourceManager.GetString("LastUpdate", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property License_Remove() As String
            Get
                Return ResourceManager.GetString("License_Remove", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MicrosoftFiles() As String
            Get
                Return ResourceManager.GetString("MicrosoftFiles", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_Remove_License() As String
            Get
                Return ResourceManager.GetString("Msg_Remove_License", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSGL_ERROR_LICENSE_REMOVAL() As String
            Get
                Return ResourceManager.GetString("MSGL_ERROR_LICENSE_REMOVAL", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSGL_LICENSE_ACTIVATED_RESTART() As String
            Get
                Return ResourceManager.GetString("MSGL_LICENSE_ACTIVATED_RESTART", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSGL_LICENSE_ACTIVATION_ERROR() As String
            Get
                Return ResourceManager.GetString("MSGL_LICENSE_ACTIVATION_ERROR", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSGL_LICENSE_REMOVED_RESTART() As String
            Get
                Return ResourceManager.GetString("MSGL_LICENSE_REMOVED_RESTART", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSGL_MISSING_LICENSE() As String
            Get
                Return ResourceManager.GetString("MSGL_MISSING_LICENSE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msgRemoveAutostartApp() As String
            Get
                Return ResourceManager.GetString("msgRemoveAutostartApp", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msgRemoveAutostartApp1() As String
            Get
                Return ResourceManager.GetString("msgRemoveAutostartApp1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property OfficeFiles() As String
            Get
                Return ResourceManager.GetString("OfficeFiles", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property OpenSansRegular() As String
            Get
                Return ResourceManager.GetString("OpenSansRegular", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PrefetchFolder() As String
            Get
                Return ResourceManager.GetString("PrefetchFolder", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PressToSet() As String
            Get
                Return ResourceManager.GetString("PressToSet", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property qmark() As String
            Get
                Return ResourceManager.GetString("qmark", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RecycleBin() As String
            Get
                Return ResourceManager.GetString("RecycleBin", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Spinner() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Spinner", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Swipe() As String
            Get
                Return ResourceManager.GetString("Swipe", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TeamsFiles() As String
            Get
                Return ResourceManager.GetString("TeamsFiles", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TempFolder() As String
            Get
                Return ResourceManager.GetString("TempFolder", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ToolStripMenuItem1() As String
            Get
                Return ResourceManager.GetString("ToolStripMenuItem1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ToolStripMenuItem2() As String
            Get
                Return ResourceManager.GetString("ToolStripMenuItem2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ToolStripMenuItem3() As String
            Get
                Return ResourceManager.GetString("ToolStripMenuItem3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ToolStripSeparator1() As String
            Get
                Return ResourceManager.GetString("ToolStripSeparator1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property warning() As String
            Get
                Return ResourceManager.GetString("warning", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property WindowsTempFolder() As String
            Get
                Return ResourceManager.GetString("WindowsTempFolder", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property WindowsTempFolderUserFiles() As String
            Get
                Return ResourceManager.GetString("WindowsTempFolderUserFiles", resourceCulture)
            End Get
        End Property
    End Module
End Namespace

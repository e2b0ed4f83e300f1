Option Strict On
Option Explicit On

Imports System

'''<summary>
'''  A strongly-typed resource class, for looking up localized strings, etc.
'''</summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
 Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
Friend NotInheritable Class TextResources
    
    Private Shared resourceMan As Global.System.Resources.ResourceManager
    
    Private Shared resourceCulture As Global.System.Globalization.CultureInfo
    
    <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
    Friend Sub New()
        MyBase.New
    End Sub
    
    '''<summary>
    '''  Returns the cached ResourceManager instance used by this class.
    '''</summary>
    Friend Shared Function GetResourceManager() As Global.System.Resources.ResourceManager
        If Object.ReferenceEquals(resourceMan, Nothing) Then
            Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("PsHndWtchr.Strings", GetType(TextResources).Assembly)
            resourceMan = temp
        End If
        Return resourceMan
    End Function
    
    '''<summary>
    '''  Returns the culture used for resource lookups.
    '''</summary>
    Friend Shared Function GetCulture() As Global.System.Globalization.CultureInfo
        Return resourceCulture
    End Function
    
    '''<summary>
    '''  Overrides the current thread's CurrentUICulture property for all
    '''  resource lookups using this strongly typed resource class.
    '''</summary>
    Friend Shared Sub SetCulture(ByVal value As Global.System.Globalization.CultureInfo)
        resourceCulture = value
    End Sub
    
    '''<summary>
    '''  Looks up a localized string.
    '''</summary>
    Friend Shared Function GetString01() As String
        Return GetResourceManager().GetString("ComputerTypeSystemInfo", resourceCulture)
    End Function
    
    '''<summary>
    '''  Looks up a localized string.
    '''</summary>
    Friend Shared Function GetString02() As String
        Return GetResourceManager().GetString("active", resourceCulture)
    End Function
    
    '''<summary>
    '''  Looks up a localized string.
    '''</summary>
    Friend Shared Function GetString03() As String
        Return GetResourceManager().GetString("Adform_Return", resourceCulture)
    End Function
    
    '''<summary>
    '''  Looks up a localized string.
    '''</summary>
    Friend Shared Function GetString04() As String
        Return GetResourceManager().GetString("App_Error", resourceCulture)
    End Function
    
    '''<summary>
    '''  Looks up a localized string.
    '''</summary>
    Friend Shared Function GetString05() As String
        Return GetResourceManager().GetString("AppForm_EditTextFile_Alre_Activated", resourceCulture)
    End Function
    
    '''<summary>
    '''  Looks up a localized string.
    '''</summary>
    Friend Shared Function GetString06() As String
        Return GetResourceManager().GetString("AppForm_EditTextFile_Successful", resourceCulture)
    End Function
    
    '''<summary>
    '''  Looks up a localized string.
    '''</summary>
    Friend Shared Function GetString07() As String
        Return GetResourceManager().GetString("AppForm_EditTxtFile_Forbidden", resourceCulture)
    End Function
    
    '''<summary>
    '''  Looks up a localized string.
    '''</summary>
    Friend Shared Function GetString08() As String
        Return GetResourceManager().GetString("AppForm_TextMenu_ContextMenu_Help", resourceCulture)
    End Function
    
    '''<summary>
    '''  Looks up a localized string.
    '''</summary>
    Friend Shared Function GetString09() As String
        Return GetResourceManager().GetString("AppForm_TextMenu_ContextMenu_Save", resourceCulture)
    End Function
    
    '''<summary>
    '''  Looks up a localized string.
    '''</summary>
    Friend Shared Function GetString10() As String
        Return GetResourceManager().GetString("AppForm_UpdateBTN_Add_Computer", resourceCulture)
    End Function
    
    '''<summary>
    '''  Looks up a localized string.
    '''</summary>
    Friend Shared Function GetString11() As String
        Return GetResourceManager().GetString("AppForm_UpdateBTN_Add_Process", resourceCulture)
    End Function
    
    '''<summary>
    '''  Looks up a localized string.
    '''</summary>
    Friend Shared Function GetString12() As String
        Return GetResourceManager().GetString("AppForm_UpdateBTN_Manage_ProcessInfo", resourceCulture)
    End Function
    
    '''<summary>
    '''  Looks up a localized string.
    '''</summary>
    Friend Shared Function GetString13() As String
        Return GetResourceManager().GetString("Application", resourceCulture)
    End Function
    
    '''<summary>
    '''  Looks up a localized string.
    '''</summary>
    Friend Shared Function GetString14() As String
        Return GetResourceManager().GetString("ApplicationInfoCtrl_Version", resourceCulture)
    End Function
    
    '''<summary>
    '''  Looks up a localized string.
    '''</summary>
    Friend Shared Function GetString15() As String
        Return GetResourceManager().GetString("ApplyNow", resourceCulture)
    End Function
    
    '''<summary>
    '''  Looks up a localized string.
    '''</summary>
    Friend Shared Function GetString16() As String
        Return GetResourceManager().GetString("Connect_Status_Ready", resourceCulture)
    End Function
    
    '''<summary>
    '''  Looks up a localized string.
    '''</summary>
    Friend Shared Function GetString17() As String
        Return GetResourceManager().GetString("Connection_Status_Busy", resourceCulture)
    End Function
    
    '''<summary>
    '''  Looks up a localized string.
    '''</summary>
    Friend Shared Function GetString18() As String
        Return GetResourceManager().GetString("Connection_Status_IsRunning", resourceCulture)
    End Function
    
    '''<summary>
    '''  Looks up a localized string.
    '''</summary>
    Friend Shared Function GetString19() As String
        Return GetResourceManager().GetString("Connection_Status_Refresh", resourceCulture)
    End Function
    
    '''<summary>
    '''  Looks up a localized string.
    '''</summary>
    Friend Shared Function GetString20() As String
        Return GetResourceManager().GetString("Connection_Status_UpDown", resourceCulture)
    End Function
    
    '''<summary>
    '''  Looks up a localized string.
    '''</summary>
    Friend Shared Function GetString21() As String
        Return GetResourceManager().GetString("Connection_Status_Updating", resourceCulture)
    End Function
    
    '''<summary>
    '''  Looks up a localized string.
    '''</summary>
    Friend Shared Function GetString22() As String
        Return GetResourceManager().GetString("Code", resourceCulture)
    End Function
    
    '''<summary>
    '''  Looks up a localized string.
    '''</summary>
    Friend Shared Function GetString23() As String
        Return GetResourceManager().GetString("Collapse", resourceCulture)
    End Function
    
    '''<summary>
    '''  Looks up a localized string.
    '''</summary>
    Friend Shared Function GetString24() As String
        Return GetResourceManager().GetString("connected", resourceCulture)
    End Function
    
    '''<summary>
    '''  Looks up a localized string.
    '''</summary>
    Friend Shared Function GetString25() As String
        Return GetResourceManager().GetString("CONNECTION_STATUS", resourceCulture)
    End Function
    
    '''<summary>
    '''  Looks up a localized string.
    '''</summary>
    Friend Shared Function GetString26() As String
        Return GetResourceManager().GetString("CONNECTION_TYPE", resourceCulture)
    End Function
    
    '''<summary>
    '''  Looks up a localized string.
    '''</summary>
    Friend Shared Function GetString27() As String
        Return GetResourceManager().GetString("ContainedTextEditor_Editor_Modification_Warning", resourceCulture)
    End Function
    
    '''<summary>
    '''  Looks up a localized string.
    '''</summary>
    Friend Shared Function GetString28() As String
        Return GetResourceManager().GetString("Do_not_show_this_message", resourceCulture)
    End Function
    
    '''<summary>
    '''  Looks up a localized string.
    '''</summary>
    Friend Shared Function GetString29() As String
        Return GetResourceManager().GetString("Done", resourceCulture)
    End Function
    
    '''<summary>
    '''  Looks up a localized string.
    '''</summary>
    Friend Shared Function GetString30() As String
        Return GetResourceManager().GetString("Enable_SkipSaveActionConfirmationMsg_Pro", resourceCulture)
    End Function
    
    '''<summary>
    '''  Looks up a localized string.
    '''</summary>
    Friend Shared Function GetString31() As String
        Return GetResourceManager().GetString("Enable_SkipSaveActionConfirmationMsg_UseCache_Pro", resourceCulture)
    End Function
    
    '''<summary>
    '''  Looks up a localized string.
    '''</summary>
    Friend Shared Function GetString32() As String
        Return GetResourceManager().GetString("Enable_GetTopListProcess", resourceCulture)
    End Function
    
    '''<summary>
    '''  Looks up a localized string.
    '''</summary>
    Friend Shared Function GetString33() As String
        Return GetResourceManager().GetString("Enable_messagelog_writetofile_pro", resourceCulture)
    End Function
    
    '''<summary>
    '''  Looks up a localized string.
    '''</summary>
    Friend Shared Function GetString34() As String
        Return GetResourceManager().GetString("EnableShowMouseHover_Pro", resourceCulture)
    End Function
    
    '''<summary>
    '''  Looks up a localized string.
    '''</summary>
    Friend Shared Function GetString35() As String
        Return GetResourceManager().GetString("Enter_a_New_File_Name", resourceCulture)
    End Function
    
    '''<summary>
    '''  Looks up a localized string.
    '''</summary>
    Friend Shared Function GetString36() As String
        Return GetResourceManager().GetString("error_status", resourceCulture)
    End Function
    
    '''<summary>
    '''  Looks up a localized string.
    '''</summary>
    Friend Shared Function GetString37() As String
        Return GetResourceManager().GetString("Expand", resourceCulture)
    End Function
    
    '''<summary>
    '''  Looks up a localized string.
    '''</summary>
    Friend Shared Function GetString38() As String
        Return GetResourceManager().GetString("File_name_is_not_valid", resourceCulture)
    End Function
    
    '''<summary>
    '''  Looks up a localized string.
    '''</summary>
    Friend Shared Function GetString39() As String
        Return GetResourceManager().GetString("FirstLoad_Completed", resourceCulture)
    End Function
    
    '''<summary>
    '''  Looks up a localized string.
    '''</summary>
    Friend Shared Function GetString40() As String
        Return GetResourceManager().GetString("FirstLoad_InProgress", resourceCulture)
    End Function
    
    '''<summary>
    '''  Looks up a localized string.
    '''</summary>
    Friend Shared Function GetString41() As String
        Return GetResourceManager().GetString("FirstLoad_RequestTimeout", resourceCulture)
    End Function
    
    '''<summary>
    '''  Looks up a localized string.
    '''</summary>
    Friend Shared Function GetString42() As String
        Return GetResourceManager().GetString("FirstLoad_Stop", resourceCulture)
    End Function
    
    '''<summary>
    '''  Looks up a localized string.
    '''</summary>
    Friend Shared Function GetString43() As String
        Return GetResourceManager().GetString("GET_PROCESSINFO", resourceCulture)
    End Function
    
    '''<summary>
    '''  Looks up a localized string.
    '''</summary>
    Friend Shared Function GetString44() As String
        Return GetResourceManager().GetString("Info", resourceCulture)
    End Function
    
    '''<summary>
    '''  Looks up a localized string.
    '''</summary>
    Friend Shared Function GetString45() As String
        Return GetResourceManager().GetString("Invalid_file_name_Reset_file_name_to", resourceCulture)
    End Function
    
    '''<summary>
    '''  Looks up a localized string.
    '''</summary>
    Friend Shared Function GetString46() As String
        Return GetResourceManager().GetString("Invalid_key", resourceCulture)
    End Function
    
    '''<summary>
    '''  Looks up a localized string.
    '''</summary>
    Friend Shared Function GetString47() As String
        Return GetResourceManager().GetString("KILL_PROCESS", resourceCulture)
    End Function
    
    '''<summary>
    '''  Looks up a localized string.
    '''</summary>
    Friend Shared Function GetString48() As String
        Return GetResourceManager().GetString("Last_updated", resourceCulture)
    End Function
    
    '''<summary>
    '''  Looks up a localized string.
    '''</summary>
    Friend Shared Function GetString49() As String
        Return GetResourceManager().GetString("Load_Saved_Data_Ok", resourceCulture)
    End Function
    
    '''<summary>
    '''  Looks up a localized string.
    '''</summary>
    Friend Shared Function GetString50() As String
        Return GetResourceManager().GetString("NO_STRING", resourceCulture)
    End Function
    
    '''<summary>
    '''  Looks up a localized string.
    '''</summary>
    Friend Shared Function GetString51() As String
        Return GetResourceManager().GetString("Notification", resourceCulture)
    End Function
    
    '''<summary>
    '''  Looks up a localized string.
    '''</summary>
    Friend Shared Function GetString52() As String
        Return GetResourceManager().GetString("Ok", resourceCulture)
    End Function
    
    '''<summary>
    '''  Looks up a localized string.
    '''</summary>
    Friend Shared Function GetString53() As String
        Return GetResourceManager().GetString("off", resourceCulture)
    End Function
    
    '''<summary>
    '''  Looks up a localized string.
    '''</summary>
    Friend Shared Function GetString54() As String
        Return GetResourceManager().GetString("on", resourceCulture)
    End Function
    
    '''<summary>
    '''  Looks up a localized string.
    '''</summary>
    Friend Shared Function GetString55() As String
        Return GetResourceManager().GetString("ONLINE", resourceCulture)
    End Function
    
End Class

Option Strict On
Option Explicit On

Imports System

'''<summary>
'''  A strongly-typed resource class, for looking up localized strings, etc.
'''</summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
 Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
Friend Module ImageResources
    
    Private resourceMan As Global.System.Resources.ResourceManager
    
    Private resourceCulture As Global.System.Globalization.CultureInfo
    
    '''<summary>
    '''  Returns the cached ResourceManager instance used by this class.
    '''</summary>
    Friend Function GetResourceManager() As Global.System.Resources.ResourceManager
        If Object.ReferenceEquals(resourceMan, Nothing) Then
            Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("PsHndWtchr.Resources", GetType(ImageResources).Assembly)
            resourceMan = temp
        End If
        Return resourceMan
    End Function
    
    '''<summary>
    '''  Returns the culture used for resource lookups.
    '''</summary>
    Friend Function GetCulture() As Global.System.Globalization.CultureInfo
        Return resourceCulture
    End Function
    
    '''<summary>
    '''  Overrides the current thread's CurrentUICulture property for all
    '''  resource lookups using this strongly typed resource class.
    '''</summary>
    Friend Sub SetCulture(ByVal value As Global.System.Globalization.CultureInfo)
        resourceCulture = value
    End Sub
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap01() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("Accept_001", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap02() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("Add_001", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap03() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("Admin_001", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap04() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("Arrow_004", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap05() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("AutoDownloadOff", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap06() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("AutoDownloadOn", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap07() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("AutoscrollOn", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap08() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("ball_blue", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap09() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("ball_red", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap10() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("BoilerHot", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap11() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("CircleCheckV1", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap12() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("CircleCheckV2", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap13() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("CircleEx_redV1", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap14() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("CircleError_blueV2", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap15() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("CircleError_redV1", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap16() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("CircleQuestion_blueV1", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap17() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("CircleWarning_blueV1", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap18() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("CircleWarning_redV1", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap19() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("Clear", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap20() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("Clock_002", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap21() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("Collapse_all", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap22() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("Collapse_black", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap23() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("copy", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap24() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("Delete_002", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap25() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("Edit_001", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap26() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("email", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap27() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("Exit_001", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap28() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("Expand_all", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap29() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("Expand_black", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap30() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("MinmizeToSystemTray", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap31() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("Minus_001", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap32() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("Next_001", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap33() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("No_001", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap34() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("noauto", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap35() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("PowerReset", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap36() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("Previous_001", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap37() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("Properties_001", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap38() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("Property-Sheet", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap39() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("red_ball", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap40() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("Reminder", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap41() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("refresh", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap42() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("RefreshBlack", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap43() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("Report_001", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap44() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("Resource", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap45() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("Right", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap46() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("sign_plus_small_icon", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap47() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("Sniper", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap48() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("Stop_001", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap49() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("Table", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap50() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("Tag_classic_grey", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap51() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("Timer_001", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap52() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("Trash", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap53() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("TrashFull", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap54() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("up_016", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap55() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("View_detail", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap56() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("warning", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap57() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("Wrench", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap58() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("Xls", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap59() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("XlsxIcon", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap60() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("Xml", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap61() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("Xml_red", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap62() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("yellow_ball", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap63() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("Bitmap63", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap64() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("Bitmap64", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap65() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("Bitmap65", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap66() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("Bitmap66", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap67() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("Bitmap67", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap68() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("Bitmap68", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap69() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("Bitmap69", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap70() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("Bitmap70", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap71() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("Bitmap71", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap72() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("Bitmap72", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap73() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("Bitmap73", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap74() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("Bitmap74", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap75() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("Bitmap75", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap76() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("Bitmap76", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap77() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("Bitmap77", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap78() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("Bitmap78", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
    '''</summary>
    Friend Function GetIcon01() As System.Drawing.Icon
        Dim obj As Object = GetResourceManager().GetObject("AppIcon", resourceCulture)
        Return CType(obj,System.Drawing.Icon)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
    '''</summary>
    Friend Function GetIcon02() As System.Drawing.Icon
        Dim obj As Object = GetResourceManager().GetObject("AppLogo", resourceCulture)
        Return CType(obj,System.Drawing.Icon)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap79() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("ATab", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap80() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("DTab", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap81() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("Hcm", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap82() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("HTab", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap83() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("Bitmap83", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap84() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("Bitmap84", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetBitmap85() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject("Bitmap85", resourceCulture)
        Return CType(obj,System.Drawing.Bitmap)
    End Function
    
End Module

Option Strict On
Option Explicit On

'''<summary>
'''  A strongly-typed resource class, for looking up localized strings, etc.
'''</summary>
<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
 Global.Microsoft.VisualBasic.HideModuleNameAttribute(), _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "17.0.0.0")> _
Friend Module Resources

    Private resourceMan As Global.System.Resources.ResourceManager

    Private resourceCulture As Global.System.Globalization.CultureInfo

    '''<summary>
    '''  Returns the cached ResourceManager instance used by this class.
    '''</summary>
    Friend Function GetResourceManager() As Global.System.Resources.ResourceManager
        If Object.ReferenceEquals(resourceMan, Nothing) Then
            resourceMan = New Global.System.Resources.ResourceManager("PridaRix.Resources", GetType(Resources).Assembly)
        End If
        Return resourceMan
    End Function

    '''<summary>
    '''  Returns the culture used for all resource lookups.
    '''</summary>
    Friend Function GetResourceCulture() As Global.System.Globalization.CultureInfo
        Return resourceCulture
    End Function

    '''<summary>
    '''  Overrides the current thread's CurrentUICulture property for all
    '''  resource lookups using this strongly typed resource class.
    '''</summary>
    Friend Sub SetResourceCulture(ByVal value As Global.System.Globalization.CultureInfo)
        resourceCulture = value
    End Sub

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetAddress() As System.Drawing.Bitmap
        Return CType(GetResourceManager().GetObject("Address", resourceCulture), System.Drawing.Bitmap)
    End Function

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetPridaRix() As System.Drawing.Bitmap
        Return CType(GetResourceManager().GetObject("PridaRix", resourceCulture), System.Drawing.Bitmap)
    End Function

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
    '''</summary>
    Friend Function GetPridaRixIcon() As System.Drawing.Icon
        Return CType(GetResourceManager().GetObject("PridaRixIcon", resourceCulture), System.Drawing.Icon)
    End Function

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
    '''</summary>
    Friend Function GetDiary() As System.Drawing.Icon
        Return CType(GetResourceManager().GetObject("Diary", resourceCulture), System.Drawing.Icon)
    End Function

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
    '''</summary>
    Friend Function GetDiaryBack() As System.Drawing.Icon
        Return CType(GetResourceManager().GetObject("DiaryBack", resourceCulture), System.Drawing.Icon)
    End Function

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
    '''</summary>
    Friend Function GetDiaryBackIcon() As System.Drawing.Icon
        Return CType(GetResourceManager().GetObject("DiaryBackIcon", resourceCulture), System.Drawing.Icon)
    End Function

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Function GetSearch() As System.Drawing.Bitmap
        Return CType(GetResourceManager().GetObject("Search", resourceCulture), System.Drawing.Bitmap)
    End Function
End Module

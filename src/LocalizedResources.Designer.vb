Option Strict On
Option Explicit On

Imports System

'''<summary>
'''  A strongly-typed resource class, for looking up localized strings, etc.
'''</summary>
<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0")> _
Friend NotInheritable Class LocalizedResources

    Private Shared resourceMan As Global.System.Resources.ResourceManager

    Private Shared resourceCulture As Global.System.Globalization.CultureInfo

    Friend Sub New()
        MyBase.New()
    End Sub

    '''<summary>
    '''  Returns the cached ResourceManager instance used by this class.
    '''</summary>
    Friend Shared Function GetResourceManager() As Global.System.Resources.ResourceManager
        If Object.ReferenceEquals(resourceMan, Nothing) Then
            Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("RegistryDefrag.Resources", GetType(LocalizedResources).Assembly)
            resourceMan = temp
        End If
        Return resourceMan
    End Function

    '''<summary>
    '''  Returns the culture used for all resource lookups by this class.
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
    '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
    '''</summary>
    Friend Shared Function LoadIcon01() As System.Drawing.Icon
        Dim obj As Object = GetResourceManager().GetObject(StringResources.GetString(1083330721), resourceCulture)
        Return CType(obj, System.Drawing.Icon)
    End Function

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
    '''</summary>
    Friend Shared Function LoadIcon02() As System.Drawing.Icon
        Dim obj As Object = GetResourceManager().GetObject(StringResources.GetString(1083330737), resourceCulture)
        Return CType(obj, System.Drawing.Icon)
    End Function

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
    '''</summary>
    Friend Shared Function LoadIcon03() As System.Drawing.Icon
        Dim obj As Object = GetResourceManager().GetObject(StringResources.GetString(1083330627), resourceCulture)
        Return CType(obj, System.Drawing.Icon)
    End Function

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
    '''</summary>
    Friend Shared Function LoadIcon04() As System.Drawing.Icon
        Dim obj As Object = GetResourceManager().GetObject(StringResources.GetString(1083330649), resourceCulture)
        Return CType(obj, System.Drawing.Icon)
    End Function

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
    '''</summary>
    Friend Shared Function LoadIcon05() As System.Drawing.Icon
        Dim obj As Object = GetResourceManager().GetObject(StringResources.GetString(1083330678), resourceCulture)
        Return CType(obj, System.Drawing.Icon)
    End Function

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
    '''</summary>
    Friend Shared Function LoadIcon06() As System.Drawing.Icon
        Dim obj As Object = GetResourceManager().GetObject(StringResources.GetString(1083330566), resourceCulture)
        Return CType(obj, System.Drawing.Icon)
    End Function

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
    '''</summary>
    Friend Shared Function LoadIcon07() As System.Drawing.Icon
        Dim obj As Object = GetResourceManager().GetObject(StringResources.GetString(1083330576), resourceCulture)
        Return CType(obj, System.Drawing.Icon)
    End Function

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
    '''</summary>
    Friend Shared Function LoadIcon08() As System.Drawing.Icon
        Dim obj As Object = GetResourceManager().GetObject(StringResources.GetString(1083330604), resourceCulture)
        Return CType(obj, System.Drawing.Icon)
    End Function

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
    '''</summary>
    Friend Shared Function LoadIcon09() As System.Drawing.Icon
        Dim obj As Object = GetResourceManager().GetObject(StringResources.GetString(1083330623), resourceCulture)
        Return CType(obj, System.Drawing.Icon)
    End Function

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
    '''</summary>
    Friend Shared Function LoadIcon10() As System.Drawing.Icon
        Dim obj As Object = GetResourceManager().GetObject(StringResources.GetString(1083331019), resourceCulture)
        Return CType(obj, System.Drawing.Icon)
    End Function

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
    '''</summary>
    Friend Shared Function LoadIcon11() As System.Drawing.Icon
        Dim obj As Object = GetResourceManager().GetObject(StringResources.GetString(1083331040), resourceCulture)
        Return CType(obj, System.Drawing.Icon)
    End Function

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
    '''</summary>
    Friend Shared Function LoadIcon12() As System.Drawing.Icon
        Dim obj As Object = GetResourceManager().GetObject(StringResources.GetString(1083331068), resourceCulture)
        Return CType(obj, System.Drawing.Icon)
    End Function

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
    '''</summary>
    Friend Shared Function LoadIcon13() As System.Drawing.Icon
        Dim obj As Object = GetResourceManager().GetObject(StringResources.GetString(1083330959), resourceCulture)
        Return CType(obj, System.Drawing.Icon)
    End Function

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
    '''</summary>
    Friend Shared Function LoadIcon14() As System.Drawing.Icon
        Dim obj As Object = GetResourceManager().GetObject(StringResources.GetString(1083330981), resourceCulture)
        Return CType(obj, System.Drawing.Icon)
    End Function
End Class

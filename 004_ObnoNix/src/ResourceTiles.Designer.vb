Option Strict On
Option Explicit On

Imports System


'''<summary>
'''  A strongly-typed resource class, for looking up localized strings, etc.
'''</summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "15.0.0.0"),  _
 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
 Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
Friend Class ResourceTiles
    
    Private Shared resourceMan As Global.System.Resources.ResourceManager
    
    Private Shared resourceCulture As Global.System.Globalization.CultureInfo
    
    <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
    Friend Sub New()
        MyBase.New
    End Sub
    
    '''<summary>
    '''  Returns the cached ResourceManager instance used by this class.
    '''</summary>
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
        Get
            If Object.ReferenceEquals(resourceMan, Nothing) Then
                Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("ObnoNix.ResourceTiles", GetType(ResourceTiles).Assembly)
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
    Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
        Get
            Return resourceCulture
        End Get
        Set
            resourceCulture = value
        End Set
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Arrow() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Arrow", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Baum() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Baum", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Calc() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Calc", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Einstellungen2() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Einstellungen2", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Home() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Home", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property navigation() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("navigation", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Rates() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Rates", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Research() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Research", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Statistics() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Statistics", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Synchronisation4() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Synchronisation4", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property System() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("System", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Under_Construction() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Under_Construction", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property update() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("update", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property UserManagment() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("UserManagment", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property zillow_logo() As Global.System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("zillow_logo", resourceCulture)
            Return CType(obj,Global.System.Drawing.Bitmap)
        End Get
    End Property
End Class

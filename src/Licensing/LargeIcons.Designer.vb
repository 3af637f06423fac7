Option Strict On
Option Explicit On


Namespace Licensing
'''<summary>
'''  A strongly-typed resource class, for looking up localized strings, etc.
'''</summary>
<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0")> _
Friend Class LargeIcons
    
    Private Shared resourceMan As Global.System.Resources.ResourceManager
    
    Private Shared resourceCulture As Global.System.Globalization.CultureInfo
    
    Friend Sub New()
    End Sub
    
    '''<summary>
    '''  Returns the cached ResourceManager instance used by this class.
    '''</summary>
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
        Get
            If Object.ReferenceEquals(resourceMan, Nothing) Then
                resourceMan = New Global.System.Resources.ResourceManager(ResourceNameTable.ReadPackedString(1174), GetType(LargeIcons).Assembly)
            End If
            Return resourceMan
        End Get
    End Property
    
    '''<summary>
    '''  Overrides the current thread's CurrentUICulture property for all
    '''  resource lookups using this strongly typed resource class.
    '''</summary>
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
        Get
            Return resourceCulture
        End Get
        Set(ByVal value As Global.System.Globalization.CultureInfo)
            resourceCulture = value
        End Set
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Arrow_Join_32() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(ResourceNameTable.ReadPackedString(1215), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property Arrow_split_down_32() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(ResourceNameTable.ReadPackedString(1242), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property data_into() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(ResourceNameTable.ReadPackedString(624), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property export() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(ResourceNameTable.ReadPackedString(741), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property folder() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(ResourceNameTable.ReadPackedString(782), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property form_blue() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(ResourceNameTable.ReadPackedString(795), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property form_red() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(ResourceNameTable.ReadPackedString(895), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property gear() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(ResourceNameTable.ReadPackedString(1281), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property gear_edit() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(ResourceNameTable.ReadPackedString(1290), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property gear_preferences() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(ResourceNameTable.ReadPackedString(1309), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property gears() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(ResourceNameTable.ReadPackedString(912), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property gears_preferences() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(ResourceNameTable.ReadPackedString(923), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property hard_drive_save_32x32() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(ResourceNameTable.ReadPackedString(1342), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property key() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(ResourceNameTable.ReadPackedString(1057), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property preferences() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(ResourceNameTable.ReadPackedString(1385), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property preferences_edit() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(ResourceNameTable.ReadPackedString(1408), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property printer() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(ResourceNameTable.ReadPackedString(1441), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property sign_warning() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(ResourceNameTable.ReadPackedString(1456), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
End Class
End Namespace

Option Strict On
Option Explicit On


Namespace Licensing
'''<summary>
'''  A strongly-typed resource class, for looking up localized strings, etc.
'''</summary>
<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0")> _
Friend Class CommonIcons
    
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
                resourceMan = New Global.System.Resources.ResourceManager(ResourceNameTable.ReadPackedString(1), GetType(CommonIcons).Assembly)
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
    Friend Shared ReadOnly Property _exit() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(ResourceNameTable.ReadPackedString(42), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property blank16() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(ResourceNameTable.ReadPackedString(53), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property bullet_ball_blue() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(ResourceNameTable.ReadPackedString(68), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property bullet_ball_glass_blue() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(ResourceNameTable.ReadPackedString(101), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property bullet_ball_glass_green() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(ResourceNameTable.ReadPackedString(146), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property bullet_ball_glass_grey() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(ResourceNameTable.ReadPackedString(193), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property bullet_ball_glass_grey1() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(ResourceNameTable.ReadPackedString(238), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property bullet_ball_glass_red() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(ResourceNameTable.ReadPackedString(285), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property bullet_ball_glass_yellow() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(ResourceNameTable.ReadPackedString(328), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property bullet_ball_green() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(ResourceNameTable.ReadPackedString(377), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property bullet_ball_grey() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(ResourceNameTable.ReadPackedString(412), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property bullet_ball_red() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(ResourceNameTable.ReadPackedString(445), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property bullet_ball_yellow() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(ResourceNameTable.ReadPackedString(476), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property bullet_blank() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(ResourceNameTable.ReadPackedString(513), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property codes_of_law() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(ResourceNameTable.ReadPackedString(538), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property cog_edit() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(ResourceNameTable.ReadPackedString(563), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property copy() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(ResourceNameTable.ReadPackedString(580), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property cut() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(ResourceNameTable.ReadPackedString(589), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property data() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(ResourceNameTable.ReadPackedString(596), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property data_copy() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(ResourceNameTable.ReadPackedString(605), resourceCulture)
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
    Friend Shared ReadOnly Property data_new() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(ResourceNameTable.ReadPackedString(643), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property data_out() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(ResourceNameTable.ReadPackedString(660), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property document_plain_new() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(ResourceNameTable.ReadPackedString(677), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property documents_new() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(ResourceNameTable.ReadPackedString(714), resourceCulture)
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
    Friend Shared ReadOnly Property find() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(ResourceNameTable.ReadPackedString(754), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property find_text() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(ResourceNameTable.ReadPackedString(763), resourceCulture)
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
    Friend Shared ReadOnly Property form_blue_edit() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(ResourceNameTable.ReadPackedString(814), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property form_green() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(ResourceNameTable.ReadPackedString(843), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property form_green_edit() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(ResourceNameTable.ReadPackedString(864), resourceCulture)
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
    Friend Shared ReadOnly Property hard_drive_up() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(ResourceNameTable.ReadPackedString(958), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property help2() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(ResourceNameTable.ReadPackedString(985), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property import() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(ResourceNameTable.ReadPackedString(996), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property information() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(ResourceNameTable.ReadPackedString(1009), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property information2() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(ResourceNameTable.ReadPackedString(1032), resourceCulture)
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
    Friend Shared ReadOnly Property magnifying_glass() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(ResourceNameTable.ReadPackedString(1064), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property paste() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(ResourceNameTable.ReadPackedString(1097), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property symbol_percent() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(ResourceNameTable.ReadPackedString(1108), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend Shared ReadOnly Property window_information() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(ResourceNameTable.ReadPackedString(1137), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
End Class
End Namespace

' Gives the project lazy, module-wide access to a ResourceManager that reads the CommonResources
' resource set from this assembly, along with a shared culture value that callers can set.
Namespace Licensing
    
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0")>  _
    Friend Module CommonResources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        ''' <summary>
        ''' Holds Nothing until a caller assigns the Culture property.
        ''' </summary>
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                ' The manager is created on the first read and then kept, so every later call
                ' returns the same instance.
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    ' Resources are looked up under the base name CommonResources in the assembly
                    ' that contains this module.
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("CommonResources", GetType(CommonResources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
    End Module
End Namespace

Imports System

Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"),  _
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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("UFO.Resources", GetType(Resources).Assembly)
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
        
        Friend ReadOnly Property cached_awooga() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("cached_awooga", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property EXPLODE() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("EXPLODE", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Fog() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Fog", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property GunBrownB1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("GunBrownB1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property GunBrownB2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("GunBrownB2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property GunBrownB3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("GunBrownB3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property GunRedB1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("GunRedB1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property GunRedB2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("GunRedB2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property GunRedB3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("GunRedB3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property HouseA1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("HouseA1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property HouseA2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("HouseA2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property HouseA3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("HouseA3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property HouseA4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("HouseA4", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property HouseA5() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("HouseA5", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property HouseB1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("HouseB1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property HouseB2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("HouseB2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property HouseB3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("HouseB3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property HouseB4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("HouseB4", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property HouseB5() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("HouseB5", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Info() As String
            Get
                Return ResourceManager.GetString("Info", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Joker() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("Joker", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        Friend ReadOnly Property missile() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("missile", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Missile1() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Missile1", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Shoot() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Shoot", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Trumpet1() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Trumpet1", resourceCulture)
            End Get
        End Property
    End Module
End Namespace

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
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
        Get
            If Object.ReferenceEquals(resourceMan, Nothing) Then
                Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager(StringTable.ReadString(4339), GetType(ImageResources).Assembly)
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
    
    '''<summary>
    '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property clipboard() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(4390), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property code_c() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(4409), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property code_c1() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(4422), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Icon, ähnelt (Symbol).
    '''</summary>
    Friend ReadOnly Property cpFontCreatorIcon() As System.Drawing.Icon
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(4437), resourceCulture)
            Return CType(obj,System.Drawing.Icon)
        End Get
    End Property
    
    '''<summary>
    '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property delete() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(4472), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property floppy_disk() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(4485), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property floppy_disk_red() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(4508), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property font() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(4539), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property font_truetype_64x64() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(4548), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property information2() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(4587), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property navigate_minus() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(4612), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property navigate_plus() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(4641), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property palette_text() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(4668), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
End Module

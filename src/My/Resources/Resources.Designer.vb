Option Strict On
Option Explicit On

Imports System

Namespace My.Resources
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"),  _
     System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As System.Resources.ResourceManager
        
        Private resourceCulture As System.Globalization.CultureInfo
        
        '<summary>
        '  Returns the cached ResourceManager instance used by this class.
        '</summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As System.Resources.ResourceManager = New System.Resources.ResourceManager("NotovyEditor.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '<summary>
        '  Overrides the current thread's CurrentUICulture property for all
        '  resource lookups using this strongly typed resource class.
        '</summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property klic() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("klic", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property nota_4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("nota_4", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property nota_dolu_0() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("nota_dolu_0", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property nota_dolu_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("nota_dolu_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property nota_dolu_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("nota_dolu_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property nota_krizek_4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("nota_krizek_4", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property nota_krizek_dolu_0() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("nota_krizek_dolu_0", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property nota_krizek_dolu_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("nota_krizek_dolu_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property nota_krizek_dolu_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("nota_krizek_dolu_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property nota_krizek_nahoru_0() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("nota_krizek_nahoru_0", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property nota_krizek_nahoru_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("nota_krizek_nahoru_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property nota_krizek_nahoru_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("nota_krizek_nahoru_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property nota_nahoru_0() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("nota_nahoru_0", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property nota_nahoru_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("nota_nahoru_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property nota_nahoru_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("nota_nahoru_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property pomlka_0() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("pomlka_0", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property pomlka_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("pomlka_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property pomlka_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("pomlka_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property pomlka_4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("pomlka_4", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property takt_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("takt_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property takt_4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("takt_4", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property takt_5() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("takt_5", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace

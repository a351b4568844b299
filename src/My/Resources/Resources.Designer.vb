Option Strict On
Option Explicit On


Namespace My.Resources
    
    '''<summary>
    '''  一个强类型的资源类，用于查找本地化的字符串等。
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        '''<summary>
        '''  返回此类使用的缓存的 ResourceManager 实例。
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("MyCale.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  使用此强类型资源类，为所有资源查找
        '''  重写当前线程的 CurrentUICulture 属性。
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property _0a() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_0a", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _0b() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_0b", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _0c() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_0c", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _1a() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_1a", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _1b() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_1b", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _1c() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_1c", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _2a() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_2a", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _2b() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_2b", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _2c() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_2c", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _3a() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_3a", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _3b() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_3b", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _3c() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_3c", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _4a() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_4a", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _4b() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_4b", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _4c() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_4c", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _5a() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_5a", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _5b() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_5b", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _5c() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_5c", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _6a() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_6a", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _6b() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_6b", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _6c() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_6c", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _7a() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_7a", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _7b() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_7b", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _7c() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_7c", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _8a() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_8a", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _8b() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_8b", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _8c() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_8c", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _9a() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_9a", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _9b() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_9b", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _9c() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_9c", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property adda() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("adda", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property addb() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("addb", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property addc() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("addc", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Ca() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Ca", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Cale() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Cale", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Cb() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Cb", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Cc() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Cc", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Cha() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Cha", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property chb() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("chb", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property chc() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("chc", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property child_close() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("child_close", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property child_min2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("child_min2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property close2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("close2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property close3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("close3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property denga() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("denga", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property dengb() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("dengb", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property dengc() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("dengc", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property dota() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("dota", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property dotb() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("dotb", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property dotc() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("dotc", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property jiaa() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("jiaa", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property jiab() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("jiab", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property jiac() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("jiac", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property jiana() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("jiana", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property jianb() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("jianb", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property jianc() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("jianc", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property jta() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("jta", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property jtb() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("jtb", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property jtc() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("jtc", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property logo() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("logo", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property m_a() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("m_a", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property m_b() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("m_b", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property m_c() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("m_c", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property min2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("min2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property min3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("min3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property mja() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("mja", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property mjb() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("mjb", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property mjc() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("mjc", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property mma() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("mma", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property mmb() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("mmb", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property mmc() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("mmc", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property MyCale_logo() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("MyCale_logo", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property
    End Module
End Namespace

Option Strict On
Option Explicit On


Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("BRASANOR.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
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

        Friend ReadOnly Property _4_Arrow_down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("4_Arrow_down", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _4_Arrow_left() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("4_Arrow_left", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _4_Arrow_right() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("4_Arrow_right", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property a1150() As String
            Get
                Return ResourceManager.GetString("a1150", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property a1151() As String
            Get
                Return ResourceManager.GetString("a1151", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property a1152() As String
            Get
                Return ResourceManager.GetString("a1152", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property a1153() As String
            Get
                Return ResourceManager.GetString("a1153", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property a1154() As String
            Get
                Return ResourceManager.GetString("a1154", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property a1156() As String
            Get
                Return ResourceManager.GetString("a1156", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property a1163() As String
            Get
                Return ResourceManager.GetString("a1163", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property a1165() As String
            Get
                Return ResourceManager.GetString("a1165", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property a1166() As String
            Get
                Return ResourceManager.GetString("a1166", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property a1176() As String
            Get
                Return ResourceManager.GetString("a1176", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property a1182() As String
            Get
                Return ResourceManager.GetString("a1182", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property a1219() As String
            Get
                Return ResourceManager.GetString("a1219", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property a1220() As String
            Get
                Return ResourceManager.GetString("a1220", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property a1221() As String
            Get
                Return ResourceManager.GetString("a1221", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property a1222() As String
            Get
                Return ResourceManager.GetString("a1222", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property a1223() As String
            Get
                Return ResourceManager.GetString("a1223", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property a1224() As String
            Get
                Return ResourceManager.GetString("a1224", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property a1254() As String
            Get
                Return ResourceManager.GetString("a1254", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property a1292() As String
            Get
                Return ResourceManager.GetString("a1292", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property a1293() As String
            Get
                Return ResourceManager.GetString("a1293", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property a1294() As String
            Get
                Return ResourceManager.GetString("a1294", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property a1295() As String
            Get
                Return ResourceManager.GetString("a1295", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property a1297() As String
            Get
                Return ResourceManager.GetString("a1297", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property a1298() As String
            Get
                Return ResourceManager.GetString("a1298", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property a1351() As String
            Get
                Return ResourceManager.GetString("a1351", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property a1352() As String
            Get
                Return ResourceManager.GetString("a1352", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property a1417() As String
            Get
                Return ResourceManager.GetString("a1417", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property a1418() As String
            Get
                Return ResourceManager.GetString("a1418", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property a1419() As String
            Get
                Return ResourceManager.GetString("a1419", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property a1420() As String
            Get
                Return ResourceManager.GetString("a1420", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property a1421() As String
            Get
                Return ResourceManager.GetString("a1421", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property a1422() As String
            Get
                Return ResourceManager.GetString("a1422", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property a1423() As String
            Get
                Return ResourceManager.GetString("a1423", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property a1427() As String
            Get
                Return ResourceManager.GetString("a1427", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property a1428() As String
            Get
                Return ResourceManager.GetString("a1428", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property a1445() As String
            Get
                Return ResourceManager.GetString("a1445", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property a1454() As String
            Get
                Return ResourceManager.GetString("a1454", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property a1471() As String
            Get
                Return ResourceManager.GetString("a1471", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property a1510() As String
            Get
                Return ResourceManager.GetString("a1510", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property a1511() As String
            Get
                Return ResourceManager.GetString("a1511", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property a1512() As String
            Get
                Return ResourceManager.GetString("a1512", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property a1521() As String
            Get
                Return ResourceManager.GetString("a1521", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property a1595() As String
            Get
                Return ResourceManager.GetString("a1595", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property a1597() As String
            Get
                Return ResourceManager.GetString("a1597", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property bg1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bg1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property black_icon() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("black_icon", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property black_icon2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("black_icon2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property blue_icon01() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("blue_icon01", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Button_11() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Button_11", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Button_9() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Button_9", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property exit01() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("exit01", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Ez_Invtry() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Ez_Invtry", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Ez_Invtry1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Ez_Invtry1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property EZ148() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("EZ148", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property EZ164() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("EZ164", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property EZBack() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("EZBack", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property gray_icon() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("gray_icon", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property green_icon2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("green_icon2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_Pink2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("icon_Pink2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property IDAutomationHC39M() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("IDAutomationHC39M", resourceCulture)
                Return CType(obj, Byte())
            End Get
        End Property

        Friend ReadOnly Property NotImages() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("NotImages", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SETP7() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SETP7", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property TBB010() As String
            Get
                Return ResourceManager.GetString("TBB010", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TBB010L() As String
            Get
                Return ResourceManager.GetString("TBB010L", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TBB010Q() As String
            Get
                Return ResourceManager.GetString("TBB010Q", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TBB010T() As String
            Get
                Return ResourceManager.GetString("TBB010T", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TBB011() As String
            Get
                Return ResourceManager.GetString("TBB011", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TBB011GR() As String
            Get
                Return ResourceManager.GetString("TBB011GR", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TBB011L() As String
            Get
                Return ResourceManager.GetString("TBB011L", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TBB011LGR() As String
            Get
                Return ResourceManager.GetString("TBB011LGR", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TBB011Q() As String
            Get
                Return ResourceManager.GetString("TBB011Q", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TBB011R() As String
            Get
                Return ResourceManager.GetString("TBB011R", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TBB011RGR() As String
            Get
                Return ResourceManager.GetString("TBB011RGR", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TBB011T() As String
            Get
                Return ResourceManager.GetString("TBB011T", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TBB011TGR() As String
            Get
                Return ResourceManager.GetString("TBB011TGR", resourceCulture)
            End Get
        End Property
    End Module
End Namespace

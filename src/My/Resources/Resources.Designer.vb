Option Strict On
Option Explicit On


Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "17.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("FH_ERP_SYS.Resources", GetType(Resources).Assembly)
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

        '''<summary>
        '''  查詢類似  (位元圖) 的 System.Drawing.Bitmap 型別的當地語系化資源。
        '''</summary>
        Friend ReadOnly Property _1_103() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("1_103", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查詢類似  (位元圖) 的 System.Drawing.Bitmap 型別的當地語系化資源。
        '''</summary>
        Friend ReadOnly Property _123123() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("123123", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查詢類似  (位元圖) 的 System.Drawing.Bitmap 型別的當地語系化資源。
        '''</summary>
        Friend ReadOnly Property _76() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("76", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查詢類似  (位元圖) 的 System.Drawing.Bitmap 型別的當地語系化資源。
        '''</summary>
        Friend ReadOnly Property _Select() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Select", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查詢類似  (位元圖) 的 System.Drawing.Bitmap 型別的當地語系化資源。
        '''</summary>
        Friend ReadOnly Property add_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("add-1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查詢類似  (位元圖) 的 System.Drawing.Bitmap 型別的當地語系化資源。
        '''</summary>
        Friend ReadOnly Property add_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("add-2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查詢類似  (位元圖) 的 System.Drawing.Bitmap 型別的當地語系化資源。
        '''</summary>
        Friend ReadOnly Property Add_Image() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Add_Image", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查詢類似  (位元圖) 的 System.Drawing.Bitmap 型別的當地語系化資源。
        '''</summary>
        Friend ReadOnly Property arrow_left() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("arrow-left", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查詢類似  (位元圖) 的 System.Drawing.Bitmap 型別的當地語系化資源。
        '''</summary>
        Friend ReadOnly Property arrow_right() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("arrow-right", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查詢類似  (位元圖) 的 System.Drawing.Bitmap 型別的當地語系化資源。
        '''</summary>
        Friend ReadOnly Property Bar_Chart() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Bar Chart", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查詢類似  (位元圖) 的 System.Drawing.Bitmap 型別的當地語系化資源。
        '''</summary>
        Friend ReadOnly Property basket_back() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("basket_back", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查詢類似  (位元圖) 的 System.Drawing.Bitmap 型別的當地語系化資源。
        '''</summary>
        Friend ReadOnly Property box_64x64() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("box_64x64", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查詢類似  (位元圖) 的 System.Drawing.Bitmap 型別的當地語系化資源。
        '''</summary>
        Friend ReadOnly Property buy1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("buy1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查詢類似  (位元圖) 的 System.Drawing.Bitmap 型別的當地語系化資源。
        '''</summary>
        Friend ReadOnly Property cancel_button() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cancel-button", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查詢類似  (位元圖) 的 System.Drawing.Bitmap 型別的當地語系化資源。
        '''</summary>
        Friend ReadOnly Property check() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("check", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查詢類似  (位元圖) 的 System.Drawing.Bitmap 型別的當地語系化資源。
        '''</summary>
        Friend ReadOnly Property Checked_Shield_Green() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Checked_Shield_Green", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查詢類似  (位元圖) 的 System.Drawing.Bitmap 型別的當地語系化資源。
        '''</summary>
        Friend ReadOnly Property Checked_Shield_Y() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Checked_Shield_Y", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查詢類似  (位元圖) 的 System.Drawing.Bitmap 型別的當地語系化資源。
        '''</summary>
        Friend ReadOnly Property Close() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Close", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查詢類似  (位元圖) 的 System.Drawing.Bitmap 型別的當地語系化資源。
        '''</summary>
        Friend ReadOnly Property Default_Programs() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Default Programs", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查詢類似  (位元圖) 的 System.Drawing.Bitmap 型別的當地語系化資源。
        '''</summary>
        Friend ReadOnly Property Delete_Image() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Delete_Image", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查詢類似  (位元圖) 的 System.Drawing.Bitmap 型別的當地語系化資源。
        '''</summary>
        Friend ReadOnly Property Download() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Download", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查詢類似  (位元圖) 的 System.Drawing.Bitmap 型別的當地語系化資源。
        '''</summary>
        Friend ReadOnly Property FHLOG01() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("FHLOG01", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查詢類似  (位元圖) 的 System.Drawing.Bitmap 型別的當地語系化資源。
        '''</summary>
        Friend ReadOnly Property Filter_List() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Filter List", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查詢類似  (位元圖) 的 System.Drawing.Bitmap 型別的當地語系化資源。
        '''</summary>
        Friend ReadOnly Property Fire() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Fire", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查詢類似  (位元圖) 的 System.Drawing.Bitmap 型別的當地語系化資源。
        '''</summary>
        Friend ReadOnly Property GarbageEmpty() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("GarbageEmpty", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查詢類似  (位元圖) 的 System.Drawing.Bitmap 型別的當地語系化資源。
        '''</summary>
        Friend ReadOnly Property GOOGLELOG01() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("GOOGLELOG01", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查詢類似  (位元圖) 的 System.Drawing.Bitmap 型別的當地語系化資源。
        '''</summary>
        Friend ReadOnly Property Hide_password() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Hide password", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查詢類似  (位元圖) 的 System.Drawing.Bitmap 型別的當地語系化資源。
        '''</summary>
        Friend ReadOnly Property Hide_password1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Hide password1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查詢類似  (位元圖) 的 System.Drawing.Bitmap 型別的當地語系化資源。
        '''</summary>
        Friend ReadOnly Property home() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("home", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查詢類似  (位元圖) 的 System.Drawing.Bitmap 型別的當地語系化資源。
        '''</summary>
        Friend ReadOnly Property ID_card() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ID card", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查詢類似  (位元圖) 的 System.Drawing.Bitmap 型別的當地語系化資源。
        '''</summary>
        Friend ReadOnly Property L180() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("L180", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查詢類似  (位元圖) 的 System.Drawing.Bitmap 型別的當地語系化資源。
        '''</summary>
        Friend ReadOnly Property L90() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("L90", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查詢類似  (位元圖) 的 System.Drawing.Bitmap 型別的當地語系化資源。
        '''</summary>
        Friend ReadOnly Property list_accept() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("list-accept", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查詢類似  (位元圖) 的 System.Drawing.Bitmap 型別的當地語系化資源。
        '''</summary>
        Friend ReadOnly Property LOGO() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("LOGO", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查詢類似  (位元圖) 的 System.Drawing.Bitmap 型別的當地語系化資源。
        '''</summary>
        Friend ReadOnly Property LOGO1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("LOGO1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查詢類似  (位元圖) 的 System.Drawing.Bitmap 型別的當地語系化資源。
        '''</summary>
        Friend ReadOnly Property Money2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Money2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查詢類似  (位元圖) 的 System.Drawing.Bitmap 型別的當地語系化資源。
        '''</summary>
        Friend ReadOnly Property New_Folder() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("New Folder", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查詢類似  (位元圖) 的 System.Drawing.Bitmap 型別的當地語系化資源。
        '''</summary>
        Friend ReadOnly Property pen() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("pen", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查詢類似  (位元圖) 的 System.Drawing.Bitmap 型別的當地語系化資源。
        '''</summary>
        Friend ReadOnly Property Personnel1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Personnel1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查詢類似  (位元圖) 的 System.Drawing.Bitmap 型別的當地語系化資源。
        '''</summary>
        Friend ReadOnly Property Picture() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Picture", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查詢類似  (位元圖) 的 System.Drawing.Bitmap 型別的當地語系化資源。
        '''</summary>
        Friend ReadOnly Property PortableComputer() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PortableComputer", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查詢類似  (位元圖) 的 System.Drawing.Bitmap 型別的當地語系化資源。
        '''</summary>
        Friend ReadOnly Property print() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("print", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查詢類似  (位元圖) 的 System.Drawing.Bitmap 型別的當地語系化資源。
        '''</summary>
        Friend ReadOnly Property question_mark() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("question-mark", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查詢類似  (位元圖) 的 System.Drawing.Bitmap 型別的當地語系化資源。
        '''</summary>
        Friend ReadOnly Property R180() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("R180", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查詢類似  (位元圖) 的 System.Drawing.Bitmap 型別的當地語系化資源。
        '''</summary>
        Friend ReadOnly Property R90() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("R90", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查詢類似  (位元圖) 的 System.Drawing.Bitmap 型別的當地語系化資源。
        '''</summary>
        Friend ReadOnly Property renew() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("renew", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查詢類似  (位元圖) 的 System.Drawing.Bitmap 型別的當地語系化資源。
        '''</summary>
        Friend ReadOnly Property Report() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Report", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查詢類似  (位元圖) 的 System.Drawing.Bitmap 型別的當地語系化資源。
        '''</summary>
        Friend ReadOnly Property SAVER() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SAVER", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查詢類似  (位元圖) 的 System.Drawing.Bitmap 型別的當地語系化資源。
        '''</summary>
        Friend ReadOnly Property SAVER2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SAVER2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查詢類似  (位元圖) 的 System.Drawing.Bitmap 型別的當地語系化資源。
        '''</summary>
        Friend ReadOnly Property Search() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Search", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查詢類似  (位元圖) 的 System.Drawing.Bitmap 型別的當地語系化資源。
        '''</summary>
        Friend ReadOnly Property Sendnow() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Sendnow", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查詢類似  (位元圖) 的 System.Drawing.Bitmap 型別的當地語系化資源。
        '''</summary>
        Friend ReadOnly Property setup() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("setup", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查詢類似  (位元圖) 的 System.Drawing.Bitmap 型別的當地語系化資源。
        '''</summary>
        Friend ReadOnly Property Shipping0() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Shipping0", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查詢類似  (位元圖) 的 System.Drawing.Bitmap 型別的當地語系化資源。
        '''</summary>
        Friend ReadOnly Property Shipping3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Shipping3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查詢類似  (位元圖) 的 System.Drawing.Bitmap 型別的當地語系化資源。
        '''</summary>
        Friend ReadOnly Property Shipping4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Shipping4", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查詢類似  (位元圖) 的 System.Drawing.Bitmap 型別的當地語系化資源。
        '''</summary>
        Friend ReadOnly Property Shipping6() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Shipping6", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查詢類似  (位元圖) 的 System.Drawing.Bitmap 型別的當地語系化資源。
        '''</summary>
        Friend ReadOnly Property system() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("system", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查詢類似  (位元圖) 的 System.Drawing.Bitmap 型別的當地語系化資源。
        '''</summary>
        Friend ReadOnly Property Update_Image() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Update_Image", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查詢類似  (位元圖) 的 System.Drawing.Bitmap 型別的當地語系化資源。
        '''</summary>
        Friend ReadOnly Property User_Clients_01() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("User Clients-01", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查詢類似  (位元圖) 的 System.Drawing.Bitmap 型別的當地語系化資源。
        '''</summary>
        Friend ReadOnly Property wait() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("wait", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查詢類似  (位元圖) 的 System.Drawing.Bitmap 型別的當地語系化資源。
        '''</summary>
        Friend ReadOnly Property ZOOM01() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ZOOM01", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查詢類似  (位元圖) 的 System.Drawing.Bitmap 型別的當地語系化資源。
        '''</summary>
        Friend ReadOnly Property 上一頁() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("上一頁", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查詢類似  (位元圖) 的 System.Drawing.Bitmap 型別的當地語系化資源。
        '''</summary>
        Friend ReadOnly Property 下一頁() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("下一頁", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  查詢類似  (位元圖) 的 System.Drawing.Bitmap 型別的當地語系化資源。
        '''</summary>
        Friend ReadOnly Property 下載() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("下載", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace

Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("UniSystem.Resources", GetType(Resources).Assembly)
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

        Friend ReadOnly Property Add() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Add", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Cancel() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Cancel", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property CauHinh() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CauHinh", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Chuyen_nganh() As String
            Get
                Return ResourceManager.GetString("Chuyen_nganh", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Chuyen_nganh_viet_tat() As String
            Get
                Return ResourceManager.GetString("Chuyen_nganh_viet_tat", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ChuyenLop() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ChuyenLop", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Close() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Close", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property DangNhap() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DangNhap", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property DanhSachGiangVienMau() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("DanhSachGiangVienMau", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        Friend ReadOnly Property DanhSachSinhVienMau() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("DanhSachSinhVienMau", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        Friend ReadOnly Property Delete() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Delete", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Dot() As String
            Get
                Return ResourceManager.GetString("Dot", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Edit() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Edit", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Excel() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Excel", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Folder() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Folder", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property He() As String
            Get
                Return ResourceManager.GetString("He", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Hoc_ky() As String
            Get
                Return ResourceManager.GetString("Hoc_ky", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property HosoSV() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("HosoSV", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property house_yellow() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("house_yellow", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Import() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Import", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property key_yellow() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("key_yellow", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Khoa() As String
            Get
                Return ResourceManager.GetString("Khoa", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Khoa_hoc() As String
            Get
                Return ResourceManager.GetString("Khoa_hoc", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property KhoaDuLieu() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("KhoaDuLieu", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property KiemTraKetNoi() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("KiemTraKetNoi", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property list_add_user() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("list_add_user", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Locked() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Locked", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Lop() As String
            Get
                Return ResourceManager.GetString("Lop", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msgDongY() As String
            Get
                Return ResourceManager.GetString("msgDongY", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msgHuyBo() As String
            Get
                Return ResourceManager.GetString("msgHuyBo", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msgThoat() As String
            Get
                Return ResourceManager.GetString("msgThoat", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Nam_hoc() As String
            Get
                Return ResourceManager.GetString("Nam_hoc", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NhapTruong() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("NhapTruong", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Print() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Print", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property RaTruong() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RaTruong", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Remove() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Remove", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Save() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Save", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Search() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Search", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property search_pointer() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("search_pointer", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property setting() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("setting", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ThongKe() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ThongKe", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property User() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("User", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property user_function_list() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("user_function_list", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property View() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("View", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace

Namespace GarviLin.Catalogue
    ''' <summary>Danh mục tình trạng hôn nhân: the rows of hrTinhTrangHonNhan.</summary>
    Partial Public Class frmDMTinhTrangHonNhan
        Inherits frmDanhMuc

        Public Sub New()
            MyBase.New("hrTinhTrangHonNhan", "ID_tinh_trang_hon_nhan", "Danh mục tình trạng hôn nhân")
            AddField("Tinh_trang_hon_nhan", "Tình trạng hôn nhân", "name")
        End Sub
    End Class
End Namespace

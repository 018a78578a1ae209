Namespace GarviLin.Catalogue
    ''' <summary>Danh mục trạng thái làm việc: the rows of hrTrangThaiLamViec.</summary>
    Partial Public Class frmDMTrangThaiLamViec
        Inherits frmDanhMuc

        Public Sub New()
            MyBase.New("hrTrangThaiLamViec", "ID_trang_thai_lam_viec", "Danh mục trạng thái làm việc")
            AddField("Trang_thai_lam_viec", "Trạng thái làm việc", "name")
        End Sub
    End Class
End Namespace

Namespace GarviLin.Catalogue
    ''' <summary>Danh mục kết quả đánh giá: the rows of hrKetQuaDanhGia.</summary>
    Partial Public Class frmDMKetQuanDanhGia
        Inherits frmDanhMuc

        Public Sub New()
            MyBase.New("hrKetQuaDanhGia", "ID_ket_qua_danh_gia", "Danh mục kết quả đánh giá")
            AddField("Ket_qua_danh_gia", "Kết quả đánh giá", "name")
            AddField("Tu_diem_danh_gia", "Từ điểm", "number")
            AddField("Den_diem_danh_gia", "Đến điểm", "number")
        End Sub
    End Class
End Namespace

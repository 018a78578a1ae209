Namespace GarviLin.Catalogue
    ''' <summary>Danh mục hình thức tuyển dụng: the rows of hrHinhThucTuyenDung.</summary>
    Partial Public Class frmDMHinhThucTuyenDung
        Inherits frmDanhMuc

        Public Sub New()
            MyBase.New("hrHinhThucTuyenDung", "ID_hinh_thuc_tuyen_dung", "Danh mục hình thức tuyển dụng")
            AddField("Hinh_thuc_tuyen_dung", "Hình thức tuyển dụng", "name")
        End Sub
    End Class
End Namespace

Namespace GarviLin.Catalogue
    ''' <summary>Danh mục hình thức bổ nhiệm: the rows of hrHinhThucBoNhiem.</summary>
    Partial Public Class frmDMHinhThucBoNhiem
        Inherits frmDanhMuc

        Public Sub New()
            MyBase.New("hrHinhThucBoNhiem", "ID_hinh_thuc_bo_nhiem", "Danh mục hình thức bổ nhiệm")
            AddField("Hinh_thuc_bo_nhiem", "Hình thức bổ nhiệm", "name")
        End Sub
    End Class
End Namespace

Namespace GarviLin.Catalogue
    ''' <summary>Danh mục hình thức khen thưởng: the rows of hrHinhThucKhenThuong.</summary>
    Partial Public Class frmDMHinhThucKhenThuong
        Inherits frmDanhMuc

        Public Sub New()
            MyBase.New("hrHinhThucKhenThuong", "Id_hinh_thuc_khen_thuong", "Danh mục hình thức khen thưởng")
            AddField("Hinh_thuc_khen_thuong", "Hình thức khen thưởng", "name")
        End Sub
    End Class
End Namespace

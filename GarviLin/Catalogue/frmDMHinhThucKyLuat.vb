Namespace GarviLin.Catalogue
    ''' <summary>Danh mục hình thức kỷ luật: the rows of hrHinhThucKyLuat.</summary>
    Partial Public Class frmDMHinhThucKyLuat
        Inherits frmDanhMuc

        Public Sub New()
            MyBase.New("hrHinhThucKyLuat", "Id_hinh_thuc_ky_luat", "Danh mục hình thức kỷ luật")
            AddField("Hinh_thuc_ky_luat", "Hình thức kỷ luật", "name")
        End Sub
    End Class
End Namespace

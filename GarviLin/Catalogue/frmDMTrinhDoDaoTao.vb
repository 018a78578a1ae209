Namespace GarviLin.Catalogue
    ''' <summary>Danh mục trình độ đào tạo: the rows of hrTrinhDoDaoTao.</summary>
    Partial Public Class frmDMTrinhDoDaoTao
        Inherits frmDanhMuc

        Public Sub New()
            MyBase.New("hrTrinhDoDaoTao", "ID_trinh_do_dao_tao", "Danh mục trình độ đào tạo")
            AddField("Trinh_do_dao_tao", "Trình độ đào tạo", "name")
            AddField("Thu_tu_trinh_do_dao_tao", "Thứ tự", "number")
        End Sub
    End Class
End Namespace

Namespace GarviLin.Catalogue
    ''' <summary>Danh mục thành phần gia đình: the rows of hrThanhPhanGiaDinh.</summary>
    Partial Public Class frmDMThanhPhanGiaDinh
        Inherits frmDanhMuc

        Public Sub New()
            MyBase.New("hrThanhPhanGiaDinh", "ID_thanh_phan_gia_dinh", "Danh mục thành phần gia đình")
            AddField("Thanh_phan_gia_dinh", "Thành phần gia đình", "name")
        End Sub
    End Class
End Namespace

Namespace GarviLin.Catalogue
    ''' <summary>Danh mục thành phần bản thân: the rows of hrThanhPhanBanThan.</summary>
    Partial Public Class frmDMThanhPhanBanThan
        Inherits frmDanhMuc

        Public Sub New()
            MyBase.New("hrThanhPhanBanThan", "ID_thanh_phan_ban_than", "Danh mục thành phần bản thân")
            AddField("Thanh_phan_ban_than", "Thành phần bản thân", "name")
        End Sub
    End Class
End Namespace

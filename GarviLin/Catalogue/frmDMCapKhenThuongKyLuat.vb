Namespace GarviLin.Catalogue
    ''' <summary>Danh mục cấp khen thưởng, kỷ luật: the rows of hrCapKhenThuongKyLuat.</summary>
    Partial Public Class frmDMCapKhenThuongKyLuat
        Inherits frmDanhMuc

        Public Sub New()
            MyBase.New("hrCapKhenThuongKyLuat", "ID_cap_khen_thuong_ky_luat", "Danh mục cấp khen thưởng, kỷ luật")
            AddField("Ten_cap_khen_thuong_ky_luat", "Cấp khen thưởng, kỷ luật", "name")
        End Sub
    End Class
End Namespace

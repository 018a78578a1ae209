Namespace GarviLin.Catalogue
    ''' <summary>Thành phần môn theo hệ: the rows of svThanhPhanMonTheoHe.</summary>
    Partial Public Class frmDMThanhPhanMonTheoHe
        Inherits frmDanhMuc

        Public Sub New()
            MyBase.New("svThanhPhanMonTheoHe", "ID_thanh_phan_he", "Thành phần môn theo hệ")
            AddField("ID_he", "Hệ đào tạo", "lookup", "svHe,ID_he,Ten_he")
            AddField("ID_thanh_phan", "Thành phần", "lookup", "svThanhPhanMon,ID_thanh_phan,Ten_thanh_phan")
            AddField("Ty_le", "Tỷ lệ (%)", "number")
        End Sub
    End Class
End Namespace

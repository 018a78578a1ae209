Namespace GarviLin.Catalogue
    ''' <summary>Thành phần môn theo hệ: the rows of svThanhPhanMon.</summary>
    Partial Public Class frmDMThanhPhanMonTheoHe
        Inherits frmDanhMuc

        Public Sub New()
            MyBase.New("svThanhPhanMon", "ID_thanh_phan", "Thành phần môn theo hệ")
            ' ID_he is the first field, so the grid's current cell goes to its ID_he_ten column.
            ' Ky_hieu is a name field here, so the same symbol may repeat.
            AddField("ID_he", "Hệ đào tạo", "lookup", "svHe,ID_he,Ten_he")
            AddField("Ky_hieu", "Ký hiệu", "name")
            AddField("Ten_thanh_phan", "Tên thành phần", "name")
            AddField("Ty_le", "Tỷ lệ (%)", "number")
        End Sub
    End Class
End Namespace

Namespace GarviLin.Catalogue
    ''' <summary>Danh mục thành phần môn: the rows of svThanhPhanMon.</summary>
    Partial Public Class frmDMThanhPhanMon
        Inherits frmDanhMuc

        Public Sub New()
            MyBase.New("svThanhPhanMon", "ID_thanh_phan", "Danh mục thành phần môn")
            ' The window shows only the svThanhPhanMon rows whose ID_he is 0.
            ' frmDMThanhPhanMonTheoHe edits the same table without a filter and with ID_he as a
            ' field.
            SetFilter("ID_he", 0)
            AddField("Ky_hieu", "Ký hiệu", "code")
            AddField("Ten_thanh_phan", "Tên thành phần", "name")
            AddField("STT", "Thứ tự", "number")
            AddField("Ty_le", "Tỷ lệ (%)", "number")
        End Sub
    End Class
End Namespace

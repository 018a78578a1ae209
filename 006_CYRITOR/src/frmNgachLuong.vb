''' <summary>Salary scales (menu 4827): the rows of hrNgachLuong.</summary>
Public Class frmNgachLuong
    Inherits GarviLin.Catalogue.frmDanhMuc

    Public Sub New()
        ' The table, its key column and the title go to the base form, and each AddField passes a
        ' column, a caption and a tag.
        MyBase.New("hrNgachLuong", "ID_ngach_luong", "Danh mục ngạch lương")
        AddField("Ma_ngach_luong", "Mã ngạch", "code")
        AddField("Ten_ngach_luong", "Tên ngạch", "name")
        AddField("So_bac_luong", "Số bậc", "number")
        AddField("So_nam_nang_bac", "Số năm nâng bậc", "number")
    End Sub
End Class

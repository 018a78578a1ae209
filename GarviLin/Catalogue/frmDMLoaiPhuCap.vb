Namespace GarviLin.Catalogue
    ''' <summary>Danh mục loại phụ cấp: the rows of hrLoaiPhuCap.</summary>
    Partial Public Class frmDMLoaiPhuCap
        Inherits frmDanhMuc

        Public Sub New()
            MyBase.New("hrLoaiPhuCap", "ID_loai_phu_cap", "Danh mục loại phụ cấp")
            AddField("Ma_phu_cap", "Mã phụ cấp", "code")
            AddField("Ten_phu_cap", "Tên phụ cấp", "name")
        End Sub
    End Class
End Namespace

Namespace GarviLin.Catalogue
    ''' <summary>Danh mục loại bồi dưỡng: the rows of hrLoaiBoiDuong.</summary>
    Partial Public Class frmDMLoaiBoiDuong
        Inherits frmDanhMuc

        Public Sub New()
            MyBase.New("hrLoaiBoiDuong", "ID_loai_boi_duong", "Danh mục loại bồi dưỡng")
            AddField("Loai_boi_duong", "Loại bồi dưỡng", "name")
        End Sub
    End Class
End Namespace

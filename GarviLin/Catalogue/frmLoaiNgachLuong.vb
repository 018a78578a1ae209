Namespace GarviLin.Catalogue
    ''' <summary>Danh mục loại ngạch lương: the rows of hrLoaiNgachLuong.</summary>
    Partial Public Class frmLoaiNgachLuong
        Inherits frmDanhMuc

        Public Sub New()
            MyBase.New("hrLoaiNgachLuong", "ID_loai_ngach_luong", "Danh mục loại ngạch lương")
            AddField("Loai_ngach_luong", "Loại ngạch lương", "name")
        End Sub
    End Class
End Namespace

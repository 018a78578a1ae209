Namespace GarviLin.Catalogue
    ''' <summary>Danh mục loại văn bằng, chứng chỉ: the rows of hrLoaiVanBang.</summary>
    Partial Public Class frmDMLoaiVanBang
        Inherits frmDanhMuc

        Public Sub New()
            MyBase.New("hrLoaiVanBang", "ID_loai_van_bang", "Danh mục loại văn bằng, chứng chỉ")
            AddField("Ten_loai_van_bang", "Loại văn bằng", "name")
            AddField("ID_loai_boi_duong", "Loại bồi dưỡng", "lookup", "hrLoaiBoiDuong,ID_loai_boi_duong,Loai_boi_duong")
            AddField("Thu_tu_loai_van_bang", "Thứ tự", "number")
        End Sub
    End Class
End Namespace

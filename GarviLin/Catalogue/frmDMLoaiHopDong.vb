Namespace GarviLin.Catalogue
    ''' <summary>Danh mục loại hợp đồng: the rows of hrLoaiHopDong.</summary>
    Partial Public Class frmDMLoaiHopDong
        Inherits frmDanhMuc

        Public Sub New()
            MyBase.New("hrLoaiHopDong", "ID_loai_hop_dong", "Danh mục loại hợp đồng")
            AddField("Loai_hop_dong", "Loại hợp đồng", "name")
        End Sub
    End Class
End Namespace

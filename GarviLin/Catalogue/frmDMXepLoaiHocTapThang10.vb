Namespace GarviLin.Catalogue
    ''' <summary>Danh mục xếp loại học tập thang điểm 10: the rows of svXepLoaiHocTapThang10.</summary>
    Partial Public Class frmDMXepLoaiHocTapThang10
        Inherits frmDanhMuc

        Public Sub New()
            MyBase.New("svXepLoaiHocTapThang10", "ID_xep_loai", "Danh mục xếp loại học tập thang điểm 10")
            AddField("Ma_xep_loai", "Mã xếp loại", "code")
            AddField("Xep_loai", "Xếp loại", "name")
            AddField("Tu_diem", "Từ điểm", "number")
            AddField("Den_diem", "Đến điểm", "number")
        End Sub
    End Class
End Namespace

Namespace GarviLin.Catalogue
    ''' <summary>Danh mục xếp loại học tập thang điểm 10: the rows of svXepLoaiHocTap.</summary>
    Partial Public Class frmDMXepLoaiHocTapThang10
        Inherits frmDanhMuc

        Public Sub New()
            MyBase.New("svXepLoaiHocTap", "ID_xep_loai", "Danh mục xếp loại học tập thang điểm 10")
            SetFilter("Thang_diem", 10)
            AddField("Xep_loai", "Xếp loại", "name")
            AddField("Tu_diem", "Từ điểm", "number")
            AddField("Quy_che", "Quy chế", "number")
        End Sub
    End Class
End Namespace

Namespace GarviLin.Catalogue
    ''' <summary>Xếp loại học tập và tốt nghiệp: the rows of svXepLoaiHocTap.</summary>
    Partial Public Class frmDMXepLoaiHocTap
        Inherits frmDanhMuc

        Public Sub New()
            MyBase.New("svXepLoaiHocTap", "ID_xep_loai", "Xếp loại học tập và tốt nghiệp")
            SetFilter("Thang_diem", 4)
            AddField("Xep_loai", "Xếp loại", "name")
            AddField("Tu_diem", "Từ điểm", "number")
            AddField("Quy_che", "Quy chế", "number")
        End Sub
    End Class
End Namespace

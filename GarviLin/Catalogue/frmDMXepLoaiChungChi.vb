Namespace GarviLin.Catalogue
    ''' <summary>Xếp loại chứng chỉ: the rows of svXepLoaiChungChi.</summary>
    Partial Public Class frmDMXepLoaiChungChi
        Inherits frmDanhMuc

        ''' <summary>
        ''' Ma_xep_loai must be filled and unique, Xep_loai must be filled, and both bounds only
        ''' need to parse as numbers before the row is written.
        ''' </summary>
        Public Sub New()
            MyBase.New("svXepLoaiChungChi", "ID_xep_loai_chung_chi", "Xếp loại chứng chỉ")
            AddField("Ma_xep_loai", "Mã xếp loại", "code")
            AddField("Xep_loai", "Xếp loại", "name")
            AddField("Tu_diem", "Từ điểm", "number")
            AddField("Den_diem", "Đến điểm", "number")
        End Sub
    End Class
End Namespace

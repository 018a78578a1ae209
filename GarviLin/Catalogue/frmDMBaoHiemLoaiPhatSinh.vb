Namespace GarviLin.Catalogue
    ''' <summary>Danh mục loại phát sinh bảo hiểm: the rows of hrBaoHiemLoaiPhatSinh.</summary>
    Partial Public Class frmDMBaoHiemLoaiPhatSinh
        Inherits frmDanhMuc

        Public Sub New()
            MyBase.New("hrBaoHiemLoaiPhatSinh", "ID_bao_hiem_loai_phat_sinh", "Danh mục loại phát sinh bảo hiểm")
            AddField("Ten_bao_hiem_loai_phat_sinh", "Loại phát sinh", "name")
        End Sub
    End Class
End Namespace

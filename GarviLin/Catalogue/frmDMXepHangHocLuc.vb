Namespace GarviLin.Catalogue
    ''' <summary>Danh mục xếp hạng học lực: the rows of svXepHangHocLuc.</summary>
    Partial Public Class frmDMXepHangHocLuc
        Inherits frmDanhMuc

        ''' <summary>
        ''' Four fields make two rows of boxes: for the last field n = 3, so the buttons go to y =
        ''' 10 + (5 \ 2) * 30 = 70 and the panel is 110 high.
        ''' </summary>
        Public Sub New()
            MyBase.New("svXepHangHocLuc", "ID_xep_hang", "Danh mục xếp hạng học lực")
            AddField("Ma_xep_hang", "Mã xếp hạng", "code")
            AddField("Xep_hang", "Xếp hạng", "name")
            AddField("Tu_diem", "Từ điểm", "number")
            AddField("Den_diem", "Đến điểm", "number")
        End Sub
    End Class
End Namespace

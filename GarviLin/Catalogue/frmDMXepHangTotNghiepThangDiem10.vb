Namespace GarviLin.Catalogue
    ''' <summary>Xếp hạng tốt nghiệp đại học theo thang điểm 10: the rows of svXepHangTotNghiepThang10.</summary>
    Partial Public Class frmDMXepHangTotNghiepThangDiem10
        Inherits frmDanhMuc

        Public Sub New()
            MyBase.New("svXepHangTotNghiepThang10", "ID_xep_hang", "Xếp hạng tốt nghiệp đại học theo thang điểm 10")
            AddField("Ma_xep_hang", "Mã xếp hạng", "code")
            AddField("Xep_hang", "Xếp hạng", "name")
            AddField("Tu_diem", "Từ điểm", "number")
            AddField("Den_diem", "Đến điểm", "number")
        End Sub
    End Class
End Namespace

Namespace GarviLin.Catalogue
    ''' <summary>Xếp hạng tốt nghiệp đại học: the rows of svXepHangTotNghiep.</summary>
    Partial Public Class frmDMXepHangTotNghiep
        Inherits frmDanhMuc

        ''' <summary>
        ''' Tu_diem and Den_diem are checked with Double.TryParse under the current culture, so its
        ''' decimal separator decides whether a value such as 3.6 is accepted.
        ''' </summary>
        Public Sub New()
            MyBase.New("svXepHangTotNghiep", "ID_xep_hang", "Xếp hạng tốt nghiệp đại học")
            AddField("Ma_xep_hang", "Mã xếp hạng", "code")
            AddField("Xep_hang", "Xếp hạng", "name")
            AddField("Tu_diem", "Từ điểm", "number")
            AddField("Den_diem", "Đến điểm", "number")
        End Sub
    End Class
End Namespace

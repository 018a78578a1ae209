Namespace GarviLin.Catalogue
    ''' <summary>Thang điểm quy đổi: the rows of svDiemQuyDoi.</summary>
    Partial Public Class frmDMDiemQuyDoi
        Inherits frmDanhMuc

        Public Sub New()
            MyBase.New("svDiemQuyDoi", "ID_quy_doi", "Thang điểm quy đổi")
            ' Diem_chu is a name field, so it must be filled but is not checked for repeats; the
            ' next four fields only need to parse as numbers.
            AddField("Diem_chu", "Điểm chữ", "name")
            AddField("Tu_diem", "Từ điểm", "number")
            AddField("Den_diem", "Đến điểm", "number")
            AddField("Diem_so", "Điểm thang 4", "number")
            AddField("Quy_che", "Quy chế", "number")
        End Sub
    End Class
End Namespace

Namespace GarviLin.Catalogue
    ''' <summary>Danh mục xếp hạng năm đào tạo: the rows of svXepHangNamDaoTao.</summary>
    Partial Public Class frmDMXepHangNamDaoTao
        Inherits frmDanhMuc

        Public Sub New()
            MyBase.New("svXepHangNamDaoTao", "ID_xep_hang", "Danh mục xếp hạng năm đào tạo")
            AddField("Nam_thu", "Năm thứ", "code")
            AddField("Xep_hang", "Xếp hạng", "name")
            AddField("Tu_tin_chi", "Từ tín chỉ", "number")
            AddField("Den_tin_chi", "Đến tín chỉ", "number")
        End Sub
    End Class
End Namespace

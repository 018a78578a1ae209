Namespace GarviLin.Catalogue
    ''' <summary>Khối kiến thức chương trình đào tạo: the rows of svChuongTrinhDaoTaoKienThuc.</summary>
    Partial Public Class frmDMChuongTrinhDTKienThuc
        Inherits frmDanhMuc

        Public Sub New()
            MyBase.New("svChuongTrinhDaoTaoKienThuc", "ID_kien_thuc", "Khối kiến thức chương trình đào tạo")
            AddField("Ma_kien_thuc", "Mã kiến thức", "code")
            AddField("Ten_kien_thuc", "Tên kiến thức", "name")
        End Sub
    End Class
End Namespace

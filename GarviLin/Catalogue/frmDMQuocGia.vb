Namespace GarviLin.Catalogue
    ''' <summary>Danh mục quốc gia: the rows of hrQuocGia.</summary>
    Partial Public Class frmDMQuocGia
        Inherits frmDanhMuc

        Public Sub New()
            MyBase.New("hrQuocGia", "ID_quoc_gia", "Danh mục quốc gia")
            AddField("Ma_quoc_gia", "Mã quốc gia", "code")
            AddField("Ten_quoc_gia", "Tên quốc gia", "name")
        End Sub
    End Class
End Namespace

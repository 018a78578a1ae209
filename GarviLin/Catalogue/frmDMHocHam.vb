Namespace GarviLin.Catalogue
    ''' <summary>Danh mục học hàm: the rows of hrHocHam.</summary>
    Partial Public Class frmDMHocHam
        Inherits frmDanhMuc

        Public Sub New()
            MyBase.New("hrHocHam", "ID_hoc_ham", "Danh mục học hàm")
            AddField("Ma_hoc_ham", "Mã học hàm", "code")
            AddField("Ten_hoc_ham", "Tên học hàm", "name")
        End Sub
    End Class
End Namespace

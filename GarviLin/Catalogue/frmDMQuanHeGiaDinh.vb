Namespace GarviLin.Catalogue
    ''' <summary>Danh mục quan hệ gia đình: the rows of hrQuanHe.</summary>
    Partial Public Class frmDMQuanHeGiaDinh
        Inherits frmDanhMuc

        Public Sub New()
            MyBase.New("hrQuanHe", "ID_quan_he", "Danh mục quan hệ gia đình")
            AddField("Quan_he", "Quan hệ", "name")
        End Sub
    End Class
End Namespace

Namespace GarviLin.Catalogue
    ''' <summary>Danh mục hệ đào tạo: the rows of svHe.</summary>
    Partial Public Class frmDMHeDaoTao
        Inherits frmDanhMuc

        Public Sub New()
            MyBase.New("svHe", "ID_he", "Danh mục hệ đào tạo")
            AddField("Ma_he", "Mã hệ", "code")
            AddField("Ten_he", "Tên hệ", "name")
            AddField("Quy_che", "Quy chế", "number")
        End Sub
    End Class
End Namespace

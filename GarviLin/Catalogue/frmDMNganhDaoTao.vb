Namespace GarviLin.Catalogue
    ''' <summary>Danh mục ngành đào tạo: the rows of svNganh.</summary>
    Partial Public Class frmDMNganhDaoTao
        Inherits frmDanhMuc

        Public Sub New()
            MyBase.New("svNganh", "ID_nganh", "Danh mục ngành đào tạo")
            AddField("Ma_nganh", "Mã ngành", "code")
            AddField("Ten_nganh", "Tên ngành", "name")
        End Sub
    End Class
End Namespace

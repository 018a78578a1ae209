Namespace GarviLin.Catalogue
    ''' <summary>Danh mục học vị: the rows of hrHocVi.</summary>
    Partial Public Class frmDMHocVi
        Inherits frmDanhMuc

        Public Sub New()
            MyBase.New("hrHocVi", "ID_hoc_vi", "Danh mục học vị")
            AddField("Ma_hoc_vi", "Mã học vị", "code")
            AddField("Ten_hoc_vi", "Tên học vị", "name")
        End Sub
    End Class
End Namespace

Namespace GarviLin.Catalogue
    ''' <summary>Danh mục chức danh: the rows of hrChucDanh.</summary>
    Partial Public Class frmDMChucDanh
        Inherits frmDanhMuc

        Public Sub New()
            MyBase.New("hrChucDanh", "ID_chuc_danh", "Danh mục chức danh")
            AddField("Ma_chuc_danh", "Mã chức danh", "code")
            AddField("Ten_chuc_danh", "Tên chức danh", "name")
        End Sub
    End Class
End Namespace

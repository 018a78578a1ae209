Namespace GarviLin.Catalogue
    ''' <summary>Danh mục chức vụ Đảng: the rows of hrChucVuDang.</summary>
    Partial Public Class frmDMChucVuDang
        Inherits frmDanhMuc

        Public Sub New()
            MyBase.New("hrChucVuDang", "ID_chuc_vu_dang", "Danh mục chức vụ Đảng")
            AddField("Ten_chuc_vu_dang", "Chức vụ Đảng", "name")
        End Sub
    End Class
End Namespace

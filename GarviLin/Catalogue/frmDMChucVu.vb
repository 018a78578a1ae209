Namespace GarviLin.Catalogue
    ''' <summary>Danh mục chức vụ: the rows of hrChucVu.</summary>
    Partial Public Class frmDMChucVu
        Inherits frmDanhMuc

        ''' <summary>
        ''' Passes hrChucVu, its key column and the window title to frmDanhMuc, then registers three
        ''' columns in order, each with a label and a kind. He_so_phu_cap_chuc_vu is the only one of
        ''' kind number.
        ''' </summary>
        Public Sub New()
            MyBase.New("hrChucVu", "ID_chuc_vu", "Danh mục chức vụ")
            AddField("Ma_chuc_vu", "Mã chức vụ", "code")
            AddField("Ten_chuc_vu", "Tên chức vụ", "name")
            AddField("He_so_phu_cap_chuc_vu", "Hệ số phụ cấp", "number")
        End Sub
    End Class
End Namespace

Namespace GarviLin.Catalogue
    ''' <summary>Danh mục khoa: the rows of svKhoa.</summary>
    Partial Public Class frmDMKhoa
        Inherits frmDanhMuc

        ''' <summary>
        ''' With two fields there is one row of boxes, so the buttons sit at y = 10 + (3 \ 2) * 30 =
        ''' 40.
        ''' </summary>
        Public Sub New()
            MyBase.New("svKhoa", "ID_khoa", "Danh mục khoa")
            AddField("Ma_khoa", "Mã khoa", "code")
            AddField("Ten_khoa", "Tên khoa", "name")
        End Sub
    End Class
End Namespace

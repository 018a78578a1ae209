Namespace GarviLin.Catalogue
    ''' <summary>Danh mục nơi thực tập: the rows of svNoiThucTap.</summary>
    Partial Public Class frmDMNoiThucTap
        Inherits frmDanhMuc

        Public Sub New()
            MyBase.New("svNoiThucTap", "ID_noi_thuc_tap", "Danh mục nơi thực tập")
            AddField("Noi_thuc_tap", "Nơi thực tập", "name")
            AddField("Dia_chi", "Địa chỉ")
        End Sub
    End Class
End Namespace

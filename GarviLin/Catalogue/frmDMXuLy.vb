Namespace GarviLin.Catalogue
    ''' <summary>Danh mục mức xử lý kỷ luật: the rows of svXuLy.</summary>
    Partial Public Class frmDMXuLy
        Inherits frmDanhMuc

        Public Sub New()
            MyBase.New("svXuLy", "ID_xu_ly", "Danh mục mức xử lý kỷ luật")
            AddField("Muc_xu_ly", "Mức xử lý", "code")
            AddField("Ten_xu_ly", "Hình thức xử lý", "name")
        End Sub
    End Class
End Namespace

Namespace GarviLin.Catalogue
    ''' <summary>Danh mục tỉnh, thành phố: the rows of hrTinh.</summary>
    Partial Public Class frmDMTinh
        Inherits frmDanhMuc

        Public Sub New()
            MyBase.New("hrTinh", "ID_tinh", "Danh mục tỉnh, thành phố")
            AddField("Ma_tinh", "Mã tỉnh", "code")
            AddField("Ten_tinh", "Tên tỉnh", "name")
        End Sub
    End Class
End Namespace

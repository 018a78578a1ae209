Namespace GarviLin.Catalogue
    ''' <summary>Danh mục quận, huyện: the rows of hrHuyen.</summary>
    Partial Public Class frmDMHuyen
        Inherits frmDanhMuc

        Public Sub New()
            MyBase.New("hrHuyen", "ID_huyen", "Danh mục quận, huyện")
            AddField("Ma_huyen", "Mã huyện", "code")
            AddField("Ten_huyen", "Tên huyện", "name")
            ' The province is picked from hrTinh. That list is read once when the window loads, so
            ' a province added elsewhere shows up after reopening.
            AddField("ID_tinh", "Tỉnh, thành phố", "lookup", "hrTinh,ID_tinh,Ten_tinh")
        End Sub
    End Class
End Namespace

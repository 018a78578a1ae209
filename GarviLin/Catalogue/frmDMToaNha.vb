Namespace GarviLin.Catalogue
    ''' <summary>Toà nhà: the rows of svToaNha.</summary>
    Partial Public Class frmDMToaNha
        Inherits frmDanhMuc

        Public Sub New()
            MyBase.New("svToaNha", "ID_nha", "Toà nhà")
            AddField("Ma_nha", "Mã nhà", "code")
            AddField("Ten_nha", "Tên nhà", "name")
            ' The campus is picked from svCoSoDaoTao and stored as ID_co_so; the grid shows
            ' Ten_co_so through the ID_co_so_ten column.
            AddField("ID_co_so", "Cơ sở", "lookup", "svCoSoDaoTao,ID_co_so,Ten_co_so")
        End Sub
    End Class
End Namespace

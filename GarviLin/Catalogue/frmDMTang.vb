Namespace GarviLin.Catalogue
    ''' <summary>Tầng: the rows of svTang.</summary>
    Partial Public Class frmDMTang
        Inherits frmDanhMuc

        Public Sub New()
            MyBase.New("svTang", "ID_tang", "Tầng")
            AddField("Ma_tang", "Mã tầng", "code")
            AddField("Ten_tang", "Tên tầng", "name")
            ' The building comes from svToaNha, the table of frmDMToaNha. The combo is filled only
            ' on Load, so new buildings need a reopen.
            AddField("ID_nha", "Toà nhà", "lookup", "svToaNha,ID_nha,Ten_nha")
        End Sub
    End Class
End Namespace

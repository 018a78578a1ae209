Namespace GarviLin.Catalogue
    ''' <summary>Danh mục dân tộc: the rows of hrDanToc.</summary>
    Partial Public Class frmDMDanToc
        Inherits frmDanhMuc

        Public Sub New()
            MyBase.New("hrDanToc", "ID_dan_toc", "Danh mục dân tộc")
            AddField("Ma_dan_toc", "Mã dân tộc", "code")
            AddField("Ten_dan_toc", "Tên dân tộc", "name")
        End Sub
    End Class
End Namespace

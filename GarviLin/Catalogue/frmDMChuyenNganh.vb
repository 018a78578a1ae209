Namespace GarviLin.Catalogue
    ''' <summary>Danh mục chuyên ngành: the rows of svChuyenNganh.</summary>
    Partial Public Class frmDMChuyenNganh
        Inherits frmDanhMuc

        ''' <summary>
        ''' The last field is a lookup, so its box is a drop-down list filled from svNganh that
        ''' shows Ten_nganh and saves ID_nganh; the grid shows the name.
        ''' </summary>
        Public Sub New()
            MyBase.New("svChuyenNganh", "ID_chuyen_nganh", "Danh mục chuyên ngành")
            AddField("Ma_chuyen_nganh", "Mã chuyên ngành", "code")
            AddField("Chuyen_nganh", "Chuyên ngành", "name")
            AddField("ID_nganh", "Ngành", "lookup", "svNganh,ID_nganh,Ten_nganh")
        End Sub
    End Class
End Namespace

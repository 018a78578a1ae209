Namespace GarviLin.Catalogue
    ''' <summary>Cơ sở đào tạo: the rows of svCoSoDaoTao.</summary>
    Partial Public Class frmDMCoSoDaoTao
        Inherits frmDanhMuc

        Public Sub New()
            MyBase.New("svCoSoDaoTao", "ID_co_so", "Cơ sở đào tạo")
            AddField("Ma_co_so", "Mã cơ sở", "code")
            AddField("Ten_co_so", "Tên cơ sở", "name")
            ' Dia_chi is given no kind, so it is free text that may stay empty; a blank box is
            ' saved as no value.
            AddField("Dia_chi", "Địa chỉ")
        End Sub
    End Class
End Namespace

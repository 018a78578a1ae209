Namespace GarviLin.Catalogue
    ''' <summary>Loại chứng chỉ: the rows of svLoaiChungChi.</summary>
    Partial Public Class frmDMLoaiChungChi
        Inherits frmDanhMuc

        Public Sub New()
            MyBase.New("svLoaiChungChi", "ID_chung_chi", "Loại chứng chỉ")
            ' Ky_hieu is the code field, so before any write CheckExist tests it against the table
            ' together with the current row's ID.
            AddField("Ky_hieu", "Ký hiệu", "code")
            AddField("Loai_chung_chi", "Loại chứng chỉ", "name")
        End Sub
    End Class
End Namespace

Namespace GarviLin.Catalogue
    ''' <summary>Danh mục tôn giáo: the rows of hrTonGiao.</summary>
    Partial Public Class frmDMTonGiao
        Inherits frmDanhMuc

        Public Sub New()
            MyBase.New("hrTonGiao", "ID_ton_giao", "Danh mục tôn giáo")
            AddField("Ma_ton_giao", "Mã tôn giáo", "code")
            AddField("Ton_giao", "Tôn giáo", "name")
        End Sub
    End Class
End Namespace

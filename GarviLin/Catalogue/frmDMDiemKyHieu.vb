Namespace GarviLin.Catalogue
    ''' <summary>Ký hiệu điểm: the rows of svDiemKyHieu.</summary>
    Partial Public Class frmDMDiemKyHieu
        Inherits frmDanhMuc

        Public Sub New()
            MyBase.New("svDiemKyHieu", "ID_ky_hieu", "Ký hiệu điểm")
            ' Ky_hieu is the code field, so it must be filled and unique; Diem must parse as a
            ' number and is stored as a Double.
            AddField("Ky_hieu", "Ký hiệu", "code")
            AddField("Ten_ky_hieu", "Ý nghĩa", "name")
            AddField("Diem", "Điểm", "number")
        End Sub
    End Class
End Namespace

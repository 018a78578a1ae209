Namespace GarviLin.Catalogue
    ''' <summary>Loại phòng: the rows of svLoaiPhong.</summary>
    Partial Public Class frmDMLoaiPhong
        Inherits frmDanhMuc

        Public Sub New()
            ' Ma_loai_phong is the code field, so Ghi refuses it when empty or when CheckExist
            ' finds it already present.
            MyBase.New("svLoaiPhong", "ID_loai_phong", "Loại phòng")
            AddField("Ma_loai_phong", "Mã loại phòng", "code")
            AddField("Loai_phong", "Loại phòng", "name")
        End Sub
    End Class
End Namespace

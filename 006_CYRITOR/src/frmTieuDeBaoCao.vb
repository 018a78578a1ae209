''' <summary>Report headings (menu 4708): ministry, school, signers' titles and names of each unit (svBaoCaoTieuDe).</summary>
Public Class frmTieuDeBaoCao
    Inherits GarviLin.Catalogue.frmDanhMuc

    Public Sub New()
        MyBase.New("svBaoCaoTieuDe", "ID_dv", "Tiêu đề báo cáo")
        AddField("ID_dv", "Đơn vị", "code")
        AddField("Tieu_de_ten_bo", "Tên bộ", "name")
        AddField("Tieu_de_Ten_truong", "Tên trường")
        AddField("Tieu_de_chuc_danh1", "Chức danh 1")
        AddField("Tieu_de_nguoi_ky1", "Người ký 1")
        AddField("Tieu_de_chuc_danh2", "Chức danh 2")
        AddField("Tieu_de_nguoi_ky2", "Người ký 2")
        AddField("Tieu_de_noi_ky", "Nơi ký")
    End Sub
End Class

''' <summary>Working stays abroad (menu 4210) of the staff member picked.</summary>
Public Class frmQuanlyCongtacNuocNgoai
    Inherits frmQuanLyTheoCanBo

    Public Sub New()
        Dim ctlQuaTrinhCongTacNuocNgoai As New QuaTrinhCongTacNuocNgoai
        AddTab("Công tác nước ngoài", ctlQuaTrinhCongTacNuocNgoai, AddressOf ctlQuaTrinhCongTacNuocNgoai.Load_CongTacNuocNgoai)
        Me.Name = "frmQuanlyCongtacNuocNgoai"
        Me.Text = "Công tác nước ngoài"
    End Sub
End Class

''' <summary>Disciplinary measures (menu 4212) of the staff member picked.</summary>
Public Class frmQuanlyKyluat
    Inherits frmQuanLyTheoCanBo

    Public Sub New()
        Dim ctlQuaTrinhKyLuat As New QuaTrinhKyLuat
        AddTab("Kỷ luật", ctlQuaTrinhKyLuat, AddressOf ctlQuaTrinhKyLuat.Load_QuaTrinhKyLuat)
        Me.Name = "frmQuanlyKyluat"
        Me.Text = "Kỷ luật"
    End Sub
End Class

''' <summary>
''' Class that attaches a handler to the Click event of cmdAdd_sinh_vien.
''' </summary>
Public Class frmToChucThiThemSinhVienKhac

    Private Sub cmdAdd_sinh_vien_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd_sinh_vien.Click

    End Sub
End Class

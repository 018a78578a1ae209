''' <summary>
''' Load_dulieu refreshes this class by calling each of three members' own load methods in turn.
''' </summary>
Public Class BangDieuKhienMain

    Public Sub Load_dulieu()
        Me.BangDieuKhien2_SapSinhNhat.Load_dulieu_SapSinhNhat()
        Me.BangDieuKhien2_SapLenLuong.Load_dulieu_SapLenLuong()
        Me.BangDieuKhien2_SapVeHuu.Load_dulieu_SapVeHuu()
    End Sub
End Class

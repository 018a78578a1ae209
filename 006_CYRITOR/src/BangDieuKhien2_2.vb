' Fills the staff grid with salary-list rows whose next salary review date is no later than 30
' days after the server's current date, sorted by that date, and shows any error in a message box.
Imports GarviLin.BLL.Business
Imports GarviLin.Entity
Imports System.Data
Public Class BangDieuKhien2_2

#Region "Dashboard's program"

#Region "Load danh sách sắp lên lương - Dashboard2"
    Sub Load_dulieu_SapLenLuong()
        Try
            SetUpDataGridView(grdViewDanhSachCanBo)
            Dim objDMBLL As New DanhMuc_BLL
            Dim ngay_hien_tai As Date = objDMBLL.GetDateServer()
            ngay_hien_tai = objDMBLL.GetDateServer()
            Dim sots As Integer = 0
            sots = 30
            Dim objXetLenLuong As New XetLenLuong_BLL
            Dim objLuong As New Luong_BLL
            Dim dt As DataTable = objLuong.Load_Luong_List(gobjUser.ID_phong_ban_access_list)
            Dim i As Integer
            ' Walks backward so deleting a row never shifts an index the loop has not reached yet.
            For i = dt.Rows.Count - 1 To 0 Step -1
                Dim trongngay As Date = ngay_hien_tai.AddDays(sots)
                ' Removes rows with no review date or one past the cutoff, and keeps earlier
                ' dates, overdue ones included. E.g. server date 1 March gives cutoff 31 March: 5
                ' April is dropped, 10 February is kept.
                If IsDBNull(dt.Rows(i).Item("Ngay_xet_luong_lan_sau")) OrElse trongngay < dt.Rows(i).Item("Ngay_xet_luong_lan_sau") Then
                    dt.Rows(i).Delete()
                End If
            Next
            Dim dataSource As DataTable = dt
            dataSource.AcceptChanges()
            dataSource.DefaultView.Sort = "Ngay_xet_luong_lan_sau"
            grdViewDanhSachCanBo.DataSource = dataSource.DefaultView
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub


#End Region

#End Region
End Class

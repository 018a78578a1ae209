Partial Public Class frmQuanLyLuongThang

    ''' <summary>
    ''' Control reaches Seach only after Loader is set, and that happens last. If any earlier step
    ''' throws, the message is shown and searching stays off.
    ''' </summary>
    Private Sub frmQuanLyLuongThang_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            For i As Integer = 1 To 12
                cmbThang.Items.Add(i.ToString)
            Next
            cmbThang.Text = Today.Month.ToString
            Add_Nam(cmbNam)
            FormatGridView(New TimKiemNangCao_BLL, "103", grdDanhSachChuaXet)
            FormatGridView(New TimKiemNangCao_BLL, "103", grdDanhSachLuongDaXet)
            ' The department filter starts empty. A search started before Loader is set returns at
            ' once, so the empty list is not used until loading ends.
            mID_phong_ban_list = ""
            DonViPhongBan.Load_DonViPhongBan()
            TruongHienThi.Load_Truong_HienThi(103, "103")
            SetQuyenTruyCap(cmdSave, Nothing, Nothing, Nothing)
            Loader = True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Fills both tabs for the departments ticked and the month chosen: the pay computed for the
    ''' staff not yet paid this month, and the pay already stored; the name typed filters both.
    ''' </summary>
    Private Sub Seach()
        ' Without this guard, events raised while the form loads would query before the combos and
        ' grids are ready.
        If Not Loader Then Exit Sub
        Dim dvChuaXet As DataView = Tinh_luong_thang_moi().DefaultView
        Dim dvDaXet As DataView = Load_danh_sach_luong_da_xet().DefaultView
        If txtHo_ten.Text.Trim <> "" Then
            ' Doubled quotes keep the filter valid, for example O'Neil becomes Ho_ten LIKE
            ' '%O''Neil%'.
            Dim loc As String = "Ho_ten LIKE '%" & txtHo_ten.Text.Trim.Replace("'", "''") & "%'"
            dvChuaXet.RowFilter = loc
            dvDaXet.RowFilter = loc
        End If
        ' Both grids are bound to DataViews because the save and print handlers cast DataSource to
        ' DataView.
        grdDanhSachChuaXet.DataSource = dvChuaXet
        grdDanhSachLuongDaXet.DataSource = dvDaXet
    End Sub

    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        Try
            Seach()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub DonViPhongBan_Select() Handles DonViPhongBan.TreeNodeDonViPhongBanSelected_
        mID_phong_ban_list = DonViPhongBan.ID_phong_ban_list
        ' Going through the click handler means a failed search shows a message.
        cmdSearch_Click(Nothing, Nothing)
    End Sub

    ''' <summary>The fields chosen (group 103) become the columns of both lists.</summary>
    Private Sub TruongHienThi_Select() Handles TruongHienThi.TreeNodeTruongHienThiSelected_
        Try
            FormatGridView(New TimKiemNangCao_BLL, "103", grdDanhSachChuaXet)
            FormatGridView(New TimKiemNangCao_BLL, "103", grdDanhSachLuongDaXet)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        ' This runs after the catch, so the lists reload even when formatting failed.
        cmdSearch_Click(Nothing, Nothing)
    End Sub
End Class

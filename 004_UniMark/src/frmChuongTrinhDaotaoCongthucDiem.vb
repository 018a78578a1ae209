''' <summary>
''' A Windows form for assigning a score formula to course entries of training programmes, or for
''' clearing it. On load it fills four lookup combo boxes and the formula grid. Choosing an
''' education system reloads the course grid for that system. Every other filter control only
''' rebuilds the row filter on that grid's DataView. Save writes the ID of the current formula row
''' onto each visible course row ticked in the "Chon" column, and delete writes 0 instead. Both then
''' call the system handler directly, so the grid is reloaded and refiltered.
''' </summary>
Public Class frmChuongTrinhDaotaoCongthucDiem
#Region " Khai bao bien cuc bo "
    Private clsLop As New GarviLin.BLL.Business.Lop_BLL(gobjUser.dsID_lop_sql)
    ''' <summary>
    ''' Created here with 0. The Load handler fills the formula grid from this instance.
    ''' Load_HocPhan_CTDT_CongThuc later replaces it with one built for the selected system.
    ''' </summary>
    Private clsDiemCore As New GarviLin.MarkCore.Business.DiemCongThuc_BLL(0)
    ''' <summary>
    ''' Set to True only after the Load handler has filled the combos and the formula grid.
    ''' </summary>
    Private Loader As Boolean = False
#End Region

#Region " Khai bao ham hien thi du lieu "

#Region " Load Form "
    Private Sub LoadComboBox()
        Try
            Dim objDanhMuc_BLL As New GarviLin.BLL.Business.DanhMuc_BLL
            ' dt is reassigned for each lookup, and the sort is set on each new table's
            ' DefaultView before it is bound.
            Dim dt As New DataTable
            ' Hệ
            dt = clsLop.He_dao_tao()
            dt.DefaultView.Sort = "Ten_he"
            FillCombo(cmbID_he, dt.DefaultView)
            ' Khoa
            dt = clsLop.Khoa()
            dt.DefaultView.Sort = "Ten_khoa"
            FillCombo(cmbID_khoa, dt.DefaultView)
            ' Khóa học
            dt = clsLop.Khoa_hoc()
            ' Sorted descending, so the most recent academic year comes first.
            dt.DefaultView.Sort = "Khoa_hoc DESC"
            FillCombo(cmbKhoa_hoc, dt.DefaultView)
            ' Chuyên ngành
            dt = clsLop.Chuyen_nganh_dao_tao()
            dt.DefaultView.Sort = "Ten_chuyen_nganh"
            FillCombo(cmbID_chuyen_nganh, dt.DefaultView)
        Catch ex As Exception
            ' A failure part-way leaves the earlier combos filled and the rest empty, and reports
            ' the message instead of throwing.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region

#Region " Load CTDT Chi tiet "
    Private Sub Load_HocPhan_CTDT_CongThuc()
        ' A system value of zero or less clears the course grid instead of loading it.
        If cmbID_he.SelectedValue > 0 Then
            ' Rebuilt for the chosen system, so the update calls made by save and delete go
            ' through an instance tied to that system.
            clsDiemCore = New GarviLin.MarkCore.Business.DiemCongThuc_BLL(CInt(cmbID_he.SelectedValue))
            grdViewCTDTChiTiet.DataSource = clsDiemCore.Load_HocPhan_CTDT_CongThuc
        Else
            grdViewCTDTChiTiet.DataSource = Nothing
        End If
    End Sub
#End Region


#Region " Fillter CTDT Chi tiet "
    Private Sub Fillter_HocPhan_CTDT_CongThuc()
        ' Nothing is filtered before a system has been loaded. The cast expects the grid to be
        ' bound to a DataView.
        If grdViewCTDTChiTiet.DataSource IsNot Nothing Then
            Dim dtv As DataView = CType(grdViewCTDTChiTiet.DataSource, DataView)
            ' The "1=1" seed lets every condition be appended as " AND ...". For example, system 3
            ' and faculty 5 give "1=1 AND ID_he=3 AND ID_khoa=5".
            Dim RowFilter As String = "1=1"
            If cmbID_he.SelectedValue > 0 Then RowFilter = RowFilter & " AND ID_he=" & cmbID_he.SelectedValue.ToString
            If cmbID_khoa.SelectedValue > 0 Then RowFilter = RowFilter & " AND ID_khoa=" & cmbID_khoa.SelectedValue.ToString
            If cmbKhoa_hoc.SelectedValue > 0 Then RowFilter = RowFilter & " AND Khoa_hoc=" & cmbKhoa_hoc.SelectedValue.ToString
            If cmbID_chuyen_nganh.SelectedValue > 0 Then RowFilter = RowFilter & " AND ID_chuyen_nganh=" & cmbID_chuyen_nganh.SelectedValue.ToString
            If cmbSo_CTDT.SelectedValue > 0 Then RowFilter = RowFilter & " AND So=" & cmbSo_CTDT.SelectedValue.ToString
            ' Single quotes are doubled so the typed text stays inside the filter's string
            ' literal. A row matches on its exact symbol or on a name containing the text.
            If txtKy_hieu.Text <> "" Then RowFilter = RowFilter & " AND (Ky_hieu='" & Replace(txtKy_hieu.Text, "'", "''") & "' OR Ten_mon LIKE '%" & Replace(txtKy_hieu.Text, "'", "''") & "%')"
            ' Credit text that is not numeric adds no condition.
            If txtSo_hoc_trinh.Text <> "" AndAlso IsNumeric(txtSo_hoc_trinh.Text) Then
                RowFilter = RowFilter & " AND So_hoc_trinh=" & txtSo_hoc_trinh.Text
            End If
            ' The index is shifted down by one, so the first display option becomes -1, matches no
            ' case and adds no condition. Option 1 keeps rows that are neither practical nor
            ' mixed, 2 keeps practical rows, 3 keeps mixed rows, 4 keeps rows with a formula and 5
            ' keeps rows without one.
            Select Case cmbHien_thi.SelectedIndex - 1
                Case 0
                    RowFilter = RowFilter & " AND Mon_thuc_hanh=0 AND Mon_ly_thuyet_thuc_hanh=0"
                Case 1
                    RowFilter = RowFilter & " AND Mon_thuc_hanh=1"
                Case 2
                    RowFilter = RowFilter & " AND Mon_ly_thuyet_thuc_hanh=1"
                Case 3
                    RowFilter = RowFilter & " AND ID_cong_thuc>0"
                Case 4
                    RowFilter = RowFilter & " AND ID_cong_thuc=0"
            End Select
            ' Setting RowFilter immediately changes which rows the bound grid shows.
            dtv.RowFilter = RowFilter
        End If
    End Sub
#End Region

    Private Sub frmChuongTrinhDaotaoCongthucDiem_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetUpDataGridView(grdViewCTDTChiTiet)
        SetUpDataGridView(grdCong_thuc_diem)

        LoadComboBox()
        grdCong_thuc_diem.DataSource = clsDiemCore.Load_DiemCongThuc
        Loader = True
    End Sub


#End Region

    Private Sub frmChuongTrinhDaotaoCongthucDiem_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim rec As New Rectangle(0, 0, Me.Width, Me.Height)
        Dim b As Brush
        ' A 90-degree gradient spans the whole form between the two global colours. The brush is
        ' disposed once the fill is drawn.
        b = New System.Drawing.Drawing2D.LinearGradientBrush(rec, gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(b, 0, 0, Me.Width, Me.Height)
        b.Dispose()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            ' If no course data is loaded, dtv is Nothing and reading dtv.Count throws. The Catch
            ' below turns that into a message.
            Dim dtv As DataView = grdViewCTDTChiTiet.DataSource

            If grdCong_thuc_diem.DataSource IsNot Nothing AndAlso grdCong_thuc_diem.CurrentCell IsNot Nothing AndAlso grdCong_thuc_diem.CurrentCell.RowIndex >= 0 Then
                Dim dtvCongThuc As DataView = grdCong_thuc_diem.DataSource
                ' The formula ID is read from the formula view at the grid's current row index.
                Dim CongthucId As Integer = dtvCongThuc(grdCong_thuc_diem.CurrentCell.RowIndex)("ID_cong_thuc")
                For i As Integer = 0 To dtv.Count - 1
                    ' Only ticked rows that are visible through the current filter are updated,
                    ' each one keyed by its subject ID and its programme ID.
                    If dtv(i)("Chon") Then
                        clsDiemCore.Update_DiemCongThuc_HocPhan_CTDT(dtv(i)("ID_mon"), dtv(i)("ID_dt"), CongthucId)
                    End If
                Next
                ' Reloads the course grid and reapplies the active filter, so the new formula IDs
                ' show.
                cmbID_he_SelectedIndexChanged(Nothing, Nothing)
                Thongbao("Đã cập nhật công thức thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Thongbao("Bạn phải chọn công thức hoặc thêm công thức để gán !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdAdd_cong_thuc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd_cong_thuc.Click
        If cmbID_he.SelectedValue > 0 Then
            Dim c As New frmCongThucTinhDiemTBCHPAdd
            c.ShowDialog(cmbID_he.SelectedValue)
            c.Dispose()
            ' Rebinding after the dialog closes lets a newly added formula appear in the list.
            grdCong_thuc_diem.DataSource = clsDiemCore.Load_DiemCongThuc
        Else
            Thongbao("Bạn phải chọn hệ đào tạo !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End If
    End Sub

    Private Sub cmdDelete_cong_thuc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete_cong_thuc.Click
        Try
            ' Only a Yes answer clears anything.
            If Thongbao("Chắc chắn bạn muốn xóa công thức của những học phần này không?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then

                Dim dtv As DataView = grdViewCTDTChiTiet.DataSource
                For i As Integer = 0 To dtv.Count - 1
                    If dtv(i)("Chon") Then
                        ' Writing 0 marks the entry as having no formula, which is the value the
                        ' "ID_cong_thuc=0" display filter selects.
                        clsDiemCore.Update_DiemCongThuc_HocPhan_CTDT(dtv(i)("ID_mon"), dtv(i)("ID_dt"), 0)
                    End If
                Next
                cmbID_he_SelectedIndexChanged(Nothing, Nothing)
                Thongbao("Đã xóa công thức thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmbID_he_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbID_he.SelectedIndexChanged
        Try
            Load_HocPhan_CTDT_CongThuc()
            Fillter_HocPhan_CTDT_CongThuc()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' A single handler serves all filter inputs except the system combo. It only refilters the
    ''' rows already loaded and never reloads them.
    ''' </summary>
    Private Sub cmbKhoa_hoc_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbKhoa_hoc.SelectedIndexChanged, _
       cmbID_chuyen_nganh.SelectedIndexChanged, txtKy_hieu.TextChanged, txtSo_hoc_trinh.TextChanged, _
        cmbID_khoa.SelectedIndexChanged, cmbHien_thi.SelectedIndexChanged
        Try
            Fillter_HocPhan_CTDT_CongThuc()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    Private Sub chkCheck_all_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCheck_all.CheckedChanged
        Try
            Dim dtv As DataView = grdViewCTDTChiTiet.DataSource
            For i As Integer = 0 To dtv.Count - 1
                ' Only rows visible through the current filter are ticked or unticked. With no
                ' data loaded, dtv is Nothing and the resulting error is reported by the Catch.
                dtv(i)("Chon") = chkCheck_all.Checked
            Next
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub
End Class

' Sets up and drives a graduation-review form: loading it, searching and filtering students, and
' running the review. On load it prepares five grids and the combos, sets access on the action
' buttons, and shows one of two selector controls depending on gNganh_xet_tot_nghiep. That same
' global decides which selector feeds the search, the review check and the log text. A search
' replaces clsDiemCore and fills the grids. The text box and province combo then filter four of
' the grids' DataViews in memory, guarded by the shared flag field.
Imports System.Linq
Imports C1.C1Excel
Imports C1.Win.C1FlexGrid
Imports GarviLin.MarkCore.Business
Imports GarviLin.MarkCore.Business.Entity
Imports GarviLin.BLL
Imports GarviLin.Entity
Imports TACatalogueMaster = GarviLin.Catalogue.CatalogueMaster
Partial Public Class frmXetTotNghiep
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Steps run in this order so that flag becomes True only at the end. Filter and search events
    ''' raised while the combos are filled and their indexes set to 0 therefore do nothing.
    ''' </summary>
    Private Sub frmXetTotNghiep_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ThamSoHeThong()
        Call SetUpDataGridView(grdViewTotNghiep)
        Call SetUpDataGridView(grdViewChuaTotNghiep)
        Call SetUpDataGridView(grdViewTotNghiepCapPhat)
        Call SetUpDataGridView(grdViewTotNghiepInBang)
        Call SetUpDataGridView(grdViewTraGiayTo)
        LoadCombo()
        cmbLan_thu.SelectedIndex = 0
        cmbMauPhoi.SelectedIndex = 0
        cmbOrder.SelectedIndex = 0
        SetQuyenTruyCap(Nothing, cmdXet_tot_nghiep, cmbCapNhatThongTinVB, Nothing)
        SetQuyenTruyCap(Nothing, cmdXulyKetQua, cmdMoKhoaDuLieu, Nothing)
        ' A value of 1 uses the class-based selector HeKhoaKhoaLop1; any other value uses
        ' HeKhoaKhoaNganh21. Only the visible control is loaded here.
        If gNganh_xet_tot_nghiep = 1 Then
            HeKhoaKhoaNganh21.Visible = False
            HeKhoaKhoaLop1.Visible = True
            HeKhoaKhoaLop1.Load_HeKhoaKhoa()
        Else
            HeKhoaKhoaNganh21.Visible = True
            HeKhoaKhoaLop1.Visible = False
            HeKhoaKhoaNganh21.Load_HeKhoaKhoa()
        End If
        TuyBienTheoDonViSudung()
        gFunctionID = 357
        Call ThietLapHienThiBaoCao(cmdPrint1, cmdPrint2)
        flag = True
    End Sub

    ''' <summary>
    ''' Fills the form with a vertical gradient (angle 90) from gBgColor1 to gBgColor2 on every
    ''' repaint. The brush is disposed each time, since a new one is made per paint.
    ''' </summary>
    Private Sub frmXetTotNghiep_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim myRect As New Rectangle(0, 0, Me.Width, Me.Height)
        Dim myBrush As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(myRect, gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(myBrush, 0, 0, Me.Width, Me.Height)
        myBrush.Dispose()
    End Sub

    ''' <summary>
    ''' Delete is handed to HandleCombo_Delkey. F5 shows the elapsed-time totals held by the current
    ''' clsDiemCore, split into database query and business processing seconds.
    ''' </summary>
    Private Sub frmXetTotNghiep_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then HandleCombo_Delkey(Me)
        If e.KeyCode = Keys.F5 Then
            Dim SecondExec, SecondExec_Database, SecondExec_Process As Double
            SecondExec = clsDiemCore.TotalSeconds
            SecondExec_Database = clsDiemCore.TotalSeconds_Database
            SecondExec_Process = clsDiemCore.TotalSeconds_Process
            Thongbao("Tổng thời gian xử lý là: " & SecondExec.ToString & " giây - Trong đó Truy vấn dữ liệu: " & SecondExec_Database.ToString & " giây; Xử lý nghiệp vụ: " & SecondExec_Process.ToString & " giây", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End If
    End Sub

    ''' <summary>
    ''' Handles both the search text and the province combo. Filters are built on "1=1" so each
    ''' condition can be appended with " AND ". Single quotes are doubled so input such as O'Neil
    ''' stays a valid RowFilter literal. For example, text An gives "1=1 AND (Ma_sv='An' Or Ho_ten
    ''' Like '%An%')", which is an exact code match or a name substring.
    ''' </summary>
    Private Sub txtMa_ho_ten_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMa_ho_ten.TextChanged, cmbID_tinh_dau_thau.SelectedIndexChanged
        Try
            ' Does nothing until the form has loaded and a search has bound grdViewTotNghiep.
            If flag AndAlso grdViewTotNghiep.DataSource IsNot Nothing Then
                Dim dvDiem, dvChuaTotNghiep, dvCapPhat, dvInBang As DataView
                dvDiem = grdViewTotNghiep.DataSource
                dvChuaTotNghiep = grdViewChuaTotNghiep.DataSource
                dvCapPhat = grdViewTotNghiepCapPhat.DataSource
                dvInBang = grdViewTotNghiepInBang.DataSource
                Dim vFilter1, vFilter2 As String
                vFilter1 = "1=1" : vFilter2 = "1=1"
                If txtMa_ho_ten.Text <> "" Then
                    vFilter1 += " AND (Ma_sv='" & txtMa_ho_ten.Text.Replace("'", "''") & "' Or Ho_ten Like '%" & txtMa_ho_ten.Text.Replace("'", "''") & "%')"
                End If

                If (cmbID_tinh_dau_thau.SelectedValue IsNot Nothing) Then
                    vFilter2 &= " AND ID_tinh_dau_thau='" & cmbID_tinh_dau_thau.SelectedValue.ToString & "'"
                End If

                ' The not-graduated view gets only the name/code filter; the other three views
                ' also get the province condition.
                dvDiem.RowFilter = vFilter1 & " AND " & vFilter2
                dvChuaTotNghiep.RowFilter = vFilter1
                dvCapPhat.RowFilter = vFilter1 & " AND " & vFilter2
                dvInBang.RowFilter = vFilter1 & " AND " & vFilter2

                ' The labels show the filtered row counts, not the totals. KhoaDuLieu(False) is
                ' then called on every filter change.
                labSo_sv.Text = dvDiem.Count
                lblSV_CTN.Text = dvChuaTotNghiep.Count
                lblSo_sv_cap_phat.Text = dvCapPhat.Count
                labSo_sv_in_bang.Text = dvInBang.Count
                KhoaDuLieu(False)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Index 0 sorts by Ma_sv and any other index sorts by Ten. Only the graduated grid's view is
    ''' re-sorted, and only once a search has bound it.
    ''' </summary>
    Private Sub cmbOrder_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbOrder.SelectedIndexChanged
        Try
            Dim dv As DataView = grdViewTotNghiep.DataSource
            If dv Is Nothing Then Exit Sub
            If cmbOrder.SelectedIndex = 0 Then
                dv.Sort = "Ma_sv"
            Else
                dv.Sort = "Ten"
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdSeach_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSeach.Click
        Try
            ' A course must be chosen in at least one selector; Or checks both controls, so a
            ' leftover value in the hidden one also passes.
            If HeKhoaKhoaLop1.Khoa_hoc > 0 Or HeKhoaKhoaNganh21.Khoa_hoc > 0 Then
                If flag Then
                    Me.Cursor = Cursors.WaitCursor
                    ' Each search builds a fresh DiemHocVu from the active selector's ID_he and
                    ' the logged-in user name. LoadDanhSachXetTotNghiep then runs with that
                    ' instance.
                    If gNganh_xet_tot_nghiep = 1 Then
                        clsDiemCore = New GarviLin.MarkCore.Business.DiemHocVu(HeKhoaKhoaLop1.ID_he, gobjUser.UserName)
                    Else
                        clsDiemCore = New GarviLin.MarkCore.Business.DiemHocVu(HeKhoaKhoaNganh21.ID_he, gobjUser.UserName)
                    End If

                    Call LoadDanhSachXetTotNghiep()

                    Me.Cursor = Cursors.Default
                End If
            Else
                Thongbao("Bạn phải chọn khóa học !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdXet_tot_nghiep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdXet_tot_nghiep.Click
        Dim strNoi_dung As String
        Try
            ' Both the year and round combos must have text. In addition, one selector must have
            ' system, faculty and course all above zero before the review runs.
            If cmbNam_hoc.Text.Trim <> "" And cmbLan_thu.Text.Trim <> "" Then
                If (HeKhoaKhoaLop1.ID_he > 0 And HeKhoaKhoaLop1.ID_khoa > 0 And HeKhoaKhoaLop1.Khoa_hoc > 0) Or (HeKhoaKhoaNganh21.ID_he > 0 And HeKhoaKhoaNganh21.ID_khoa > 0 And HeKhoaKhoaNganh21.Khoa_hoc > 0) Then
                    Me.Cursor = Cursors.WaitCursor
                    XetTotNghiepRaTruong()
                    Me.Cursor = Cursors.Default
                    ' The log text names stream 1 or 2 with the round, year and the selector's
                    ' title. It is saved as an insert event only after XetTotNghiepRaTruong
                    ' returns without throwing.
                    If gNganh_xet_tot_nghiep = 1 Then
                        strNoi_dung = "Xét tốt nghiệp ngành 1 đợt xét " & cmbLan_thu.Text & " năm học " & cmbNam_hoc.Text & " " & HeKhoaKhoaLop1.Tieu_de
                    Else
                        strNoi_dung = "Xét tốt nghiệp ngành 2 đợt xét " & cmbLan_thu.Text & " năm học " & cmbNam_hoc.Text & " " & HeKhoaKhoaNganh21.Tieu_de
                    End If
                    Call SaveLog(LoaiSuKien.Them, strNoi_dung)
                    Thongbao("Đã xét tốt nghiệp thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Else
                    Thongbao("Bạn phải chọn hệ, khoa và khóa học để xét !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            Else
                Thongbao("Bạn phải chọn Năm học và Lần xét khi xét tốt nghiệp !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class

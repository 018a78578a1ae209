' A form that adds a new record or edits an existing one, chosen by the constructor used. On load
' it fills the year list, and when editing it reads the record for mID_hoi_dong through
' QuanLyDeTaiTotNghiepCaoHoc_BLL, turns the first row into an entity with Converting and copies
' its values into the controls. On save, CheckInputData must pass first; then the control values
' are copied into a new entity and passed to Update or Insert, an event is logged, a message is
' shown and the form closes. The background is repainted as a vertical gradient.
Imports GarviLin.Client
Imports GarviLin.Entity
Imports GarviLin.Entity.Entity
Imports GarviLin.BLL
Imports GarviLin.BLL.Business
Imports System.Data
Public Class frmXetLuanVanHoiDongAdd
    ''' <summary>
    ''' mID_hoi_dong is the key used both to load the record and to update it; mEdit picks Update
    ''' over Insert on save. The parameterless constructor leaves them at 0 and False, so that form
    ''' always inserts.
    ''' </summary>
    Dim mID_hoi_dong As Integer = 0, mEdit As Boolean = False
    Dim mXoa_ky_luat As Integer = 0, mNgay_xoa As Date = Now.Date, mLy_do As String = ""
    Dim mID_lops As String
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' The fields are set here and only read later by Load and Save, so their order relative to
    ''' InitializeComponent does not matter.
    ''' </summary>
    Public Sub New(ByVal ID_hoi_dong As Integer, Optional ByVal Edit As Boolean = False)
        mEdit = Edit
        mID_hoi_dong = ID_hoi_dong
        InitializeComponent()
    End Sub

    Private Sub frmXetLuanVanHoiDongAdd_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The year list is filled before any record value is copied in, so the Text set from
        ' Nam_hoc can match an item that is already in the list.
        Fill_combo()
        If mEdit Then
            Dim objAA As New QuanLyDeTaiTotNghiepCaoHoc_BLL
            Dim tblHoiDongBaoVeLuanVanTotNghiep As DataTable = objAA.Load_HoiDongBaoVeLuanVanTotNghiep(mID_hoi_dong)
            Dim objHoiDongBaoVeLuanVanTotNghiep As New HoiDongBaoVeLuanVanTotNghiep
            ' If no row comes back, the controls keep their designer defaults, but mEdit stays
            ' True, so Save still calls Update for mID_hoi_dong.
            If tblHoiDongBaoVeLuanVanTotNghiep.Rows.Count > 0 Then
                objHoiDongBaoVeLuanVanTotNghiep = Converting(tblHoiDongBaoVeLuanVanTotNghiep.Rows(0))
                cmbNam_hoc.Text = objHoiDongBaoVeLuanVanTotNghiep.Nam_hoc
                txtTen_hoi_dong.Text = objHoiDongBaoVeLuanVanTotNghiep.Ten_hoi_dong
                txtSoQD_hoi_dong.Text = objHoiDongBaoVeLuanVanTotNghiep.SoQD_hoi_dong
                ' Converting leaves NgayQD_hoi_dong at the Date default when the column is empty,
                ' and that default formats as 01/01/0001. In that case the picker is left
                ' unchecked, and Save then leaves the date unset.
                If objHoiDongBaoVeLuanVanTotNghiep.NgayQD_hoi_dong.Date.ToString("dd/MM/yyyy") <> "01/01/0001" Then
                    dtmNgayQD_hoi_dong.Value = objHoiDongBaoVeLuanVanTotNghiep.NgayQD_hoi_dong
                    dtmNgayQD_hoi_dong.Checked = True
                End If
                ' Unlike the decision date, the defense date is always copied and marked checked,
                ' because CheckInputData requires it.
                dtmNgay_bao_ve.Value = objHoiDongBaoVeLuanVanTotNghiep.Ngay_bao_ve
                dtmNgay_bao_ve.Checked = True
                txtDia_diem_bao_ve.Text = objHoiDongBaoVeLuanVanTotNghiep.Dia_diem_bao_ve
                Ho_ten_thanh_vien1.Text = objHoiDongBaoVeLuanVanTotNghiep.Ho_ten_thanh_vien1
                Ho_ten_thanh_vien2.Text = objHoiDongBaoVeLuanVanTotNghiep.Ho_ten_thanh_vien2
                Ho_ten_thanh_vien3.Text = objHoiDongBaoVeLuanVanTotNghiep.Ho_ten_thanh_vien3
                Ho_ten_thanh_vien4.Text = objHoiDongBaoVeLuanVanTotNghiep.Ho_ten_thanh_vien4
                Ho_ten_thanh_vien5.Text = objHoiDongBaoVeLuanVanTotNghiep.Ho_ten_thanh_vien5
                Vai_tro_thanh_vien1.Text = objHoiDongBaoVeLuanVanTotNghiep.Vai_tro_thanh_vien1
                Vai_tro_thanh_vien2.Text = objHoiDongBaoVeLuanVanTotNghiep.Vai_tro_thanh_vien2
                Vai_tro_thanh_vien3.Text = objHoiDongBaoVeLuanVanTotNghiep.Vai_tro_thanh_vien3
                Vai_tro_thanh_vien4.Text = objHoiDongBaoVeLuanVanTotNghiep.Vai_tro_thanh_vien4
                Vai_tro_thanh_vien5.Text = objHoiDongBaoVeLuanVanTotNghiep.Vai_tro_thanh_vien5
                Don_vi_cong_tac1.Text = objHoiDongBaoVeLuanVanTotNghiep.Don_vi_cong_tac1
                Don_vi_cong_tac2.Text = objHoiDongBaoVeLuanVanTotNghiep.Don_vi_cong_tac2
                Don_vi_cong_tac3.Text = objHoiDongBaoVeLuanVanTotNghiep.Don_vi_cong_tac3
                Don_vi_cong_tac4.Text = objHoiDongBaoVeLuanVanTotNghiep.Don_vi_cong_tac4
                Don_vi_cong_tac5.Text = objHoiDongBaoVeLuanVanTotNghiep.Don_vi_cong_tac5
            End If
        End If
        ' Called after the fields are filled, with cmdSave as the only control passed.
        SetQuyenTruyCap(cmdSave, Nothing, Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Paints a gradient from gBgColor1 to gBgColor2 at 90 degrees across the whole form size. A
    ''' new brush is created and disposed on every paint.
    ''' </summary>
    Private Sub frmXetLuanVanHoiDongAdd_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim gBrush As Brush
        Dim gRect As Rectangle = New Rectangle(0, 0, Width, Height)
        gBrush = New System.Drawing.Drawing2D.LinearGradientBrush(gRect, gBgColor1, gBgColor2, 90.0!)
        e.Graphics.FillRectangle(gBrush, 0, 0, Width, Height)
        gBrush.Dispose()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            ' A failed check returns before any business object is created, so nothing is written
            ' or logged.
            If CheckInputData() = False Then Exit Sub
            Dim objAA As New QuanLyDeTaiTotNghiepCaoHoc_BLL
            Dim objHoiDongBaoVeLuanVanTotNghiep As New HoiDongBaoVeLuanVanTotNghiep
            Dim lblLog As String = ""
            objHoiDongBaoVeLuanVanTotNghiep.Nam_hoc = cmbNam_hoc.Text
            ' Only the name and the decision number are trimmed; the other text fields are stored
            ' exactly as typed.
            objHoiDongBaoVeLuanVanTotNghiep.Ten_hoi_dong = txtTen_hoi_dong.Text.Trim
            objHoiDongBaoVeLuanVanTotNghiep.SoQD_hoi_dong = txtSoQD_hoi_dong.Text.Trim
            ' An unchecked picker leaves NgayQD_hoi_dong at the entity's default value instead of
            ' today's date.
            If dtmNgayQD_hoi_dong.Checked Then objHoiDongBaoVeLuanVanTotNghiep.NgayQD_hoi_dong = dtmNgayQD_hoi_dong.Value
            objHoiDongBaoVeLuanVanTotNghiep.Ngay_bao_ve = dtmNgay_bao_ve.Value
            objHoiDongBaoVeLuanVanTotNghiep.Dia_diem_bao_ve = txtDia_diem_bao_ve.Text
            objHoiDongBaoVeLuanVanTotNghiep.Ho_ten_thanh_vien1 = Ho_ten_thanh_vien1.Text
            objHoiDongBaoVeLuanVanTotNghiep.Ho_ten_thanh_vien2 = Ho_ten_thanh_vien2.Text
            objHoiDongBaoVeLuanVanTotNghiep.Ho_ten_thanh_vien3 = Ho_ten_thanh_vien3.Text
            objHoiDongBaoVeLuanVanTotNghiep.Ho_ten_thanh_vien4 = Ho_ten_thanh_vien4.Text
            objHoiDongBaoVeLuanVanTotNghiep.Ho_ten_thanh_vien5 = Ho_ten_thanh_vien5.Text
            objHoiDongBaoVeLuanVanTotNghiep.Vai_tro_thanh_vien1 = Vai_tro_thanh_vien1.Text
            objHoiDongBaoVeLuanVanTotNghiep.Vai_tro_thanh_vien2 = Vai_tro_thanh_vien2.Text
            objHoiDongBaoVeLuanVanTotNghiep.Vai_tro_thanh_vien3 = Vai_tro_thanh_vien3.Text
            objHoiDongBaoVeLuanVanTotNghiep.Vai_tro_thanh_vien4 = Vai_tro_thanh_vien4.Text
            objHoiDongBaoVeLuanVanTotNghiep.Vai_tro_thanh_vien5 = Vai_tro_thanh_vien5.Text
            objHoiDongBaoVeLuanVanTotNghiep.Don_vi_cong_tac1 = Don_vi_cong_tac1.Text
            objHoiDongBaoVeLuanVanTotNghiep.Don_vi_cong_tac2 = Don_vi_cong_tac2.Text
            objHoiDongBaoVeLuanVanTotNghiep.Don_vi_cong_tac3 = Don_vi_cong_tac3.Text
            objHoiDongBaoVeLuanVanTotNghiep.Don_vi_cong_tac4 = Don_vi_cong_tac4.Text
            objHoiDongBaoVeLuanVanTotNghiep.Don_vi_cong_tac5 = Don_vi_cong_tac5.Text
            ' Edit mode updates the row keyed by mID_hoi_dong and logs a Sua event. Add mode
            ' inserts and logs a Them event. Only the edit log text carries the ID.
            If mEdit Then
                objAA.Update_HoiDongBaoVeLuanVanTotNghiep(objHoiDongBaoVeLuanVanTotNghiep, mID_hoi_dong)
                lblLog = "Sửa hội đồng bảo vệ " & objHoiDongBaoVeLuanVanTotNghiep.Ten_hoi_dong.ToString & "; ID_hoi_dong=" & mID_hoi_dong.ToString & " năm học " & cmbNam_hoc.Text
                SaveLog(LoaiSuKien.Sua, lblLog)
            Else
                Dim str As Integer = objAA.Insert_HoiDongBaoVeLuanVanTotNghiep(objHoiDongBaoVeLuanVanTotNghiep)
                lblLog = "Thêm hội đồng bảo vệ " & objHoiDongBaoVeLuanVanTotNghiep.Ten_hoi_dong.ToString & " năm học " & cmbNam_hoc.Text
                SaveLog(LoaiSuKien.Them, lblLog)
            End If
            ' The message and Close are reached only after the Update or Insert call returns.
            Thongbao("Đã cập nhật hội đồng bảo vệ thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Me.Close()
        Catch ex As Exception
            ' Any error from validation, mapping or the business call is passed on to the caller;
            ' the message is skipped and the form stays open.
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Copies the named columns of one row into a new entity. Every listed column must exist in the
    ''' row, or the indexer throws. String columns use ToString, so database nulls become empty
    ''' strings. The ID and the two dates are converted only when their text is non-empty; otherwise
    ''' they keep the entity defaults. Dates are read with CDate, which parses using the current
    ''' culture.
    ''' </summary>
    Private Function Converting(ByVal drHoiDongBaoVeLuanVanTotNghiep As DataRow) As HoiDongBaoVeLuanVanTotNghiep
        Dim objHoiDongBaoVeLuanVanTotNghiep As HoiDongBaoVeLuanVanTotNghiep
        Try
            objHoiDongBaoVeLuanVanTotNghiep = New HoiDongBaoVeLuanVanTotNghiep
            If drHoiDongBaoVeLuanVanTotNghiep("ID_hoi_dong").ToString <> "" Then objHoiDongBaoVeLuanVanTotNghiep.ID_hoi_dong = CInt(drHoiDongBaoVeLuanVanTotNghiep("ID_hoi_dong").ToString)
            objHoiDongBaoVeLuanVanTotNghiep.Nam_hoc = drHoiDongBaoVeLuanVanTotNghiep("Nam_hoc").ToString
            objHoiDongBaoVeLuanVanTotNghiep.Ten_hoi_dong = drHoiDongBaoVeLuanVanTotNghiep("Ten_hoi_dong").ToString
            objHoiDongBaoVeLuanVanTotNghiep.SoQD_hoi_dong = drHoiDongBaoVeLuanVanTotNghiep("SoQD_hoi_dong").ToString
            If drHoiDongBaoVeLuanVanTotNghiep("NgayQD_hoi_dong").ToString <> "" Then objHoiDongBaoVeLuanVanTotNghiep.NgayQD_hoi_dong = CDate(drHoiDongBaoVeLuanVanTotNghiep("NgayQD_hoi_dong").ToString)
            If drHoiDongBaoVeLuanVanTotNghiep("Ngay_bao_ve").ToString <> "" Then objHoiDongBaoVeLuanVanTotNghiep.Ngay_bao_ve = CDate(drHoiDongBaoVeLuanVanTotNghiep("Ngay_bao_ve").ToString)
            objHoiDongBaoVeLuanVanTotNghiep.Dia_diem_bao_ve = drHoiDongBaoVeLuanVanTotNghiep("Dia_diem_bao_ve").ToString
            objHoiDongBaoVeLuanVanTotNghiep.Ho_ten_thanh_vien1 = drHoiDongBaoVeLuanVanTotNghiep("Ho_ten_thanh_vien1").ToString
            objHoiDongBaoVeLuanVanTotNghiep.Vai_tro_thanh_vien1 = drHoiDongBaoVeLuanVanTotNghiep("Vai_tro_thanh_vien1").ToString
            objHoiDongBaoVeLuanVanTotNghiep.Ho_ten_thanh_vien2 = drHoiDongBaoVeLuanVanTotNghiep("Ho_ten_thanh_vien2").ToString
            objHoiDongBaoVeLuanVanTotNghiep.Vai_tro_thanh_vien2 = drHoiDongBaoVeLuanVanTotNghiep("Vai_tro_thanh_vien2").ToString
            objHoiDongBaoVeLuanVanTotNghiep.Ho_ten_thanh_vien3 = drHoiDongBaoVeLuanVanTotNghiep("Ho_ten_thanh_vien3").ToString
            objHoiDongBaoVeLuanVanTotNghiep.Vai_tro_thanh_vien3 = drHoiDongBaoVeLuanVanTotNghiep("Vai_tro_thanh_vien3").ToString
            objHoiDongBaoVeLuanVanTotNghiep.Ho_ten_thanh_vien4 = drHoiDongBaoVeLuanVanTotNghiep("Ho_ten_thanh_vien4").ToString
            objHoiDongBaoVeLuanVanTotNghiep.Vai_tro_thanh_vien4 = drHoiDongBaoVeLuanVanTotNghiep("Vai_tro_thanh_vien4").ToString
            objHoiDongBaoVeLuanVanTotNghiep.Ho_ten_thanh_vien5 = drHoiDongBaoVeLuanVanTotNghiep("Ho_ten_thanh_vien5").ToString
            objHoiDongBaoVeLuanVanTotNghiep.Vai_tro_thanh_vien5 = drHoiDongBaoVeLuanVanTotNghiep("Vai_tro_thanh_vien5").ToString
            objHoiDongBaoVeLuanVanTotNghiep.Don_vi_cong_tac1 = drHoiDongBaoVeLuanVanTotNghiep("Don_vi_cong_tac1").ToString
            objHoiDongBaoVeLuanVanTotNghiep.Don_vi_cong_tac2 = drHoiDongBaoVeLuanVanTotNghiep("Don_vi_cong_tac2").ToString
            objHoiDongBaoVeLuanVanTotNghiep.Don_vi_cong_tac3 = drHoiDongBaoVeLuanVanTotNghiep("Don_vi_cong_tac3").ToString
            objHoiDongBaoVeLuanVanTotNghiep.Don_vi_cong_tac4 = drHoiDongBaoVeLuanVanTotNghiep("Don_vi_cong_tac4").ToString
            objHoiDongBaoVeLuanVanTotNghiep.Don_vi_cong_tac5 = drHoiDongBaoVeLuanVanTotNghiep("Don_vi_cong_tac5").ToString
        Catch ex As Exception
            Throw ex
        End Try
        Return objHoiDongBaoVeLuanVanTotNghiep
    End Function

    ''' <summary>
    ''' Add_Namhoc fills cmbNam_hoc; Load calls this before it copies any record values into the
    ''' controls.
    ''' </summary>
    Private Sub Fill_combo()
        Add_Namhoc(cmbNam_hoc)
    End Sub

    ''' <summary>
    ''' Runs every check instead of stopping at the first failure, marking each bad control through
    ''' SetErrPro, and remembers only the first one for focus. Example: the year is selected, the
    ''' name is empty and the defense date is unchecked; both of the last two controls are marked,
    ''' and focus goes to txtTen_hoi_dong.
    ''' </summary>
    Private Function CheckInputData() As Boolean
        Dim ctrlFocus As Control = Nothing
        ' Disposing the provider first clears the marks left by an earlier failed attempt before
        ' the checks run again.
        If ErrorProvider1 IsNot Nothing Then ErrorProvider1.Dispose()
        ' The year counts as missing when SelectedValue is below zero.
        If cmbNam_hoc.SelectedValue < 0 Then
            SetErrPro(cmbNam_hoc, ErrorProvider1, "Bạn hãy chọn năm học !", ErrorIconAlignment.MiddleLeft)
            If ctrlFocus Is Nothing Then ctrlFocus = cmbNam_hoc
        End If
        ' The name is tested untrimmed, so a name made only of spaces passes here and is then
        ' saved as an empty string by the trimming in Save.
        If txtTen_hoi_dong.Text = "" Then
            SetErrPro(txtTen_hoi_dong, ErrorProvider1, "Bạn hãy nhập tên hội đồng !", ErrorIconAlignment.MiddleLeft)
            If ctrlFocus Is Nothing Then ctrlFocus = txtTen_hoi_dong
        End If
        ' The picker's Checked state decides whether a defense date was entered.
        If dtmNgay_bao_ve.Checked = False Then
            SetErrPro(dtmNgay_bao_ve, ErrorProvider1, "Bạn hãy nhập ngày bảo vệ !", ErrorIconAlignment.MiddleLeft)
            If ctrlFocus Is Nothing Then ctrlFocus = dtmNgay_bao_ve
        End If
        ' ctrlFocus stays Nothing only when all three checks pass, and that is the one path that
        ' returns True.
        If ctrlFocus IsNot Nothing Then
        Else
            Return True
        End If
        Beep()
        Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
        ' On failure the user is warned, False is returned, and focus moves to the first control
        ' that failed.
        CheckInputData = False
        ctrlFocus.Focus()
    End Function

End Class

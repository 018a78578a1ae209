' Validates the entered fields and saves a new HoSo record. It then saves a DanhSach row that
' links the new ID_sv to the ID_lop chosen in cmbID_lop. On load it fills the lookup combos and
' binds cmbID_lop to the table behind dvDSLop. The handlers cmbHe, cmbKhoa, cmbKhoaHoc and cmbCN
' form a cascade: each rebuilds the next combo's source and narrows dvDSLop with a RowFilter built
' from every upstream selection. The Loader flag is set only at the end of Load, so the guarded
' handlers ignore selection changes raised earlier.
Imports GarviLin.BLL
Imports GarviLin.Entity
Imports GarviLin.BLL.Business
Imports System.Drawing.Drawing2D
Imports GarviLin.Entity.Entity
Imports System.IO
Imports GarviLin.Common.Localization
Imports GarviLin.Entity.MainApplication

Public Class frmDanhsach_lop_add

    Dim ID_lops As String
    Dim dv As DataView
    ''' <summary>
    ''' DefaultView of the table bound to cmbID_lop, so setting its RowFilter in the cascade
    ''' handlers narrows the choices offered in cmbID_lop.
    ''' </summary>
    Dim dvDSLop As DataView
    ''' <summary>
    ''' Stays False until Load has filled every combo; cmbHe, cmbKhoa and cmbCN handlers exit while
    ''' it is False.
    ''' </summary>
    Dim Loader As Boolean = False

    Public Sub New(ByVal ID_lops As String)
        Me.ID_lops = ID_lops
        InitializeComponent()
    End Sub
    Public Sub New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Every failing check gets an error icon through SetErrPro, but ControlNhapLieu keeps only the
    ''' first failing control, so focus lands on the topmost error. Returns False after a single
    ''' beep and message, or True when no check failed.
    ''' </summary>
    Private Function CheckInputData() As Boolean
        Dim ControlNhapLieu As Control = Nothing
        Dim obj As New GarviLin.BLL.Business.HoSo_BLL
        If ErrorProvider1 IsNot Nothing Then ErrorProvider1.Dispose()

        If txtMa_sv.Text.Trim = "" Then
            SetErrPro(txtMa_sv, ErrorProvider1, "Bạn hãy nhập mã sinh viên !", Windows.Forms.ErrorIconAlignment.MiddleLeft)
            If ControlNhapLieu Is Nothing Then ControlNhapLieu = txtMa_sv
        Else
            ' The duplicate lookup runs only for a non-blank code, so a blank code reports one
            ' error, not two.
            If obj.CheckExist_MaSinhVien(txtMa_sv.Text.Trim) Then
                SetErrPro(txtMa_sv, ErrorProvider1, "Bạn hãy nhập lại mã sinh viên,mã này đã tồn tại!", Windows.Forms.ErrorIconAlignment.MiddleLeft)
                If ControlNhapLieu Is Nothing Then ControlNhapLieu = txtMa_sv
            End If
        End If

        If txtHo_Ten.Text.Trim = "" Then
            SetErrPro(txtHo_Ten, ErrorProvider1, "Bạn hãy nhập họ tên sinh viên !", Windows.Forms.ErrorIconAlignment.MiddleLeft)
            If ControlNhapLieu Is Nothing Then ControlNhapLieu = txtHo_Ten
        End If
        ' Checked is False when the picker's check box is cleared, which counts here as no date
        ' entered.
        If dtmNgay_sinh.Checked = False Then
            SetErrPro(dtmNgay_sinh, ErrorProvider1, "Bạn hãy nhập ngày sinh của sinh viên !", Windows.Forms.ErrorIconAlignment.MiddleLeft)
            If ControlNhapLieu Is Nothing Then ControlNhapLieu = dtmNgay_sinh
        End If
        ' Nothing means no selection; a value below zero is rejected with the same message.
        If cmbID_lop.SelectedValue Is Nothing Then
            SetErrPro(cmbID_lop, ErrorProvider1, "Bạn hãy chọn lớp học !", Windows.Forms.ErrorIconAlignment.MiddleLeft)
            If ControlNhapLieu Is Nothing Then ControlNhapLieu = cmbID_lop
        Else
            If cmbID_lop.SelectedValue < 0 Then
                SetErrPro(cmbID_lop, ErrorProvider1, "Bạn hãy chọn lớp học !", Windows.Forms.ErrorIconAlignment.MiddleLeft)
                If ControlNhapLieu Is Nothing Then ControlNhapLieu = cmbID_lop
            End If
        End If

        If ControlNhapLieu IsNot Nothing Then
            Beep()
            ThongBao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            CheckInputData = False
            ControlNhapLieu.Focus()
            Exit Function
        End If
        CheckInputData = True
    End Function
    ''' <summary>
    ''' cmbHe comes from Lop_BLL.He_dao_tao; the other two combos come from DanhMuc_Load, given a
    ''' table name, key column and text column.
    ''' </summary>
    Private Sub LoadCombos()
        Dim objDanhMucBLL As DanhMuc_BLL
        Dim objBll As Lop_BLL
        objBll = New Lop_BLL(gobjUser.dsID_lop_sql)
        Dim dt As New DataTable
        dt = objBll.He_dao_tao
        FillCombo(cmbHe, dt)
        objDanhMucBLL = New DanhMuc_BLL()
        dt = objDanhMucBLL.DanhMuc_Load("svTinh", "ID_tinh", "Ten_tinh")
        FillCombo(cmbID_tinh_ns, dt)
        dt = objDanhMucBLL.DanhMuc_Load("svDoiTuong", "ID_dt", "Ten_dt")
        FillCombo(cmbID_doi_tuong, dt)
    End Sub
    ''' <summary>
    ''' Runs only with a non-negative cmbID_lop selection; it builds DanhSach_BLL with that ID and
    ''' writes GetMa_sv into txtMa_sv, replacing whatever was typed.
    ''' </summary>
    Private Sub btnHelp_code_Click(sender As Object, e As EventArgs) Handles btnHelp_code.Click
        If cmbID_lop.SelectedValue Is Nothing Then
            Exit Sub
        End If
        If cmbID_lop.SelectedValue < 0 Then
            Exit Sub
        End If
        Dim objBll As New DanhSach_BLL(CStr(cmbID_lop.SelectedValue))
        txtMa_sv.Text = objBll.GetMa_sv.ToString
    End Sub

    ''' <summary>
    ''' Sets access on cmdSave, fills the lookup combos, then binds cmbID_lop; Loader is set last so
    ''' the cascade handlers react only after all sources exist.
    ''' </summary>
    Private Sub frmDanhsach_lop_add_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        SetQuyenTruyCap(cmdSave, Nothing, Nothing, Nothing)

        LoadCombos()

        Dim objBllLop As New Lop_BLL(gobjUser.dsID_lop_sql)
        dvDSLop = objBllLop.Danh_sach_lop_dang_hoc.DefaultView
        FillCombo(cmbID_lop, dvDSLop.Table, "ID_lop", "Ten_lop")
        Loader = True

    End Sub

    Private Sub frmDanhsach_lop_add_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim grb As Object = New Object
        Dim rec As System.Drawing.Rectangle = New Rectangle(0, 0, Me.Width, Me.Height)
        ' 90 degrees makes the gradient run vertically, from gBgColor1 at the top to gBgColor2 at
        ' the bottom, over the whole form size.
        grb = New System.Drawing.Drawing2D.LinearGradientBrush(rec, gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(grb, 0, 0, Me.Width, Me.Height)
        ' A new brush is created on every paint, so it is disposed here each time.
        CType(grb, IDisposable).Dispose()

    End Sub

    Private Sub frmDanhsach_lop_add_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Delete Then HandleCombo_Delkey(Me)
    End Sub

    ''' <summary>
    ''' Validation runs first, and any failure leaves the form open. Insert_HoSo must run before
    ''' GetID_SV, because the new ID is looked up by the code just inserted. The DanhSach row is
    ''' written only when that lookup returns a positive ID.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try

            If Me.CheckInputData = False Then Exit Sub

            Dim obj As New Entity.HoSo
            obj.Ho_ten = txtHo_Ten.Text
            obj.Ngay_sinh = dtmNgay_sinh.Value
            Dim memoryStream = New MemoryStream()
            obj.Anh = memoryStream.GetBuffer()
            obj.Ma_sv = txtMa_sv.Text.Trim
            ' Each optional combo is copied only when its value is above zero; otherwise the
            ' entity field keeps its default.
            If cmbID_gioi_tinh.SelectedValue > 0 Then obj.ID_gioi_tinh = CInt(cmbID_gioi_tinh.SelectedValue)
            If cmbID_tinh_ns.SelectedValue > 0 Then obj.ID_tinh_ns = CStr(cmbID_tinh_ns.SelectedValue)
            If cmbID_doi_tuong.SelectedValue > 0 Then obj.ID_doi_tuong_TC = CInt(cmbID_doi_tuong.SelectedValue)
            Dim obj_bll As New HoSo_BLL
            Dim ID_sv As Integer = 0
            obj_bll.Insert_HoSo(obj)
            ID_sv = obj_bll.GetID_SV(txtMa_sv.Text.Trim)

            If ID_sv > 0 Then
                Dim objDS As New DanhSach
                objDS.ID_sv = ID_sv
                objDS.ID_lop = CInt(cmbID_lop.SelectedValue)
                ' Mat_khau starts as the same trimmed code used for Ma_sv.
                objDS.Mat_khau = txtMa_sv.Text.Trim
                objDS.Active = True
                Dim obj_DS_bll As New DanhSach_BLL()
                obj_DS_bll.Insert_DanhSach(objDS)
            End If
            ' Close sits inside the Try, so an exception from either insert shows its message and
            ' keeps the form open with its input.
            ThongBao("Đã bổ xung thành công sinh viên :" + txtHo_Ten.Text + " Vào lớp :" + cmbID_lop.Text, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Me.Close()
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Rebuilds cmbKhoa from Lop_BLL.Khoa and applies the same filter to dvDSLop. The "1=1" base
    ''' lets each condition append " and ..." uniformly: cmbHe value 2 gives "1=1 and ID_he=2",
    ''' while a value of 0 or less leaves "1=1" and matches all rows.
    ''' </summary>
    Private Sub cmbHe_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbHe.SelectedIndexChanged
        Try
            If Loader = False Then Exit Sub
            Dim objectLopBll As Lop_BLL
            Dim RowFilter As String
            Dim dv As DataView
            objectLopBll = New Lop_BLL(gobjUser.dsID_lop_sql)
            dv = objectLopBll.Khoa.DefaultView
            RowFilter = "1=1"
            If cmbHe.SelectedValue > 0 Then _
                 RowFilter += " and ID_he=" & cmbHe.SelectedValue
            dv.RowFilter = RowFilter
            FillCombo(cmbKhoa, dv)
            dvDSLop.RowFilter = RowFilter
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Adds ID_khoa to the cmbHe condition, for example "1=1 and ID_he=2 and ID_khoa=5", and
    ''' applies it to both the Khoa_hoc view feeding cmbKhoaHoc and dvDSLop.
    ''' </summary>
    Private Sub cmbKhoa_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbKhoa.SelectedIndexChanged
        Try
            If Loader = False Then Exit Sub
            Dim objectLopBll As Lop_BLL
            Dim RowFilter As String
            Dim dv As DataView
            objectLopBll = New Lop_BLL(gobjUser.dsID_lop_sql)
            dv = objectLopBll.Khoa_hoc.DefaultView
            RowFilter = "1=1"
            If cmbHe.SelectedValue > 0 Then _
                RowFilter += " and ID_he=" & cmbHe.SelectedValue
            If cmbKhoa.SelectedValue > 0 Then _
                RowFilter += " and ID_khoa=" & cmbKhoa.SelectedValue
            dv.RowFilter = RowFilter
            FillCombo(cmbKhoaHoc, dv)
            dvDSLop.RowFilter = RowFilter
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Filters Chuyen_nganh_dao_tao by the three upstream selections and refills cmbCN.
    ''' </summary>
    Private Sub cmbKhoaHoc_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbKhoaHoc.SelectedIndexChanged
        Try
            Dim objectLopBll As Lop_BLL
            Dim RowFilter As String
            Dim dv As DataView
            objectLopBll = New Lop_BLL(gobjUser.dsID_lop_sql)
            dv = objectLopBll.Chuyen_nganh_dao_tao.DefaultView
            RowFilter = "1=1"
            If cmbHe.SelectedValue > 0 Then _
                RowFilter += " and ID_he=" & cmbHe.SelectedValue
            If cmbKhoa.SelectedValue > 0 Then _
                RowFilter += " and ID_khoa=" & cmbKhoa.SelectedValue
            If cmbKhoaHoc.SelectedValue > 0 Then _
                RowFilter += " and Khoa_hoc=" & cmbKhoaHoc.SelectedValue
            dv.RowFilter = RowFilter
            FillCombo(cmbCN, dv)
            ' After cmbCN is refilled, its current selection is appended to the filter. That
            ' narrows only dvDSLop, not the view just bound to cmbCN.
            If cmbCN.SelectedValue > 0 Then _
                RowFilter += " and ID_chuyen_nganh=" & cmbCN.SelectedValue
            dvDSLop.RowFilter = RowFilter
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the full four-level filter from all cascade combos and applies it only to dvDSLop;
    ''' no other combo is refilled.
    ''' </summary>
    Private Sub cmbCN_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbCN.SelectedIndexChanged
        Try
            If Loader = False Then Exit Sub
            Dim RowFilter As String
            RowFilter = "1=1"
            If cmbHe.SelectedValue > 0 Then _
                RowFilter += " and ID_he=" & cmbHe.SelectedValue
            If cmbKhoa.SelectedValue > 0 Then _
                RowFilter += " and ID_khoa=" & cmbKhoa.SelectedValue
            If cmbKhoaHoc.SelectedValue > 0 Then _
                RowFilter += " and Khoa_hoc=" & cmbKhoaHoc.SelectedValue
            If cmbCN.SelectedValue > 0 Then _
                RowFilter += " and ID_chuyen_nganh=" & cmbCN.SelectedValue
            dvDSLop.RowFilter = RowFilter
        Catch ex As Exception
            ThongBao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class

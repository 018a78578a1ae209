' Lets a user pick the students who sit an exam in one subject. Candidates come from one of five
' sources chosen in cmbLocTheo: the class list, or the lists returned by the retake,
' repeat-course, improvement-registration and graduation loaders. The semester, year, batch,
' credit-class, student-code and group controls narrow that list, and ticked rows move between the
' candidate grid and the chosen grid. ShowDialog receives the caller's chosen-students view and
' adds any missing exam columns to its table, so each move changes the caller's table directly.
' Load fills the combos, then sets Loader and starts the first search, and the button used to
' close the form is reported through Tag.
Imports C1.Win.C1FlexGrid
Imports GarviLin.BLL.Business
Imports GarviLin.Entity
Imports GarviLin.BLL

Public Class frmToChucThiThemSinhVien
    ''' <summary>
    ''' These are the semester, year and subject passed to ShowDialog. The credit-class and
    ''' improvement loaders query with them rather than with the combos, so changing cmbHoc_ky or
    ''' cmbNam_hoc only filters what those loaders returned.
    ''' </summary>
    Private mHoc_ky As Integer = 0
    Private mNam_hoc As String = ""
    Private mLan_thi As Integer = 0
    Private mID_mon As Integer = 0
    ''' <summary>
    ''' Level, faculty, intake and major that Load preselects in HeKhoaKhoaLop1.
    ''' </summary>
    Private mID_he As Integer
    Private mID_khoa As Integer
    Private mKhoa_hoc As Integer
    Private mID_chuyen_nganh As Integer
    ''' <summary>
    ''' Stays False until Load has set up the combos and grids. While it is False, cmdSeach_Click
    ''' returns at once, so selection events raised during setup do not start a load.
    ''' </summary>
    Private Loader As Boolean = False
    Private clsLopTC As DanhSachLopTinChi_BLL
    ''' <summary>
    ''' Load_SinhVien replaces this with an instance built for the level currently picked in
    ''' HeKhoaKhoaLop1, so the instance created here is only a starting value.
    ''' </summary>
    Private clsDiemCore As New GarviLin.MarkCore.Business.DiemMonHoc

    ''' <summary>
    ''' True selects the non-credit path. False adds the credit-class fields Dot and Ten_lop_tc to
    ''' moved rows and shows their filter controls.
    ''' </summary>
    Private mNien_che As Boolean = True
    ''' <summary>
    ''' Holds the same object as the caller's view. Rows added or deleted here live in the caller's
    ''' table, and the caller reads the result from that table after the dialog closes.
    ''' </summary>
    Private mdvSinhVienDaChon As DataView

    ''' <summary>
    ''' Adds an overload of ShowDialog that stores the exam context and prepares the caller's table
    ''' before showing the form modally. The result comes back only through Tag and the caller's
    ''' table.
    ''' </summary>
    Public Overloads Sub ShowDialog(ByVal dv_dachon As DataView, _
                                     ByVal Hoc_ky As Integer, _
                                     ByVal Nam_hoc As String, _
                                     ByVal Lan_thi As Integer, _
                                     ByVal ID_mon As Integer, _
                                     ByVal Nien_che As Boolean, _
                                     ByVal dvSinhVienDaChon As DataView, _
                                     ByVal ID_he As Integer, _
                                     ByVal ID_khoa As Integer, _
                                     ByVal Khoa_hoc As Integer, _
                                     ByVal ID_chuyen_nganh As Integer)
        mHoc_ky = Hoc_ky
        mNam_hoc = Nam_hoc
        mLan_thi = Lan_thi
        mID_mon = ID_mon
        mNien_che = Nien_che
        mID_he = ID_he
        mID_khoa = ID_khoa
        mKhoa_hoc = Khoa_hoc
        mID_chuyen_nganh = ID_chuyen_nganh
        mdvSinhVienDaChon = dvSinhVienDaChon

        ' Each column is added only if it is missing, so a table reused across calls keeps its
        ' existing columns and data. btnAdd writes into all of these columns. The typed ones
        ' (Boolean, Integer, Double) convert the text values copied from the candidate table.
        If Not mdvSinhVienDaChon.Table.Columns.Contains("Chon") Then
            mdvSinhVienDaChon.Table.Columns.Add("Chon", GetType(System.Boolean))
        End If
        If Not mdvSinhVienDaChon.Table.Columns.Contains("Ky_hieu_thi") Then
            mdvSinhVienDaChon.Table.Columns.Add("Ky_hieu_thi")
        End If
        If Not mdvSinhVienDaChon.Table.Columns.Contains("Hoc_ky_thi") Then
            mdvSinhVienDaChon.Table.Columns.Add("Hoc_ky_thi", GetType(Integer))
        End If
        If Not mdvSinhVienDaChon.Table.Columns.Contains("Nam_hoc_thi") Then
            mdvSinhVienDaChon.Table.Columns.Add("Nam_hoc_thi")
        End If
        If Not mdvSinhVienDaChon.Table.Columns.Contains("TBCMH1") Then
            mdvSinhVienDaChon.Table.Columns.Add("TBCMH1", GetType(Double))
        End If
        If Not mdvSinhVienDaChon.Table.Columns.Contains("TBCMH_max") Then
            mdvSinhVienDaChon.Table.Columns.Add("TBCMH_max", GetType(Double))
        End If
        If Not mdvSinhVienDaChon.Table.Columns.Contains("Dot") Then
            mdvSinhVienDaChon.Table.Columns.Add("Dot", GetType(Integer))
        End If
        If Not mdvSinhVienDaChon.Table.Columns.Contains("Ten_lop_tc") Then
            mdvSinhVienDaChon.Table.Columns.Add("Ten_lop_tc")
        End If

        ' Blocks until cmdSave or cmdClose closes the form; the Load handler runs first.
        Me.ShowDialog()

    End Sub

    ''' <summary>
    ''' The Delete key goes to mdlCommon.HandleCombo_Delkey with this form. Every key, Delete
    ''' included, is then passed on to HeKhoaKhoaLop1's own handler.
    ''' </summary>
    Private Sub frmToChucThiThemSinhVien_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If (e.KeyCode = Keys.Delete) Then
            mdlCommon.HandleCombo_Delkey(Me)
        End If
        HeKhoaKhoaLop1.HeKhoaKhoaLop_KeyDown(sender, e)
    End Sub

    ''' <summary>
    ''' The order of steps matters. The combos are filled before their values are set, the class
    ''' selector is loaded before it is preselected, the grids are set up before data is bound, and
    ''' Loader is set only just before the first search.
    ''' </summary>
    Private Sub frmToChucThiThemSinhVien_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Thực hiện đổ dữ liệu vào Combo box Học kỳ - Năm học
        LoadComboBox()
        ' The combos start at the dialog's semester and year. Load_SinhVien stamps these into
        ' Hoc_ky_thi and Nam_hoc_thi, and Fillter_Data matches rows against them.
        cmbHoc_ky.SelectedValue = mHoc_ky
        cmbNam_hoc.Text = mNam_hoc

        HeKhoaKhoaLop1.flag = True
        ' The user control's lists are loaded before the preselection, because SelectedValue can
        ' only pick a value that is already in a combo's list.
        HeKhoaKhoaLop1.Load_HeKhoaKhoa()
        HeKhoaKhoaLop1.cmbID_he.SelectedValue = mID_he
        HeKhoaKhoaLop1.cmbID_khoa.SelectedValue = mID_khoa
        HeKhoaKhoaLop1.cmbKhoa_hoc.SelectedValue = mKhoa_hoc
        HeKhoaKhoaLop1.cmbID_chuyen_nganh.SelectedValue = mID_chuyen_nganh

        ' The level combo stays locked unless Mon_chung is set and the unit is OBVIRIO. Mon_chung
        ' is read during Load, so it must be set before the dialog is shown.
        HeKhoaKhoaLop1.cmbID_he.Enabled = False

        ' Thực hiện trang trí Gridview danh sách sinh viên
        SetUpDataGridView(grdViewDanhSach)
        SetUpDataGridView(grdViewDanhSachChon)

        ' Thực hiện lọc dữ liệu sinh viên
        If Mon_chung Then
            If gDon_vi_su_dung = "OBVIRIO" Then
                HeKhoaKhoaLop1.cmbID_he.Enabled = True
            End If
            HeKhoaKhoaLop1.cmbID_khoa.Enabled = True
        End If

        ' With Loader now True, this call runs cmdSeach_Click and so Load_SinhVien for the current
        ' cmbLocTheo choice. It does nothing if mID_mon is 0 or no source is selected.
        Loader = True
        cmbLocTheo_SelectedIndexChanged(sender, e)
        ' The chosen grid shows the caller's view itself, so students already chosen before the
        ' dialog opened appear at once.
        grdViewDanhSachChon.DataSource = mdvSinhVienDaChon
        lblSo_sv_chon.Text = mdvSinhVienDaChon.Count

        ' The batch and credit-class filters only take effect in credit mode, which is the only
        ' mode where btnAdd and btnDel copy Dot and Ten_lop_tc.
        If mNien_che Then
            Me.lblDot.Visible = False
            Me.cmbDot.Visible = False
            Me.lblLop_tc.Visible = False
            Me.txtLop_tc.Visible = False
        Else
            Me.lblDot.Visible = True
            Me.cmbDot.Visible = True
            Me.lblLop_tc.Visible = True
            Me.txtLop_tc.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Fills the form with a vertical (90 degree) gradient from gBgColor1 to gBgColor2. A new brush
    ''' is made and disposed on every paint.
    ''' </summary>
    Private Sub frmToChucThiThemSinhVien_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        Dim rctForm As New Rectangle(0, 0, Me.Width, Me.Height)
        Dim bgBrush As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(rctForm, gBgColor1, gBgColor2, 90.0F)

        e.Graphics.FillRectangle(bgBrush, 0, 0, Me.Width, Me.Height)
        bgBrush.Dispose()
    End Sub

    ''' <summary>
    ''' Any error while filling the combos is shown to the user and swallowed, so Load continues
    ''' with whatever items were added.
    ''' </summary>
    Private Sub LoadComboBox()
        Try
            Add_Hocky(cmbHoc_ky)
            Add_Namhoc(cmbNam_hoc)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the candidate table for the source picked in cmbLocTheo and makes sure the columns
    ''' btnAdd copies exist. It fills each row's exam semester and year, binds the table's
    ''' DefaultView, and lets Fillter_Data apply the filter controls. Columns added here have no
    ''' type and so hold strings; the typed columns of the chosen table convert them when btnAdd
    ''' copies a row.
    ''' </summary>
    Private Sub Load_SinhVien()
        Dim dsID_lop As String = HeKhoaKhoaLop1.ID_lop_list
        Dim ID_he As Integer = HeKhoaKhoaLop1.ID_he
        ' Recreated on each load so the grade lookups use the level selected now, which can differ
        ' from the level passed to ShowDialog.
        clsDiemCore = New GarviLin.MarkCore.Business.DiemMonHoc(HeKhoaKhoaLop1.ID_he)

        Dim tbDanhSachThi As New DataTable
        Dim Hoc_ky As Integer = 0
        Dim Nam_hoc As String = ""
        If cmbHoc_ky.Text <> "" Then Hoc_ky = cmbHoc_ky.Text
        If cmbNam_hoc.Text <> "" Then Nam_hoc = cmbNam_hoc.Text

        ' The index picks the source: 0 class list, 1 retake, 2 repeat course, 3 improvement
        ' registration, 4 graduation exam. btnAdd maps indexes 1 to 4 to the Ky_hieu_thi codes TL,
        ' HL, NC and TN.
        Select Case cmbLocTheo.SelectedIndex
            Case 0
                'Lấy danh sách sinh viên theo khóa lớp
                If mNien_che Then
                    Dim clsSV As New GarviLin.BLL.Business.DanhSachSinhVien_BLL(dsID_lop, False)
                    tbDanhSachThi = clsSV.Danh_sach_sinh_vien()
                    If tbDanhSachThi.Rows.Count > 0 Then
                        If Not tbDanhSachThi.Columns.Contains("Ky_hieu_thi") Then
                            tbDanhSachThi.Columns.Add("Ky_hieu_thi")
                        End If
                        If Not tbDanhSachThi.Columns.Contains("Hoc_ky_thi") Then
                            tbDanhSachThi.Columns.Add("Hoc_ky_thi")
                        End If
                        If Not tbDanhSachThi.Columns.Contains("Nam_hoc_thi") Then
                            tbDanhSachThi.Columns.Add("Nam_hoc_thi")
                        End If
                        If Not tbDanhSachThi.Columns.Contains("TBCMH1") Then
                            tbDanhSachThi.Columns.Add("TBCMH1")
                        End If
                        If Not tbDanhSachThi.Columns.Contains("TBCMH_max") Then
                            tbDanhSachThi.Columns.Add("TBCMH_max")
                        End If
                        If Not tbDanhSachThi.Columns.Contains("Dot") Then
                            tbDanhSachThi.Columns.Add("Dot")
                        End If
                        If Not tbDanhSachThi.Columns.Contains("Ten_lop_tc") Then
                            tbDanhSachThi.Columns.Add("Ten_lop_tc")
                        End If
                        ' Class-list rows have no exam period of their own, so every row gets the
                        ' combo's semester and year, and Fillter_Data's later test on those
                        ' columns keeps them all. For example, a semester value of 2 puts 2 in
                        ' Hoc_ky_thi on every row, which matches the clause Hoc_ky_thi = '2'.
                        For i As Integer = 0 To tbDanhSachThi.Rows.Count - 1
                            tbDanhSachThi.Rows(i)("Hoc_ky_thi") = cmbHoc_ky.SelectedValue
                            tbDanhSachThi.Rows(i)("Nam_hoc_thi") = cmbNam_hoc.Text
                        Next
                    End If
                Else
                    Dim clsSV As New GarviLin.BLL.Business.DanhSachLopTinChi_BLL
                    ' Credit mode lists the students of the subject's credit classes for mHoc_ky
                    ' and mNam_hoc, not for the combo values. The combo values are stamped
                    ' afterwards as the exam period.
                    tbDanhSachThi = clsSV.DanhSachSinhVienMonTinChi_ToChucThi(mHoc_ky, mNam_hoc, mID_mon, HeKhoaKhoaLop1.objLop1)
                    If tbDanhSachThi.Rows.Count > 0 Then
                        If Not tbDanhSachThi.Columns.Contains("Ky_hieu_thi") Then
                            tbDanhSachThi.Columns.Add("Ky_hieu_thi")
                        End If
                        If Not tbDanhSachThi.Columns.Contains("Hoc_ky_thi") Then
                            tbDanhSachThi.Columns.Add("Hoc_ky_thi")
                        End If
                        If Not tbDanhSachThi.Columns.Contains("Nam_hoc_thi") Then
                            tbDanhSachThi.Columns.Add("Nam_hoc_thi")
                        End If
                        If Not tbDanhSachThi.Columns.Contains("TBCMH1") Then
                            tbDanhSachThi.Columns.Add("TBCMH1")
                        End If
                        If Not tbDanhSachThi.Columns.Contains("TBCMH_max") Then
                            tbDanhSachThi.Columns.Add("TBCMH_max")
                        End If
                        If Not tbDanhSachThi.Columns.Contains("Dot") Then
                            tbDanhSachThi.Columns.Add("Dot")
                        End If
                        If Not tbDanhSachThi.Columns.Contains("Ten_lop_tc") Then
                            tbDanhSachThi.Columns.Add("Ten_lop_tc")
                        End If
                        For i As Integer = 0 To tbDanhSachThi.Rows.Count - 1
                            tbDanhSachThi.Rows(i)("Hoc_ky_thi") = cmbHoc_ky.SelectedValue
                            tbDanhSachThi.Rows(i)("Nam_hoc_thi") = cmbNam_hoc.Text
                        Next
                    End If
                End If

            Case 1
                'Lấy danh sách sinh viên thi lại
                If mNien_che Then
                    ' True asks the shared loader for the retake list of mID_mon over
                    ' HeKhoaKhoaLop1.objLop. Case 2 calls the same loader with False.
                    tbDanhSachThi = clsDiemCore.Load_DanhSachHocPhan_ThiLai_HocLai_ChiTietNhieuMon(HeKhoaKhoaLop1.objLop, True, mID_mon, False, False, False).Table
                    If Not tbDanhSachThi.Columns.Contains("Hoc_ky_thi") Then
                        tbDanhSachThi.Columns.Add("Hoc_ky_thi")
                    End If
                    If Not tbDanhSachThi.Columns.Contains("Nam_hoc_thi") Then
                        tbDanhSachThi.Columns.Add("Nam_hoc_thi")
                    End If
                    If Not tbDanhSachThi.Columns.Contains("Ky_hieu_thi") Then
                        tbDanhSachThi.Columns.Add("Ky_hieu_thi")
                    End If
                    If Not tbDanhSachThi.Columns.Contains("TBCMH1") Then
                        tbDanhSachThi.Columns.Add("TBCMH1")
                    End If
                    If Not tbDanhSachThi.Columns.Contains("TBCMH_max") Then
                        tbDanhSachThi.Columns.Add("TBCMH_max")
                    End If
                    If Not tbDanhSachThi.Columns.Contains("Dot") Then
                        tbDanhSachThi.Columns.Add("Dot")
                    End If
                    If Not tbDanhSachThi.Columns.Contains("Ten_lop_tc") Then
                        tbDanhSachThi.Columns.Add("Ten_lop_tc")
                    End If
                    If tbDanhSachThi.Rows.Count > 0 Then
                        For i As Integer = 0 To tbDanhSachThi.Rows.Count - 1
                            ' Retake rows take their exam period from the period the course was
                            ' taken in (Hoc_ky_hp, Nam_hoc_hp), so the semester and year combos
                            ' then pick which sitting is shown.
                            tbDanhSachThi.Rows(i)("Hoc_ky_thi") = tbDanhSachThi.Rows(i)("Hoc_ky_hp")
                            tbDanhSachThi.Rows(i)("Nam_hoc_thi") = tbDanhSachThi.Rows(i)("Nam_hoc_hp")
                        Next
                    End If

                    Dim sFillter As String = "1 = 1"
                    If cmbHoc_ky.SelectedValue > 0 Then sFillter = sFillter & " And Hoc_ky_hp = '" & cmbHoc_ky.SelectedValue.ToString & "'"
                    If cmbNam_hoc.SelectedIndex >= 0 Then sFillter = sFillter & " And Nam_hoc_hp = '" & cmbNam_hoc.Text.ToString & "'"
                    tbDanhSachThi.DefaultView.RowFilter = sFillter
                Else
                    'Lấy danh sách sinh viên
                    Dim clsSV As New GarviLin.BLL.Business.DanhSachLopTinChi_BLL
                    ' This credit-class list is used only as a lookup for each retake student's
                    ' Dot and Ten_lop_tc.
                    Dim dvSV1 As DataView = clsSV.DanhSachSinhVienMonTinChi_ToChucThi(mHoc_ky, mNam_hoc, mID_mon, HeKhoaKhoaLop1.objLop1).DefaultView

                    tbDanhSachThi = clsDiemCore.Load_DanhSachHocPhan_ThiLai_HocLai_ChiTietNhieuMon(HeKhoaKhoaLop1.objLop, True, mID_mon, False, False, False).Table

                    If Not tbDanhSachThi.Columns.Contains("Hoc_ky_thi") Then
                        tbDanhSachThi.Columns.Add("Hoc_ky_thi")
                    End If
                    If Not tbDanhSachThi.Columns.Contains("Nam_hoc_thi") Then
                        tbDanhSachThi.Columns.Add("Nam_hoc_thi")
                    End If
                    If Not tbDanhSachThi.Columns.Contains("Ky_hieu_thi") Then
                        tbDanhSachThi.Columns.Add("Ky_hieu_thi")
                    End If
                    If Not tbDanhSachThi.Columns.Contains("TBCMH1") Then
                        tbDanhSachThi.Columns.Add("TBCMH1")
                    End If
                    If Not tbDanhSachThi.Columns.Contains("TBCMH_max") Then
                        tbDanhSachThi.Columns.Add("TBCMH_max")
                    End If
                    If Not tbDanhSachThi.Columns.Contains("Dot") Then
                        tbDanhSachThi.Columns.Add("Dot")
                    End If
                    If Not tbDanhSachThi.Columns.Contains("Ten_lop_tc") Then
                        tbDanhSachThi.Columns.Add("Ten_lop_tc")
                    End If

                    If tbDanhSachThi.Rows.Count > 0 Then
                        For i As Integer = 0 To tbDanhSachThi.Rows.Count - 1
                            ' Filtering dvSV1 by ID_sv finds the student's credit-class row, for
                            ' example the filter ID_sv=15. If several rows match, the first row of
                            ' the view is used; a student who is not found keeps an empty Dot and
                            ' Ten_lop_tc.
                            dvSV1.RowFilter = "ID_sv=" & tbDanhSachThi.Rows(i)("ID_sv").ToString
                            If dvSV1.Count > 0 Then
                                tbDanhSachThi.Rows(i)("Dot") = dvSV1(0)("Dot").ToString
                                tbDanhSachThi.Rows(i)("Ten_lop_tc") = dvSV1(0)("Ten_lop_tc").ToString
                            End If

                            tbDanhSachThi.Rows(i)("Hoc_ky_thi") = tbDanhSachThi.Rows(i)("Hoc_ky_hp")
                            tbDanhSachThi.Rows(i)("Nam_hoc_thi") = tbDanhSachThi.Rows(i)("Nam_hoc_hp")
                        Next
                    End If
                End If
                ' Runs in both modes, after Hoc_ky_thi and Nam_hoc_thi are filled, because the
                ' paid-fee match compares against those two columns.
                CapNhatDaNopTienThiLai(tbDanhSachThi, HeKhoaKhoaLop1.ID_lop_list, mID_mon)
            Case 2
                'Lấy danh sách sinh viên học lại
                Dim clsSV As New GarviLin.BLL.Business.DanhSachLopTinChi_BLL
                ' As in the credit retake branch, this list only supplies Dot and Ten_lop_tc by
                ' ID_sv; here it is loaded in both modes.
                Dim dvSV1 As DataView = clsSV.DanhSachSinhVienMonTinChi_ToChucThi(mHoc_ky, mNam_hoc, mID_mon, HeKhoaKhoaLop1.objLop1).DefaultView

                tbDanhSachThi = clsDiemCore.Load_DanhSachHocPhan_ThiLai_HocLai_ChiTietNhieuMon(HeKhoaKhoaLop1.objLop, _
                                                                                                     False, _
                                                                                                     mID_mon, False, False, False).Table
                If Not tbDanhSachThi.Columns.Contains("Hoc_ky_thi") Then
                    tbDanhSachThi.Columns.Add("Hoc_ky_thi")
                End If
                If Not tbDanhSachThi.Columns.Contains("Nam_hoc_thi") Then
                    tbDanhSachThi.Columns.Add("Nam_hoc_thi")
                End If
                If Not tbDanhSachThi.Columns.Contains("Ky_hieu_thi") Then
                    tbDanhSachThi.Columns.Add("Ky_hieu_thi")
                End If
                If Not tbDanhSachThi.Columns.Contains("TBCMH1") Then
                    tbDanhSachThi.Columns.Add("TBCMH1")
                End If
                If Not tbDanhSachThi.Columns.Contains("TBCMH_max") Then
                    tbDanhSachThi.Columns.Add("TBCMH_max")
                End If
                If Not tbDanhSachThi.Columns.Contains("Dot") Then
                    tbDanhSachThi.Columns.Add("Dot")
                End If
                If Not tbDanhSachThi.Columns.Contains("Ten_lop_tc") Then
                    tbDanhSachThi.Columns.Add("Ten_lop_tc")
                End If

                If tbDanhSachThi.Rows.Count > 0 Then
                    For i As Integer = 0 To tbDanhSachThi.Rows.Count - 1
                        dvSV1.RowFilter = "ID_sv=" & tbDanhSachThi.Rows(i)("ID_sv").ToString
                        If dvSV1.Count > 0 Then
                            tbDanhSachThi.Rows(i)("Dot") = dvSV1(0)("Dot").ToString
                            tbDanhSachThi.Rows(i)("Ten_lop_tc") = dvSV1(0)("Ten_lop_tc").ToString
                        End If
                        tbDanhSachThi.Rows(i)("Hoc_ky_thi") = tbDanhSachThi.Rows(i)("Hoc_ky_hp")
                        tbDanhSachThi.Rows(i)("Nam_hoc_thi") = tbDanhSachThi.Rows(i)("Nam_hoc_hp")
                        ' For repeat-course rows, TBCMH_max takes the row's TBCHP value. The other
                        ' sources leave TBCMH_max as their loader returned it.
                        tbDanhSachThi.Rows(i)("TBCMH_max") = tbDanhSachThi.Rows(i)("TBCHP")
                    Next
                End If
            Case 3
                Dim clsSVCT As New GarviLin.BLL.Business.ToChucThiDangKyCaiThienDiem_BLL
                tbDanhSachThi = clsSVCT.Load_DanhsachDangKyCaiThienDiem(mHoc_ky, mNam_hoc, HeKhoaKhoaLop1.ID_lop_list)
                ' The subject filter is set before the loop, and the loop walks DefaultView rather
                ' than Rows, so only this subject's registrations get the exam columns filled.
                tbDanhSachThi.DefaultView.RowFilter = "ID_mon=" & mID_mon.ToString
                If Not tbDanhSachThi.Columns.Contains("Hoc_ky_thi") Then
                    tbDanhSachThi.Columns.Add("Hoc_ky_thi")
                End If
                If Not tbDanhSachThi.Columns.Contains("Nam_hoc_thi") Then
                    tbDanhSachThi.Columns.Add("Nam_hoc_thi")
                End If
                If Not tbDanhSachThi.Columns.Contains("Ky_hieu_thi") Then
                    tbDanhSachThi.Columns.Add("Ky_hieu_thi")
                End If
                If Not tbDanhSachThi.Columns.Contains("TBCMH1") Then
                    tbDanhSachThi.Columns.Add("TBCMH1")
                End If
                If Not tbDanhSachThi.Columns.Contains("TBCMH_max") Then
                    tbDanhSachThi.Columns.Add("TBCMH_max")
                End If
                If Not tbDanhSachThi.Columns.Contains("Dot") Then
                    tbDanhSachThi.Columns.Add("Dot")
                End If
                If Not tbDanhSachThi.Columns.Contains("Ten_lop_tc") Then
                    tbDanhSachThi.Columns.Add("Ten_lop_tc")
                End If
                If tbDanhSachThi.DefaultView.Count > 0 Then
                    For i As Integer = 0 To tbDanhSachThi.DefaultView.Count - 1
                        tbDanhSachThi.DefaultView(i)("Hoc_ky_thi") = tbDanhSachThi.DefaultView(i)("Hoc_ky")
                        tbDanhSachThi.DefaultView(i)("Nam_hoc_thi") = tbDanhSachThi.DefaultView(i)("Nam_hoc").ToString
                        ' Improvement rows take their semester and year from the registration
                        ' itself, plus the code NC, the same code btnAdd writes for index 3.
                        tbDanhSachThi.DefaultView(i)("Ky_hieu_thi") = "NC"
                    Next
                End If

            Case 4
                Dim nLan_xet As Integer = 0
                If cmbLan_xet_thi_tot_nghiep.Text <> "" Then
                    nLan_xet = cmbLan_xet_thi_tot_nghiep.SelectedIndex + 1
                End If
                Dim clsSV As New GarviLin.BLL.Business.XetDoAnKhoaLuanVaThiTotNghiep_BLL

                ' The graduation list is queried by the year in cmbNam_hoc, not by mNam_hoc.
                tbDanhSachThi = clsSV.Load_DanhSachSinhVien_ThiTotNghiep(cmbNam_hoc.Text, HeKhoaKhoaLop1.objLop1).Table
                If tbDanhSachThi.Rows.Count > 0 Then
                    If Not tbDanhSachThi.Columns.Contains("Chon") Then
                        tbDanhSachThi.Columns.Add("Chon", GetType(System.Boolean))
                    End If
                    If Not tbDanhSachThi.Columns.Contains("Ky_hieu_thi") Then
                        tbDanhSachThi.Columns.Add("Ky_hieu_thi")
                    End If
                    If Not tbDanhSachThi.Columns.Contains("Hoc_ky_thi") Then
                        tbDanhSachThi.Columns.Add("Hoc_ky_thi")
                    End If
                    If Not tbDanhSachThi.Columns.Contains("Nam_hoc_thi") Then
                        tbDanhSachThi.Columns.Add("Nam_hoc_thi")
                    End If
                    If Not tbDanhSachThi.Columns.Contains("TBCMH1") Then
                        tbDanhSachThi.Columns.Add("TBCMH1")
                    End If
                    If Not tbDanhSachThi.Columns.Contains("TBCMH_max") Then
                        tbDanhSachThi.Columns.Add("TBCMH_max")
                    End If
                    If Not tbDanhSachThi.Columns.Contains("Dot") Then
                        tbDanhSachThi.Columns.Add("Dot")
                    End If
                    If Not tbDanhSachThi.Columns.Contains("Ten_lop_tc") Then
                        tbDanhSachThi.Columns.Add("Ten_lop_tc")
                    End If

                    ' Each row starts unticked, with the combo period and the code
                    ' THI_TOT_NGHIEP_LAN_1. btnAdd writes TN instead into the chosen row.
                    For i As Integer = 0 To tbDanhSachThi.Rows.Count - 1
                        tbDanhSachThi.Rows(i)("Chon") = False
                        tbDanhSachThi.Rows(i)("Hoc_ky_thi") = cmbHoc_ky.SelectedValue
                        tbDanhSachThi.Rows(i)("Nam_hoc_thi") = cmbNam_hoc.Text
                        tbDanhSachThi.Rows(i)("Ky_hieu_thi") = "THI_TOT_NGHIEP_LAN_1"
                    Next
                End If

        End Select

        ' The grid binds the table's DefaultView, the same view that Fillter_Data, chkAll1 and
        ' btnAdd read back through DataSource.
        grdViewDanhSach.DataSource = tbDanhSachThi.DefaultView
        lblSo_sv.Text = tbDanhSachThi.DefaultView.Count

        ' Applies the current combo and text filters straight away, so the count and the
        ' empty-list message below reflect them.
        Fillter_Data(Nothing, Nothing)

        ' Checked after filtering, so the message also appears when rows were loaded but none pass
        ' the filters.
        If tbDanhSachThi.DefaultView.Count = 0 Then
            Thongbao("Không có sinh viên nào !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End If

    End Sub

    ''' <summary>
    ''' Sets Nop_tien_thi_lai to True on candidate rows whose student, semester and year appear in
    ''' the paid retake-fee list for these classes and this subject; all other rows keep False. Each
    ''' lookup uses the table's DefaultView filter, which is cleared at the end, so a RowFilter set
    ''' before the call does not survive it.
    ''' </summary>
    Private Sub CapNhatDaNopTienThiLai(ByRef dtDanhSachThi As DataTable, ByVal dsID_lop As String, ByVal ID_mon As Integer)
        Try
            ' The column is created as Boolean with default False, so rows already in the table
            ' read False. btnAdd relies on this when the paid-only box is ticked.
            If Not dtDanhSachThi.Columns.Contains("Nop_tien_thi_lai") Then
                Dim colNop_tien_thi_lai As New DataColumn("Nop_tien_thi_lai")
                colNop_tien_thi_lai.DataType = GetType(Boolean)
                colNop_tien_thi_lai.DefaultValue = False
                dtDanhSachThi.Columns.Add(colNop_tien_thi_lai)
            End If

            'Danh sách sinh viên thi lại đã nộp lệ phí
            Dim clsTochucThi As New TochucThi_BLL
            Dim dtThiLaiDaNopLePhi As DataTable = clsTochucThi.Load_DSSV_DaNop_LePhi_ThiLai(dsID_lop, ID_mon)

            For i As Integer = 0 To dtThiLaiDaNopLePhi.Rows.Count - 1
                ' For example, a paid row with ID_sv 15, Hoc_ky 2 and Nam_hoc N gives the filter
                ' ID_sv=15 AND Hoc_ky_thi=2 AND Nam_hoc_thi='N'. Only the first matching candidate
                ' row is flagged.
                dtDanhSachThi.DefaultView.RowFilter = "ID_sv=" & dtThiLaiDaNopLePhi.Rows(i)("ID_sv").ToString & " AND Hoc_ky_thi=" & dtThiLaiDaNopLePhi.Rows(i)("Hoc_ky").ToString & " AND Nam_hoc_thi='" & dtThiLaiDaNopLePhi.Rows(i)("Nam_hoc").ToString & "'"
                If dtDanhSachThi.DefaultView.Count > 0 Then
                    dtDanhSachThi.DefaultView(0)("Nop_tien_thi_lai") = True
                End If
            Next
            dtDanhSachThi.DefaultView.RowFilter = ""
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Loads only after Load has finished, and only when a subject was given and a source is
    ''' selected. The cursor is reset on both the normal path and the error path.
    ''' </summary>
    Private Sub cmdSeach_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSeach.Click
        Try
            If Not Loader Then
                Exit Sub
            End If

            If mID_mon > 0 And cmbLocTheo.SelectedIndex >= 0 Then
                ' Thực hiện xử lý lấy danh sách sinh viên
                Me.Cursor = Cursors.WaitCursor
                Load_SinhVien()
                Me.Cursor = Cursors.Default
            End If

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End Try
    End Sub

    ''' <summary>
    ''' Also wired to cmbLan_xet_thi_tot_nghiep, so changing either combo reloads from the data
    ''' source instead of only refiltering.
    ''' </summary>
    Private Sub cmbLocTheo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLocTheo.SelectedIndexChanged, cmbLan_xet_thi_tot_nghiep.SelectedIndexChanged
        Try
            cmdSeach_Click(Nothing, Nothing)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the candidate view's RowFilter from scratch on each call, starting from 1 = 1 so
    ''' every clause can begin with And. For example, semester 2, batch 1 and class text K give 1 =
    ''' 1 And Hoc_ky_thi = '2' And Dot=1 And Ten_lop_tc like'K%'. The student-code and group values
    ''' are read on every call, but changes to those controls are not wired to this handler.
    ''' </summary>
    Private Sub Fillter_Data(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDot.SelectedIndexChanged, cmbHoc_ky.SelectedIndexChanged, cmbNam_hoc.SelectedIndexChanged, txtLop_tc.TextChanged
        Dim dv As DataView
        Dim sFillter As String
        Try
            ' Does nothing until Load_SinhVien has bound a view.
            If Not grdViewDanhSach.DataSource Is Nothing Then
                dv = grdViewDanhSach.DataSource
                sFillter = "1 = 1"
                ' A semester of 0 or less adds no semester clause. The values are quoted because
                ' the stamped columns hold text.
                If cmbHoc_ky.SelectedValue > 0 Then sFillter = sFillter & " And Hoc_ky_thi = '" & cmbHoc_ky.SelectedValue.ToString & "'"

                If cmbNam_hoc.SelectedIndex >= 0 Then sFillter = sFillter & " And Nam_hoc_thi = '" & cmbNam_hoc.Text.ToString & "'"

                If cmbDot.SelectedIndex >= 0 Then sFillter = sFillter & " And Dot=" & cmbDot.Text

                ' Single quotes are doubled so that a typed quote cannot break the filter string.
                ' The credit class matches by prefix, and the student code matches anywhere in the
                ' value.
                If txtLop_tc.Text <> "" Then sFillter = sFillter & " And Ten_lop_tc like'" & txtLop_tc.Text.Replace("'", "''") & "%'"

                If txtMa_sv.Text <> "" Then sFillter = sFillter & " And Ma_sv like '%" & txtMa_sv.Text.Replace("'", "''") & "%'"

                ' For unit MITEZO only, faculty, intake and major from HeKhoaKhoaLop1 narrow the
                ' list. Each applies only when its value is above zero and the column exists.
                If gDon_vi_su_dung = "MITEZO" Then
                    If HeKhoaKhoaLop1.ID_khoa > 0 Then
                        If dv.Table.Columns.Contains("ID_khoa") Then
                            sFillter = sFillter & " And ID_khoa = " & HeKhoaKhoaLop1.ID_khoa.ToString
                        End If
                    End If
                    If HeKhoaKhoaLop1.Khoa_hoc > 0 Then
                        If dv.Table.Columns.Contains("Khoa_hoc") Then
                            sFillter = sFillter & " And Khoa_hoc = " & HeKhoaKhoaLop1.Khoa_hoc.ToString
                        End If
                    End If
                    If HeKhoaKhoaLop1.ID_chuyen_nganh > 0 Then
                        If dv.Table.Columns.Contains("ID_chuyen_nganh") Then
                            sFillter = sFillter & " And ID_chuyen_nganh = " & HeKhoaKhoaLop1.ID_chuyen_nganh.ToString
                        End If
                    End If
                End If

                ' The group is matched by position: the item at index 0 selects Ten_to = 1, and
                ' index 2 selects Ten_to = 3. The clause is skipped when the loaded table has no
                ' Ten_to column.
                If cmbTo.SelectedIndex >= 0 And dv.Table.Columns.Contains("Ten_to") Then sFillter = sFillter & " And Ten_to = " & (cmbTo.SelectedIndex + 1).ToString

                ' Setting the filter on the bound view updates the grid, and reassigning
                ' DataSource keeps the grid bound to this same view.
                dv.RowFilter = sFillter
                lblSo_sv.Text = dv.Count
                grdViewDanhSach.DataSource = dv
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Ticks or clears Chon only on the rows the current filter shows; hidden rows keep their
    ''' state.
    ''' </summary>
    Private Sub chkAll1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAll1.CheckedChanged
        Dim dv As DataView = grdViewDanhSach.DataSource
        If Not (dv Is Nothing) Then
            For i As Integer = 0 To dv.Count - 1
                dv(i)("Chon") = chkAll1.Checked
            Next
        End If
    End Sub

    ''' <summary>
    ''' Does the same for the chosen grid, so btnDel acts on exactly the rows that are visible
    ''' there.
    ''' </summary>
    Private Sub chkAll2_CheckedChanged(sender As Object, e As EventArgs) Handles chkAll2.CheckedChanged
        Dim dv As DataView = grdViewDanhSachChon.DataSource
        If Not (dv Is Nothing) Then
            For i As Integer = 0 To dv.Count - 1
                dv(i)("Chon") = chkAll2.Checked
            Next
        End If
    End Sub

    ''' <summary>
    ''' If a box was ticked, clearing it raises its handler, which unticks the rows still visible in
    ''' that grid.
    ''' </summary>
    Private Sub reset_control()
        chkAll1.Checked = False
        chkAll2.Checked = False
    End Sub

    ''' <summary>
    ''' Moves each ticked, visible candidate into the chosen table as a new row and deletes it from
    ''' the candidate table. A student whose ID_sv is already in the chosen list stays where they
    ''' are. With chkNop_tien_thi_lai ticked, only rows whose Nop_tien_thi_lai is True move, so a
    ''' source without that column moves nothing.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Try
            chkAll1.Focus()

            Dim dvSearch As New DataView
            Dim dvAdd As New DataView
            Dim nSoSVCapNhat As Integer = 0
            dvSearch = grdViewDanhSach.DataSource
            dvAdd = grdViewDanhSachChon.DataSource

            ' Find searches on the sort key, so the chosen view is sorted by ID_sv for the
            ' duplicate check and sorted by Ma_sv again for display once rows were added.
            dvAdd.Sort = "ID_sv"
            ' Walks backwards because a deleted row leaves the view at once, which would shift the
            ' positions of rows not yet visited.
            For i As Integer = dvSearch.Count - 1 To 0 Step -1
                If CBool(dvSearch.Item(i)("Chon")) AndAlso dvAdd.Find(dvSearch.Item(i)("ID_SV")) < 0 Then
                    If Not chkNop_tien_thi_lai.Checked Or (chkNop_tien_thi_lai.Checked AndAlso dvSearch.Table.Columns.Contains("Nop_tien_thi_lai") AndAlso CBool(dvSearch.Item(i)("Nop_tien_thi_lai"))) Then
                        Dim frow As DataRow = dvAdd.Table.NewRow
                        ' The value 0 becomes False in the Boolean Chon column, so moved rows
                        ' arrive unticked.
                        frow("Chon") = 0
                        frow("ID_sv") = dvSearch.Item(i)("ID_sv")
                        frow("Ma_sv") = dvSearch.Item(i)("Ma_sv")
                        frow("Ho_ten") = dvSearch.Item(i)("Ho_ten")
                        frow("Ngay_sinh") = dvSearch.Item(i)("Ngay_sinh")
                        frow("Ten_lop") = dvSearch.Item(i)("Ten_lop")
                        frow("ID_lop") = dvSearch.Item(i)("ID_lop")

                        ' Index 0 sets no code, so rows taken from the class list keep Ky_hieu_thi
                        ' empty.
                        If cmbLocTheo.SelectedIndex = 1 Then
                            frow("Ky_hieu_thi") = "TL"
                        ElseIf cmbLocTheo.SelectedIndex = 2 Then
                            frow("Ky_hieu_thi") = "HL"
                        ElseIf cmbLocTheo.SelectedIndex = 3 Then
                            frow("Ky_hieu_thi") = "NC"
                        ElseIf cmbLocTheo.SelectedIndex = 4 Then
                            frow("Ky_hieu_thi") = "TN"
                        End If
                        frow("Hoc_ky_thi") = dvSearch.Item(i)("Hoc_ky_thi")
                        frow("Nam_hoc_thi") = dvSearch.Item(i)("Nam_hoc_thi")
                        frow("TBCMH1") = dvSearch.Item(i)("TBCMH1")
                        frow("TBCMH_max") = dvSearch.Item(i)("TBCMH_max")
                        ' Only credit mode copies the batch and the credit-class name.
                        If Not mNien_che Then
                            frow("Dot") = dvSearch.Item(i)("Dot")
                            frow("Ten_lop_tc") = dvSearch.Item(i)("Ten_lop_tc")
                        End If

                        dvAdd.Table.Rows.Add(frow)
                        dvSearch.Item(i).Row.Delete()
                        nSoSVCapNhat = nSoSVCapNhat + 1
                    End If
                End If
            Next

            If nSoSVCapNhat > 0 Then
                dvAdd.Sort = "Ma_sv"
                ' AcceptChanges makes the deletions and additions final in both tables, including
                ' the caller's table.
                dvSearch.Table.AcceptChanges()
                dvAdd.Table.AcceptChanges()
                lblSo_sv_chon.Text = dvAdd.Count
                lblSo_sv.Text = dvSearch.Count
            Else
                Thongbao("Bạn hãy chọn sinh viên để thêm ", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
            reset_control()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' The reverse of btnAdd: moves ticked chosen rows back into the candidate table, keeping their
    ''' exam code and period. No duplicate or paid-fee check is made in this direction.
    ''' </summary>
    Private Sub btnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDel.Click
        Try
            chkAll1.Focus()

            Dim dvSearch As New DataView
            Dim dvAdd As New DataView
            Dim nSoSVCapNhat As Integer = 0
            dvSearch = grdViewDanhSach.DataSource
            dvAdd = grdViewDanhSachChon.DataSource
            If dvAdd Is Nothing Then Exit Sub
            ' When no candidate view is bound yet, the rows go into a schema copy of the chosen
            ' table that only this local view holds.
            If dvSearch Is Nothing Then dvSearch = New DataView(dvAdd.Table.Clone())

            ' Walks backwards for the same reason as btnAdd: deleted rows leave the view and would
            ' shift the positions still to visit.
            For i As Integer = dvAdd.Count - 1 To 0 Step -1
                If CBool(dvAdd.Item(i)("Chon")) Then
                    Dim frow As DataRow = dvSearch.Table.NewRow
                    frow("Chon") = False
                    frow("ID_sv") = dvAdd.Item(i)("ID_sv")
                    frow("Ma_sv") = dvAdd.Item(i)("Ma_sv")
                    frow("Ho_ten") = dvAdd.Item(i)("Ho_ten")
                    frow("Ngay_sinh") = dvAdd.Item(i)("Ngay_sinh")
                    frow("Ten_lop") = dvAdd.Item(i)("Ten_lop")
                    frow("ID_lop") = dvAdd.Item(i)("ID_lop")
                    frow("Ky_hieu_thi") = dvAdd.Item(i)("Ky_hieu_thi")
                    frow("Hoc_ky_thi") = dvAdd.Item(i)("Hoc_ky_thi")
                    frow("Nam_hoc_thi") = dvAdd.Item(i)("Nam_hoc_thi")
                    frow("TBCMH1") = dvAdd.Item(i)("TBCMH1")
                    frow("TBCMH_max") = dvAdd.Item(i)("TBCMH_max")
                    If Not mNien_che Then
                        frow("Dot") = dvAdd.Item(i)("Dot")
                        frow("Ten_lop_tc") = dvAdd.Item(i)("Ten_lop_tc")
                    End If

                    dvSearch.Table.Rows.Add(frow)
                    dvAdd.Item(i).Row.Delete()
                    nSoSVCapNhat = nSoSVCapNhat + 1
                End If
            Next

            If nSoSVCapNhat > 0 Then
                dvSearch.Table.AcceptChanges()
                dvAdd.Table.AcceptChanges()
                lblSo_sv_chon.Text = dvAdd.Count
                lblSo_sv.Text = dvSearch.Count
            Else
                Thongbao("Bạn hãy chọn sinh viên để xoá ", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
            reset_control()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Tag 1 tells the caller to keep the chosen list. The chosen table already holds every move
    ''' made, whichever button closes the dialog.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        chkAll1.Focus()
        Me.Tag = 1
        Me.Close()
    End Sub

    ''' <summary>
    ''' Tag 0 reports a cancel; the moves already applied to the caller's table are not undone here.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Tag = 0
        Me.Close()
    End Sub

    ''' <summary>
    ''' Only the caller writes this flag. When it is True, Load also unlocks the faculty combo for
    ''' every unit.
    ''' </summary>
    Public Property Mon_chung() As Boolean
        Get
            Return mMon_chung
        End Get
        Set(ByVal value As Boolean)
            mMon_chung = value
        End Set
    End Property
    Private mMon_chung As Boolean

End Class

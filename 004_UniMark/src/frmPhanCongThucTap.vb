''' <summary>
''' Assigns students to a placement period and school year by moving them between two grids:
''' grdViewDanhSach lists students not yet assigned, and grdViewNoiThucTap lists existing records
''' from DanhSachThuctap_BLL. PhanCongThucTap is the central reload: it runs whenever the
''' HeKhoaKhoaLop1 selection or the place, period or year combos change. It rebuilds both grids and
''' keeps the class list in dsID_lop and the business object in mclsDSTT, which the add and remove
''' handlers reuse afterwards. Those handlers write through mclsDSTT, so PhanCongThucTap must have
''' run first. Text boxes for code and name filter the grids through DataView.RowFilter.
''' </summary>
Public Class frmPhanCongThucTap
    ''' <summary>
    ''' Class id list from HeKhoaKhoaLop1.ID_lop_list, cached by PhanCongThucTap so that removing
    ''' records and reloading afterwards query the same classes.
    ''' </summary>
    Private dsID_lop As String = "0"
    ''' <summary>
    ''' Unassigned students: the roster from Load_DanhSachXetThucTap minus every student already in
    ''' the placement list; remove-handling adds rows back here directly.
    ''' </summary>
    Private mdtDanhSachSinhVien As New DataTable
    ''' <summary>
    ''' Created only inside PhanCongThucTap; the add and remove handlers call it, so they depend on
    ''' a prior reload.
    ''' </summary>
    Private mclsDSTT As GarviLin.BLL.Business.DanhSachThuctap_BLL
    ''' <summary>
    ''' Stays False until Load finishes, so combo and selection events raised while the form is
    ''' being filled do not trigger database reloads.
    ''' </summary>
    Private mLoader As Boolean = False

    Private Sub frmPhanCongThucTap_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        HeKhoaKhoaLop1.Load_HeKhoaKhoa()
        LoadComBox()
        Add_Namhoc(cmbNam_hoc)
        SetUpDataGridView(grdViewDanhSach)
        SetUpDataGridView(grdViewNoiThucTap)

        SetQuyenTruyCap(Nothing, btnThem, Nothing, btnXoa)
        ' Selecting the first period raises SelectedIndexChanged, but mLoader is still False here,
        ' so no reload happens yet.
        cmbDot_thuc_tap.SelectedIndex = 0

        mLoader = True
    End Sub
    ''' <summary>
    ''' Reloads only after the hierarchy control reports every level (he, khoa, khoa hoc, chuyen
    ''' nganh) as positive; cmdSave also calls this to refresh.
    ''' </summary>
    Private Sub HeKhoaKhoaLop1_HeKhoaKhoaChuyenNganhLop_Selected_() Handles HeKhoaKhoaLop1.HeKhoaKhoaChuyenNganhLop_Selected_
        Try
            If mLoader = True And HeKhoaKhoaLop1.ID_he > 0 And HeKhoaKhoaLop1.ID_khoa > 0 And HeKhoaKhoaLop1.Khoa_hoc > 0 And HeKhoaKhoaLop1.ID_chuyen_nganh > 0 Then
                Call PhanCongThucTap()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Paints a vertical gradient (90 degrees) from gBgColor1 at the top to gBgColor2 at the bottom
    ''' over the whole form, then releases the brush.
    ''' </summary>
    Private Sub frmPhanCongThucTap_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim myBrush As Brush
        Dim r As New System.Drawing.Rectangle(0, 0, Me.Width, Me.Height)
        myBrush = New System.Drawing.Drawing2D.LinearGradientBrush(r, gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(myBrush, 0, 0, Me.Width, Me.Height)
        myBrush.Dispose()
    End Sub
    ''' <summary>
    ''' Each DanhMuc_Load call takes a table name, its id column and its display column, and
    ''' FillCombo binds the result to one combo.
    ''' </summary>
    Private Sub LoadComBox()
        Dim clsDM As New GarviLin.BLL.Business.DanhMuc_BLL
        Dim dt As New DataTable
        dt = clsDM.DanhMuc_Load("svNoiThucTap", "ID_noi_thuc_tap", "Noi_thuc_tap")
        FillCombo(cmbNoiThucTap, dt)

        dt = clsDM.DanhMuc_Load("tkbBoMon", "ID_bm", "Bo_mon")
        FillCombo(cmbID_bm, dt)


        dt = clsDM.DanhMuc_Load("tkbGiaoVien", "ID_cb", "Ho_ten")
        FillCombo(cmbID_giao_vien, dt)

    End Sub
    ''' <summary>
    ''' Does nothing until the hierarchy control has a class list; otherwise both grids keep their
    ''' previous data.
    ''' </summary>
    Public Sub PhanCongThucTap()
        Try
            If Not HeKhoaKhoaLop1.ID_lop_list_new Is Nothing Then
                dsID_lop = HeKhoaKhoaLop1.ID_lop_list
                mclsDSTT = New GarviLin.BLL.Business.DanhSachThuctap_BLL
                ' The period is the combo position plus one, so the first entry queries period 1.
                Dim dtDSTT As DataTable = mclsDSTT.DanhSachThucTap(dsID_lop, cmbDot_thuc_tap.SelectedIndex + 1, cmbNam_hoc.SelectedValue)
                Dim dvDSTT As DataView = dtDSTT.DefaultView
                If cmbNoiThucTap.Text <> "" Then
                    ' Single quotes are doubled so the place name stays one RowFilter literal,
                    ' e.g. O'Hara becomes 'O''Hara'.
                    dvDSTT.RowFilter = "Noi_thuc_tap = '" & cmbNoiThucTap.Text.Replace("'", "''") & "'"
                Else
                    ' An always-true filter shows every record when no place is chosen.
                    dvDSTT.RowFilter = "1 = 1"
                End If

                grdViewNoiThucTap.DataSource = dvDSTT
                Dim clsDSxetTT As New GarviLin.BLL.Business.DanhSachXetThuc_BLL
                mdtDanhSachSinhVien = clsDSxetTT.Load_DanhSachXetThucTap(dsID_lop, 0)
                ' Removes from the roster each student who already has a placement record,
                ' matching ID_sv as strings; with roster A, B, C and B assigned, the left grid
                ' shows A and C and the counter shows 2.
                For i As Integer = 0 To dtDSTT.Rows.Count - 1
                    ' Scans backwards and stops at the first match, so only one roster row is
                    ' removed per placement record.
                    For k As Integer = mdtDanhSachSinhVien.Rows.Count - 1 To 0 Step -1
                        If dtDSTT.Rows(i)("ID_sv").ToString = mdtDanhSachSinhVien.Rows(k)("ID_sv").ToString Then
                            mdtDanhSachSinhVien.Rows(k).Delete()
                            Exit For
                        End If
                    Next
                    ' Committing after each outer pass physically drops the deleted row, so the
                    ' next scan never reads a deleted row, which would throw.
                    mdtDanhSachSinhVien.AcceptChanges()
                Next

                grdViewDanhSach.DataSource = mdtDanhSachSinhVien.DefaultView
                ' Counts the new unfiltered view, so any earlier code or name filter is cleared by
                ' a reload.
                labSo_ban_ghi.Text = mdtDanhSachSinhVien.DefaultView.Count
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub btnThem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnThem.Click
        Try
            txtMa_sv.Focus()
            ' The place and both date pickers are required; because of this guard, the Checked
            ' tests further down always pass.
            If cmbNoiThucTap.Text.Trim = "" Or Not dtpTu_ngay_thuc_tap.Checked Or Not dtpDen_ngay_thuc_tap.Checked Then
                Thongbao("Bạn phải chọn nơi thực tập, từ ngày, đến ngày cho sinh viên !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            If grdViewDanhSach.CurrentRow Is Nothing Then Exit Sub
            Dim dvDanhSach As DataView = grdViewDanhSach.DataSource
            Dim dvDanhSachTHucTap As DataView = grdViewNoiThucTap.DataSource
            ' Iterates backwards because each assigned row is deleted from the view, which shrinks
            ' dvDanhSach.Count and shifts later indexes.
            For i As Integer = dvDanhSach.Count - 1 To 0 Step -1
                ' Only rows whose Chon check box is ticked are assigned; rows hidden by the
                ' current filter are not visited.
                If dvDanhSach(i)("Chon") Then
                    Dim DanhSachThucTap = New GarviLin.Entity.Entity.DanhSachThuctap()
                    If Not IsDBNull(dvDanhSach(i)("Ngay_sinh")) Then DanhSachThucTap.Ngay_sinh = dvDanhSach(i)("Ngay_sinh")
                    DanhSachThucTap.ID_noi_thuc_tap = cmbNoiThucTap.SelectedValue
                    DanhSachThucTap.ID_sv = dvDanhSach(i)("ID_SV")
                    DanhSachThucTap.Ma_sv = dvDanhSach(i)("Ma_sv").ToString
                    DanhSachThucTap.Ho_ten = dvDanhSach(i)("Ho_ten").ToString
                    DanhSachThucTap.Ten_lop = dvDanhSach(i)("Ten_lop").ToString
                    DanhSachThucTap.Ghi_chu = ""
                    ' Group text and period come from the form controls, so every student in one
                    ' click shares them.
                    DanhSachThucTap.To_thuc_tap = cmbTo_thuc_tap.Text

                    DanhSachThucTap.Dot_thuc_tap = cmbDot_thuc_tap.SelectedIndex + 1
                    DanhSachThucTap.Nam_hoc = cmbNam_hoc.SelectedValue
                    DanhSachThucTap.ID_giao_vien = cmbID_giao_vien.SelectedValue
                    If dtpTu_ngay_thuc_tap.Checked Then DanhSachThucTap.Tu_ngay_thuc_tap = dtpTu_ngay_thuc_tap.Value.Date
                    If dtpDen_ngay_thuc_tap.Checked Then DanhSachThucTap.Den_ngay_thuc_tap = dtpDen_ngay_thuc_tap.Value.Date
                    ' mclsDSTT exists only after PhanCongThucTap has run; the record is stored
                    ' with the combo's place id, teacher and the picker dates.
                    mclsDSTT.Insert_DanhSachThuctap(DanhSachThucTap)
                    ' Removes the student from the left grid at once; the full reload below
                    ' rebuilds both grids anyway.
                    dvDanhSach(i).Row.Delete()
                End If
            Next
            Call PhanCongThucTap()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Removing a record moves the student back to the roster table locally and deletes the stored
    ''' record by student, period and year.
    ''' </summary>
    Private Sub btnXoa1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnXoa.Click
        Try
            Dim dvDanhSachTHucTap As DataView = grdViewNoiThucTap.DataSource
            ' Iterates forward without deleting from this view, so indexes stay stable while
            ' records are removed in the database.
            For i As Integer = 0 To dvDanhSachTHucTap.Count - 1
                If dvDanhSachTHucTap(i)("Chon") Then
                    Dim r As DataRow = mdtDanhSachSinhVien.NewRow
                    r("ID_SV") = dvDanhSachTHucTap(i)("ID_sv")
                    r("Ma_sv") = dvDanhSachTHucTap(i)("Ma_sv")
                    r("Ho_ten") = dvDanhSachTHucTap(i)("Ho_ten")
                    If Not IsDBNull(dvDanhSachTHucTap(i)("Ngay_sinh")) Then r("Ngay_sinh") = dvDanhSachTHucTap(i)("Ngay_sinh")
                    r("Ten_lop") = dvDanhSachTHucTap(i)("Ten_lop")
                    ' Returned students come back unticked, so a later add does not reassign them
                    ' by accident.
                    r("Chon") = False
                    mdtDanhSachSinhVien.Rows.Add(r)
                    mclsDSTT.Delete_DanhSachThuctap(dvDanhSachTHucTap(i)("ID_sv"), cmbDot_thuc_tap.SelectedIndex + 1, cmbNam_hoc.SelectedValue)
                End If
            Next
            ' Reloads the placement list for the cached classes, but without the place filter that
            ' PhanCongThucTap applies, so all places show.
            grdViewNoiThucTap.DataSource = mclsDSTT.DanhSachThucTap(dsID_lop, cmbDot_thuc_tap.SelectedIndex + 1, cmbNam_hoc.SelectedValue).DefaultView
            grdViewDanhSach.DataSource = mdtDanhSachSinhVien.DefaultView
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try


    End Sub

    ''' <summary>
    ''' Ticks or unticks every row currently visible in the roster grid; rows hidden by a filter
    ''' keep their state.
    ''' </summary>
    Private Sub optAll1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAll1.CheckedChanged
        Dim dv As DataView = grdViewDanhSach.DataSource
        If dv Is Nothing Then Exit Sub
        For i As Integer = 0 To dv.Count - 1
            dv(i)("Chon") = optAll1.Checked
        Next

    End Sub
    ''' <summary>
    ''' Same as optAll1 but for the placement grid, which feeds remove, print and the Chon test in
    ''' btnXoa.
    ''' </summary>
    Private Sub optAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAll.CheckedChanged
        Dim dv As DataView = grdViewNoiThucTap.DataSource
        If dv Is Nothing Then Exit Sub
        For i As Integer = 0 To dv.Count - 1
            dv(i)("Chon") = optAll.Checked
        Next

    End Sub

    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        Cursor = Cursors.WaitCursor
        Try
            If grdViewNoiThucTap.DataSource IsNot Nothing Then
                Dim dv As DataView = grdViewNoiThucTap.DataSource
                Dim tieude1 As String = "DANH SÁCH PHÂN CÔNG THỰC TẬP TỐT NGHIỆP"
                ' The subtitle takes the place from the first visible row, so the view needs at
                ' least one row; an empty one ends in the catch.
                Dim tieude2 As String = "Địa điểm: " & dv(0)("Noi_thuc_tap").ToString
                Dim ban_hanh As String = HeKhoaKhoaLop1.Tieu_de.ToUpper
                Dim report As frmReportView = New frmReportView()
                ' Passes the current view, so any place, code or name filter also limits the
                ' report.
                report.ShowDialog("DanhSachPhanCongThucTapTotNghiep", dv, tieude1, tieude2, ban_hanh, "", False)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Cursor = Cursors.Default

    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Cursor = Cursors.WaitCursor
        Try
            Dim xls As New GarviLin.UniLibrary.ExportToExcel
            ' Exports the placement grid as displayed, in Times New Roman 12.
            xls.ExportFromDataGridViewToExcel(grdViewNoiThucTap, Nothing, 1, 1, "Times New Roman", 12)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Cursor = Cursors.Default
    End Sub


    Private Sub txtMa_sv_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMa_sv.Leave
        Try
            If mLoader = True Then
                ' The filter is reapplied even when a grid is empty, so an earlier filter can be cleared.
                Fillter1()
                Fillter2()
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Private Sub txtHo_ten_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtHo_ten.Leave
        Try
            If grdViewDanhSach.DataSource Is Nothing Then Exit Sub
            Dim dv As DataView = grdViewDanhSach.DataSource
            Dim str As String = ""
            str = "1=1"
            ' Applies the same filter as Fillter1 to the roster grid only; leaving the code box
            ' filters both grids.
            If txtMa_sv.Text.Trim() <> "" Then str += " AND Ma_sv like'%" & txtMa_sv.Text.Trim.Replace("'", "''") & "%'"
            If txtHo_ten.Text.Trim() <> "" Then str += " AND Ho_ten like'%" & txtHo_ten.Text.Trim.Replace("'", "''") & "%'"
            dv.RowFilter = str
            grdViewDanhSach.DataSource = dv
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Private Sub Fillter1()

        If grdViewDanhSach.DataSource Is Nothing Then Exit Sub
        Dim dv As DataView = grdViewDanhSach.DataSource
        Dim str As String = ""
        ' Starting from an always-true term lets each criterion begin with AND, and leaves every
        ' row visible when both boxes are empty.
        str = "1=1"
        ' LIKE with % on both sides matches anywhere in the text; code 12 and an empty name give
        ' the filter 1=1 AND Ma_sv like'%12%'.
        If txtMa_sv.Text.Trim() <> "" Then str += " AND Ma_sv like'%" & txtMa_sv.Text.Trim.Replace("'", "''") & "%'"
        If txtHo_ten.Text.Trim() <> "" Then str += " AND Ho_ten like'%" & txtHo_ten.Text.Trim.Replace("'", "''") & "%'"
        dv.RowFilter = str
        grdViewDanhSach.DataSource = dv


    End Sub
    Private Sub Fillter2()

        ' The placement grid is filtered with the same code and name terms, so both grids can be
        ' narrowed to one student.
        If grdViewNoiThucTap.DataSource Is Nothing Then Exit Sub
        Dim dv As DataView = grdViewNoiThucTap.DataSource
        Dim str As String = ""
        str = "1=1"
        If txtMa_sv.Text.Trim() <> "" Then str += " AND Ma_sv like'%" & txtMa_sv.Text.Trim.Replace("'", "''") & "%'"
        If txtHo_ten.Text.Trim() <> "" Then str += " AND Ho_ten like'%" & txtHo_ten.Text.Trim.Replace("'", "''") & "%'"
        dv.RowFilter = str
        grdViewNoiThucTap.DataSource = dv


    End Sub
    ''' <summary>
    ''' Writes grid edits to group and note for each visible placement row, and applies the two
    ''' picker dates to every row, or Nothing when a picker is unchecked.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            lblHoTen.Focus()
            Dim dvDanhSachTHucTap As DataView = grdViewNoiThucTap.DataSource
            ' One entity object is filled and sent for each row in turn.
            Dim DanhSachThucTap = New GarviLin.Entity.Entity.DanhSachThuctap()
            Dim clsDanhSachThucTap As New GarviLin.BLL.Business.DanhSachThuctap_BLL
            For i As Integer = 0 To dvDanhSachTHucTap.Count - 1
                If Not IsDBNull(dvDanhSachTHucTap(i)("Ngay_sinh")) Then DanhSachThucTap.Ngay_sinh = dvDanhSachTHucTap(i)("Ngay_sinh")
                DanhSachThucTap.ID_noi_thuc_tap = dvDanhSachTHucTap(i)("ID_noi_thuc_tap")
                DanhSachThucTap.ID_sv = dvDanhSachTHucTap(i)("ID_SV")
                DanhSachThucTap.Ma_sv = dvDanhSachTHucTap(i)("Ma_sv").ToString
                DanhSachThucTap.Ghi_chu = dvDanhSachTHucTap(i)("Ghi_chu").ToString
                DanhSachThucTap.To_thuc_tap = dvDanhSachTHucTap(i)("To_thuc_tap").ToString
                If dtpTu_ngay_thuc_tap.Checked Then
                    DanhSachThucTap.Tu_ngay_thuc_tap = dtpTu_ngay_thuc_tap.Value.Date
                Else
                    DanhSachThucTap.Tu_ngay_thuc_tap = Nothing
                End If
                If dtpDen_ngay_thuc_tap.Checked Then
                    DanhSachThucTap.Den_ngay_thuc_tap = dtpDen_ngay_thuc_tap.Value.Date
                Else
                    DanhSachThucTap.Den_ngay_thuc_tap = Nothing
                End If
                ' The year is passed as the combo's text here, while the other calls pass its
                ' SelectedValue.
                clsDanhSachThucTap.Update_DanhSachThuctap(DanhSachThucTap, DanhSachThucTap.ID_sv, cmbDot_thuc_tap.SelectedIndex + 1, cmbNam_hoc.Text)
            Next
            Thongbao("Lưu danh sách phân công thực tập tốt nghiệp thành công!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            ' Refreshes through the selection handler, so the grids reload only when every
            ' hierarchy level is set.
            Call HeKhoaKhoaLop1_HeKhoaKhoaChuyenNganhLop_Selected_()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub
    ''' <summary>
    ''' Shared by the place, period and year combos; unlike the selection handler, it does not
    ''' require a chuyen nganh.
    ''' </summary>
    Private Sub cmbNoiThucTap_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbNoiThucTap.SelectedIndexChanged, cmbDot_thuc_tap.SelectedIndexChanged, cmbNam_hoc.SelectedIndexChanged
        Try
            If mLoader = True And HeKhoaKhoaLop1.ID_he > 0 And HeKhoaKhoaLop1.ID_khoa > 0 And HeKhoaKhoaLop1.Khoa_hoc > 0 Then
                PhanCongThucTap()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmbID_bm_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_bm.SelectedIndexChanged
        Try
            ' A department id of zero or below leaves the current teacher list unchanged.
            If cmbID_bm.SelectedValue > 0 Then
                Dim clsDanhMuc As New GarviLin.BLL.Business.DanhMuc_BLL
                ' The id is converted with CLng before being joined into the SQL, and the joins
                ' keep only staff linked to the chosen department.
                Dim dt As DataTable = clsDanhMuc.LoadDanhMuc("Select tkbGiaoVien.ID_cb ,tkbGiaoVien.Ho_ten, tkbGiaoVien.Ho_ten , Isnull(tkbBoMon.id_bm,0) id_bm from tkbGiaoVien left join tkbBoMonGiangVien ON tkbGiaoVien.ID_cb= tkbBoMonGiangVien.ID_cb left join tkbBoMon ON tkbBoMonGiangVien.ID_bm = tkbBoMon.ID_bm  where tkbBoMon.ID_bm =" + CLng(cmbID_bm.SelectedValue).ToString + " order by tkbBoMon.Bo_mon")
                FillCombo(cmbID_giao_vien, dt)
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnDia_diem_add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDia_diem_add.Click
        Try
            Dim frmDiaDiem As New GarviLin.Catalogue.frmDMNoiThucTap
            frmDiaDiem.ShowDialog()
            ' The catalogue dialog sets Tag to 1 when places changed; only then is the place combo
            ' reloaded with the new entries.
            If frmDiaDiem.Tag = 1 Then
                Dim clsDM As New GarviLin.BLL.Business.DanhMuc_BLL
                Dim dt As New DataTable
                dt = clsDM.DanhMuc_Load("svNoiThucTap", "ID_noi_thuc_tap", "Noi_thuc_tap")
                FillCombo(cmbNoiThucTap, dt)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class

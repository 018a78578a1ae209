' Lists lecturers in a grid, lets the user narrow that list by faculty, department and name, and
' manages which subjects each lecturer teaches. The lecturer list is bound as a DataView, so the
' filter handlers only change its RowFilter and never query again; clicking a lecturer copies its
' ID_cb into mID_cb and loads that lecturer's subjects into grdViewMonDay. The add and remove
' subject buttons act on mID_cb and then reload that grid. Loader stays False until Load finishes,
' so filter and subject handlers fired while controls are being filled do nothing. Add and Edit
' reopen the frmGiaoVien dialog until the staff code is unique or the user leaves.
Imports GarviLin.Entity
Imports GarviLin.BLL.Business
Imports GarviLin.UniLibrary
Imports C1.Win.C1FlexGrid
Public Class frmGiaoVienList
    Inherits System.Windows.Forms.Form
#Region "Khai bao bien"
    ''' <summary>
    ''' Set True only as the last step of Load; until then, SelectedIndexChanged events raised while
    ''' the combos are filled return at once instead of filtering a grid that has no data.
    ''' </summary>
    Private Loader As Boolean = False
    ''' <summary>
    ''' ID of the lecturer whose subjects are on screen, written by LoadGiaoVienMonDay,
    ''' CheckSelectedGiangVien and cmdEdit_Click; 0 means none, and the subject add and remove
    ''' buttons then exit without doing anything.
    ''' </summary>
    Private mID_cb As Integer = 0
    Private mID_bm As Integer = 0
    Private mID_mon As Integer = 0
    ''' <summary>
    ''' Shared by listing, add, edit and delete; LoadDanhSachGiaoVien replaces it with a new
    ''' instance on each reload.
    ''' </summary>
    Dim objGiangVien_bll As New GiangVien_BLL()
#End Region

#Region "Dinh nghia ham"
    ''' <summary>
    ''' Called from Load before Loader is set, so selection changes caused by filling the combos are
    ''' ignored by cmb_SelectedIndexChanged.
    ''' </summary>
    Private Sub FillComboBox()
        Dim objBll As New DanhMuc_BLL
        FillCombo(Me.cmbKhoa, objBll.LoadDanhMuc("Select ID_khoa, Ten_khoa from svKhoa"))
        Dim objBoMon_bll As New BoMon_BLL()
        FillCombo(Me.cmbBoMon, objBoMon_bll.DanhMucBoMon())
    End Sub

    ''' <summary>
    ''' Binds the table's DefaultView, which is the same object the filter handler later casts back
    ''' from DataSource. A freshly loaded view has no RowFilter, so after a reload the count and the
    ''' grid show every lecturer until one of the filter controls changes again.
    ''' </summary>
    Private Sub LoadDanhSachGiaoVien()
        Try
            objGiangVien_bll = New GiangVien_BLL()
            Dim dvGiangVien As DataView = objGiangVien_bll.DanhSachGiaoVienList().DefaultView
            Me.grdViewGiangVien.DataSource = dvGiangVien
            Me.txtSo_sv.Text = CStr(dvGiangVien.Count)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Finds the current lecturer by using the grid row index as a position in the bound DataView,
    ''' stores its ID_cb in mID_cb and binds that lecturer's subjects. It returns quietly when the
    ''' grid is unbound or has no current row, and errors go back to the caller's handler.
    ''' </summary>
    Private Sub LoadGiaoVienMonDay()
        Try
            If Loader = False Then Exit Sub
            If Me.grdViewGiangVien.DataSource IsNot Nothing Then
                Dim dvGiangVien As DataView = Me.grdViewGiangVien.DataSource
                If Me.grdViewGiangVien.CurrentRow Is Nothing Then Exit Sub
                If Me.grdViewGiangVien.CurrentRow.Index >= 0 Then
                    If Loader = True Then
                        If Me.grdViewGiangVien.CurrentRow.Index >= 0 Then
                            mID_cb = dvGiangVien(grdViewGiangVien.CurrentRow.Index)("ID_cb")
                        End If
                    End If
                    ' When the BLL returns Nothing, the subjects previously bound stay on screen.
                    Dim dt As DataTable = objGiangVien_bll.Load_GiangVienMonDay(mID_cb)
                    If dt IsNot Nothing Then
                        Me.grdViewMonDay.DataSource = dt.DefaultView
                    End If
                Else
                    Thongbao("Bạn chưa chọn giảng viên !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Binds every subject. The select-all and add handlers read and write a "Chon" column on this
    ''' view, so the returned table has to contain it.
    ''' </summary>
    Private Sub Load_MonHoc()
        Try
            Dim oMon_BLL As New MonHoc_BLL
            Me.dgMonHoc.DataSource = oMon_BLL.DanhSachHocPhan.DefaultView
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Returns False when the grid has no current row; on success it also sets mID_cb to the
    ''' selected lecturer, which cmdDelete_Click then uses.
    ''' </summary>
    Private Function CheckSelectedGiangVien() As Boolean
        Dim dvGiangVien As DataView = Me.grdViewGiangVien.DataSource
        If Me.grdViewGiangVien.CurrentRow Is Nothing Then Return False
        Dim i As Integer = Me.grdViewGiangVien.CurrentRow.Index
        If i >= 0 Then
            mID_cb = dvGiangVien(i)("ID_cb")
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Same pattern for the assigned-subjects grid: stores the selected row's ID_mon in mID_mon and
    ''' shows a prompt when the row index is negative.
    ''' </summary>
    Private Function CheckSelectedMonDay() As Boolean
        Dim dvMonDay As DataView = Me.grdViewMonDay.DataSource
        Dim i As Integer = Me.grdViewMonDay.CurrentRow.Index
        If i >= 0 Then
            mID_mon = dvMonDay(i)("ID_mon")
            Return True
        Else
            Thongbao("Bạn chưa chọn môn dậy !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
            Return False
        End If
    End Function


    ''' <summary>
    ''' Copies one lecturer row into an entity for the edit dialog. The empty-string tests also
    ''' cover DBNull, whose ToString is empty, so NULL columns leave the entity's defaults; numeric
    ''' IDs are parsed from their text with CInt.
    ''' </summary>
    Private Function ConvertingGiangVien(ByVal drGiangVien As DataRow) As Entity.GiangVien
        Dim oGiangVien As New Entity.GiangVien
        Try
            If drGiangVien("ID_cb").ToString <> "" Then oGiangVien.ID_cb = CInt(drGiangVien("ID_cb").ToString)
            oGiangVien.Ma_cb = drGiangVien("Ma_cb").ToString()
            oGiangVien.Ten = drGiangVien("Ten").ToString()
            oGiangVien.Ho_ten = drGiangVien("Ho_ten").ToString()
            If drGiangVien("ID_gioi_tinh").ToString <> "" Then oGiangVien.ID_gioi_tinh = CInt(drGiangVien("ID_gioi_tinh").ToString())
            If drGiangVien("Gioi_tinh").ToString <> "" Then oGiangVien.gioi_tinh = drGiangVien("Gioi_tinh").ToString()
            ' A missing birth date is stored as an empty string rather than being passed to CDate,
            ' which would fail on empty text.
            If drGiangVien("Ngay_sinh").ToString <> "" Then
                oGiangVien.Ngay_sinh = CDate(drGiangVien("Ngay_sinh").ToString())
            Else
                oGiangVien.Ngay_sinh = ""
            End If
            If drGiangVien("So_dien_thoai").ToString <> "" Then oGiangVien.So_dien_thoai = drGiangVien("So_dien_thoai").ToString()
            If drGiangVien("Email").ToString <> "" Then oGiangVien.Email = drGiangVien("Email").ToString()
            If drGiangVien("Dia_chi_lien_he").ToString <> "" Then oGiangVien.Dia_chi_lien_he = drGiangVien("Dia_chi_lien_he").ToString()
            If drGiangVien("ID_khoa").ToString <> "" Then oGiangVien.ID_khoa = CInt(drGiangVien("ID_khoa").ToString())
            If drGiangVien("Ten_khoa").ToString <> "" Then oGiangVien.ten_khoa = drGiangVien("Ten_khoa").ToString()

            If drGiangVien("ID_hoc_ham").ToString <> "" Then oGiangVien.ID_hoc_ham = CInt(drGiangVien("ID_hoc_ham").ToString())
            If drGiangVien("Hoc_ham").ToString <> "" Then oGiangVien.hoc_ham = drGiangVien("Hoc_ham").ToString()
            If drGiangVien("ID_hoc_vi").ToString <> "" Then oGiangVien.ID_hoc_vi = CInt(drGiangVien("ID_hoc_vi").ToString())
            If drGiangVien("Hoc_vi").ToString <> "" Then oGiangVien.hoc_vi = drGiangVien("Hoc_vi").ToString()
            If drGiangVien("ID_chuc_danh").ToString <> "" Then oGiangVien.ID_chuc_danh = CInt(drGiangVien("ID_chuc_danh").ToString())
            If drGiangVien("Chuc_danh").ToString <> "" Then oGiangVien.chuc_danh = drGiangVien("Chuc_danh").ToString()
            If drGiangVien("ID_chuc_vu").ToString <> "" Then oGiangVien.ID_chuc_vu = CInt(drGiangVien("ID_chuc_vu").ToString())
            If drGiangVien("Chuc_vu").ToString <> "" Then oGiangVien.Chuc_vu = drGiangVien("Chuc_vu").ToString()
            If drGiangVien("Ten_dang_nhap").ToString <> "" Then oGiangVien.Ten_dang_nhap = drGiangVien("Ten_dang_nhap").ToString()
            If drGiangVien("Mat_khau").ToString <> "" Then oGiangVien.Mat_khau = drGiangVien("Mat_khau").ToString()
            ' A NULL flag column becomes False; otherwise the stored value is assigned and
            ' converted by the property.
            oGiangVien.Not_active = IIf(drGiangVien("Not_active").ToString = "", False, drGiangVien("Not_active"))
            oGiangVien.Co_huu = IIf(drGiangVien("Co_huu").ToString = "", False, drGiangVien("Co_huu"))
            oGiangVien.Thinh_giang = IIf(drGiangVien("Thinh_giang").ToString = "", False, drGiangVien("Thinh_giang"))
            oGiangVien.Kiem_giang = IIf(drGiangVien("Kiem_giang").ToString = "", False, drGiangVien("Kiem_giang"))
        Catch ex As Exception
            Throw ex
        End Try
        Return oGiangVien
    End Function

#End Region

#Region "Form"
    ''' <summary>
    ''' Prepares the three grids, fills the combos and the full subject list, then sets Loader. The
    ''' lecturer list itself is only loaded when Search is clicked.
    ''' </summary>
    Private Sub frmGiaoVienList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            SetUpDataGridView(Me.grdViewGiangVien)
            SetUpDataGridView(Me.grdViewMonDay)
            SetUpDataGridView(Me.dgMonHoc)
            Me.FillComboBox()
            Load_MonHoc()
            Loader = True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub frmGiaoVienList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' The Delete key is passed with the whole form to the shared HandleCombo_Delkey helper.
        If e.KeyCode = Keys.Delete Then HandleCombo_Delkey(Me)
    End Sub
    ''' <summary>
    ''' Filters the subject list by name. Starting from "1 = 1" lets empty text clear the filter,
    ''' and doubling quotes keeps the expression valid; for example O'Neil becomes Ten_mon
    ''' like'%O''Neil%'.
    ''' </summary>
    Private Sub txtTen_mon_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTen_mon.TextChanged
        Try
            Dim dv As DataView = Me.dgMonHoc.DataSource
            Dim sFilter As String = "1 = 1"
            If txtTen_mon.Text <> "" Then sFilter = sFilter + " And Ten_mon like'%" + txtTen_mon.Text.Replace("'", "''") + "%'"
            dv.RowFilter = sFilter
            dgMonHoc.DataSource = dv
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' dv.Count counts only rows that pass the current name filter, so select-all ticks or clears
    ''' just the visible subjects and hidden rows keep their Chon value.
    ''' </summary>
    Private Sub chkAll_mon_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAll_mon.CheckedChanged
        Try
            Dim dv As DataView = Me.dgMonHoc.DataSource
            For i As Integer = 0 To dv.Count - 1
                dv.Item(i)("Chon") = Me.chkAll_mon.Checked
            Next
            dgMonHoc.DataSource = dv
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Same select-all behaviour for the assigned-subjects grid, limited to the rows in its view.
    ''' </summary>
    Private Sub chkAll_mon_gv_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAll_mon_gv.CheckedChanged
        Try
            Dim dv As DataView = Me.grdViewMonDay.DataSource
            For i As Integer = 0 To dv.Count - 1
                dv.Item(i)("Chon") = Me.chkAll_mon_gv.Checked
            Next
            grdViewMonDay.DataSource = dv
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Assigns every ticked, visible subject to the lecturer in mID_cb. Pairs that already exist
    ''' are skipped so repeated clicks add no duplicates. Each processed row is unticked, and the
    ''' assigned list is reloaded at the end.
    ''' </summary>
    Private Sub cmdAddMon_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAddMon.Click
        Try
            txtTen_mon.Focus()
            If mID_cb = 0 Then Exit Sub
            Dim dv As DataView = Me.dgMonHoc.DataSource
            Dim oBLL As New GiangVienMonDay_BLL
            ' One entity is reused for every insert; each pass overwrites both of its IDs before
            ' it is used.
            Dim oGiangVienMonday As New Entity.GiangVienMonDay
            For i As Integer = 0 To dv.Count - 1
                If dv.Item(i)("Chon") Then
                    oGiangVienMonday.ID_mon = dv.Item(i)("ID_mon")
                    oGiangVienMonday.ID_cb = mID_cb
                    If Not oBLL.CheckExist_GiangVienMonDay(oGiangVienMonday.ID_cb, oGiangVienMonday.ID_mon) Then
                        oBLL.Insert_GiangVienMonDay(oGiangVienMonday)
                    End If
                    dv.Item(i)("Chon") = False
                End If
            Next
            LoadGiaoVienMonDay()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdDeleteMon_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDeleteMon.Click
        Try
            ' Uses the lecturer whose subjects were last loaded into mID_cb, so removal applies to
            ' the subjects on screen.
            If mID_cb = 0 Then Exit Sub
            Dim oGiangVienMonDay_BLL As New GiangVienMonDay_BLL
            ' Only rows ticked in Chon are deleted. The view is reloaded after the loop, so
            ' deleting in the database does not shift the rows being iterated.
            If Thongbao("Bạn có muốn xóa môn học này ra khỏi bộ môn không ?", MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                Dim objDelete_BLL As New GiangVienMonDay_BLL()
                Dim dvGiangVienMonday As DataView = Me.grdViewMonDay.DataSource
                For i As Integer = 0 To dvGiangVienMonday.Count - 1
                    If dvGiangVienMonday.Item(i)("Chon") = True Then
                        objDelete_BLL.Delete_GiangVienMonDay(mID_cb, dvGiangVienMonday.Item(i)("ID_mon"))
                    End If
                Next
                LoadGiaoVienMonDay()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Clicking the lecturer grid is what sets mID_cb for the subject buttons; errors rethrown by
    ''' LoadGiaoVienMonDay are shown here.
    ''' </summary>
    Private Sub dgvGiangVien_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdViewGiangVien.Click
        Try
            LoadGiaoVienMonDay()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Shared by both combos and the name box, so each change rebuilds the whole filter. For
    ''' example, faculty 3, department 7 and the text An give 1=1 AND ID_khoa=3 AND ID_bm=7 AND
    ''' Ho_ten LIKE '%An%'. A combo with SelectedIndex -1 adds no clause.
    ''' </summary>
    Private Sub cmb_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbKhoa.SelectedIndexChanged, cmbBoMon.SelectedIndexChanged, txtHo_ten.TextChanged
        Try
            If Loader = False Then Exit Sub
            Dim dv As DataView = Me.grdViewGiangVien.DataSource
            If dv Is Nothing Then Exit Sub
            Dim sFilter As String = "1=1"
            If Me.cmbKhoa.SelectedIndex >= 0 Then sFilter = sFilter & " AND ID_khoa=" & Me.cmbKhoa.SelectedValue.ToString
            If Me.cmbBoMon.SelectedIndex >= 0 Then sFilter = sFilter & " AND ID_bm=" & Me.cmbBoMon.SelectedValue.ToString
            ' The name clause is added even for empty text; '%%' then matches every non-null
            ' Ho_ten.
            sFilter = sFilter & " AND Ho_ten LIKE '%" & Me.txtHo_ten.Text.Replace("'", "''") & "%'"
            dv.RowFilter = sFilter
            Me.txtSo_sv.Text = CStr(dv.Count)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Reloads from the BLL, which replaces the view and drops any active filter.
    ''' </summary>
    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        Try
            LoadDanhSachGiaoVien()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the lecturer dialog with its department picker hidden, and shows it again after a
    ''' duplicate staff code so the user can correct it. Thoat set on the dialog ends the loop
    ''' without saving. The list grid is not refreshed here.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            Dim oGiangVien As New Entity.GiangVien
            Dim oFrmGiangVien_C As New frmGiaoVien

            Do While True
                oFrmGiangVien_C.cmbBoMon.Visible = False
                oFrmGiangVien_C.lblBoMon.Visible = False
                ' ShowDialog hides rather than disposes the form when it closes, which is why the
                ' same instance can be shown again on the next pass.
                oFrmGiangVien_C.ShowDialog()
                If Not oFrmGiangVien_C.Thoat Then
                    oGiangVien = oFrmGiangVien_C.getValueFromUI()
                    If Not objGiangVien_bll.CheckExist_MaGiangVien(oGiangVien.Ma_cb) Then
                        objGiangVien_bll.Insert_GiangVien(oGiangVien)
                        Dim oBoMonGiangVien As New Entity.BoMonGiangVien
                        oBoMonGiangVien.ID_bm = CInt(oFrmGiangVien_C.cmbBoMon.SelectedValue)
                        oBoMonGiangVien.ID_cb = objGiangVien_bll.GetMaxID_GiangVien
                        Thongbao("Đã cập nhật thành công !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                        Exit Do
                    Else
                        Thongbao("Mã cán bộ này đã tồn tại !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                    End If
                Else
                    Exit Do
                End If
            Loop

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the selected row into the dialog and loops like Add. A duplicate check runs only when
    ''' the staff code was changed, so keeping a lecturer's own code does not count as a clash.
    ''' </summary>
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Try
            Dim dvGiangVien As DataView = Me.grdViewGiangVien.DataSource
            Dim index As Integer = Me.grdViewGiangVien.CurrentRow.Index
            Dim oGiangVien As New Entity.GiangVien
            Dim oFrmGiangVien_C As New frmGiaoVien
            Dim oldMaGiangVien As String = ""
            If index >= 0 Then
                oGiangVien = Me.ConvertingGiangVien(dvGiangVien(index).Row)
                oldMaGiangVien = oGiangVien.Ma_cb
                mID_cb = oGiangVien.ID_cb
            Else
                Thongbao("Bạn chưa chọn giảng viên !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Do While True
                ' After a rejected code, oGiangVien already holds the user's edited values, so the
                ' dialog reopens with them instead of the original row.
                oFrmGiangVien_C.setValueToUI(oGiangVien)
                oFrmGiangVien_C.ShowDialog()
                If Not oFrmGiangVien_C.Thoat Then
                    oGiangVien = oFrmGiangVien_C.getValueFromUI()
                    ' Forces the update to target the lecturer picked from the grid, whatever ID
                    ' the dialog returns.
                    oGiangVien.ID_cb = mID_cb
                    If oldMaGiangVien = oGiangVien.Ma_cb Then
                        objGiangVien_bll.Update_GiangVien(oGiangVien)
                        Thongbao("Đã cập nhật thành công !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                        Exit Do
                    Else
                        If Not objGiangVien_bll.CheckExist_MaGiangVien(oGiangVien.Ma_cb) Then
                            objGiangVien_bll.Update_GiangVien(oGiangVien)
                            Thongbao("Đã cập nhật thành công !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                            Exit Do
                        Else
                            Thongbao("Mã cán bộ này đã tồn tại !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                        End If
                    End If
                Else : Exit Do
                End If
            Loop

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' CheckSelectedGiangVien also loads mID_cb, which is the ID deleted after confirmation.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            If CheckSelectedGiangVien() = False Then
                Thongbao("Bạn chưa chọn giảng viên !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            If Thongbao("Bạn có muốn xóa không ?", MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                objGiangVien_bll.Delete_GiangVien(mID_cb)
                Thongbao("Đã cập nhật thành công !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                LoadDanhSachGiaoVien()
                ' Clearing mID_cb and then calling LoadGiaoVienMonDay makes it read ID_cb again
                ' from the reloaded grid's current row; if there is no current row, mID_cb stays 0
                ' and the subject buttons are disabled in effect.
                mID_cb = 0
                LoadGiaoVienMonDay()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Exports the lecturer grid as it is shown, including any active filter, under a bold title
    ''' placed across cells B1 to D1. The cursor is reset after the Try, so it returns to normal
    ''' even when the export fails.
    ''' </summary>
    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim dvGiangVien As DataView = Me.grdViewGiangVien.DataSource
            Dim oExport As New ExportToExcel
            Dim myArr As New ArrayList

            myArr.Add(New Xls_title("B1", "D1", "DANH SÁCH GIÁO VIÊN", New Drawing.Font("Arial", 12, FontStyle.Bold), Color.Black))
            Dim str As String = ""

            oExport.ExportFromDataGridViewToExcel(Me.grdViewGiangVien, myArr, 2, 1, "Times New Roman", 12)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
#End Region
End Class

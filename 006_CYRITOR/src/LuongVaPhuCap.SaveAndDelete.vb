' Handles the selection, save, add and delete events of the Luong and PhuCap editor for the record
' identified by mID_can_bo. The current Luong and each PhuCap are written through their BLL as an
' insert or an update, depending on an existence check. The same values are then copied into a
' history record, matched on its ID_ngach or ID_loai, bac, percentage and coefficient fields.
' Salary history rows can also be added, edited and deleted directly. The grid handler copies the
' selected history row into the editor and remembers its ID in mID_luong_qua_trinh, which the
' history add button uses to choose which matched row to update. After each save or add, the
' affected grids are rebound to freshly loaded tables, and rebinding the salary history grid runs
' the grid handler again.
Imports GarviLin.BLL
Imports GarviLin.BLL.Business
Imports GarviLin.Entity
Imports System.Windows.Forms

Partial Public Class LuongVaPhuCap
    Inherits System.Windows.Forms.UserControl


#Region "Private method"

#Region "Grid Event"

    ''' <summary>
    ''' Fires on click, on a new data source and on current-cell moves, so the editor follows the
    ''' grid even after the save handlers rebind it. It reads the row at CurrentRow.Index from the
    ''' bound DataView. This assumes grid rows and view rows share positions, as they do when the
    ''' grid is bound straight to a DefaultView, as everywhere in this class.
    ''' </summary>
    Private Sub grdViewLuongQuaTrinh_CellClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdViewLuongQuaTrinh.CellClick, grdViewLuongQuaTrinh.DataSourceChanged, grdViewLuongQuaTrinh.CurrentCellChanged
        Try
            ' During binding, or with an empty view, there is no current row, so nothing is copied
            ' and the editor keeps its previous values.
            If grdViewLuongQuaTrinh Is Nothing OrElse grdViewLuongQuaTrinh.CurrentRow Is Nothing Then Exit Sub
            Dim dtvLuongQuaTrinh As DataView = CType(grdViewLuongQuaTrinh.DataSource, DataView)
            Dim intRow As Integer = 0

            intRow = grdViewLuongQuaTrinh.CurrentRow.Index
            If intRow < 0 Then Exit Sub
            ' Remembered for btnThemLuongQuaTrinh_Click, which prefers this ID when several
            ' history rows match the entered key.
            mID_luong_qua_trinh = CType(dtvLuongQuaTrinh(intRow)("ID_luong_qua_trinh"), Integer)

            ' DBNull.ToString() is "", so empty dates are skipped. A skipped picker is
            ' unticked.
            If dtvLuongQuaTrinh(intRow)("Tu_ngay_luong_qua_trinh").ToString() <> "" AndAlso dtvLuongQuaTrinh(intRow)("Tu_ngay_luong_qua_trinh") <> Nothing Then
                dtpTu_ngay_luong_qua_trinh.Value = dtvLuongQuaTrinh(intRow)("Tu_ngay_luong_qua_trinh")
                dtpTu_ngay_luong_qua_trinh.Checked = True
            Else
                dtpTu_ngay_luong_qua_trinh.Checked = False
            End If
            If dtvLuongQuaTrinh(intRow)("Den_ngay_luong_qua_trinh").ToString() <> "" AndAlso dtvLuongQuaTrinh(intRow)("Den_ngay_luong_qua_trinh") <> Nothing Then
                dtpDen_ngay_luong_qua_trinh.Value = dtvLuongQuaTrinh(intRow)("Den_ngay_luong_qua_trinh")
                dtpDen_ngay_luong_qua_trinh.Checked = True
            Else
                dtpDen_ngay_luong_qua_trinh.Checked = False
            End If

            ' The ngach combo is set by its key value, while the bac combo is set through its
            ' display text.
            cmbNgach_luong_qua_trinh.SelectedValue = dtvLuongQuaTrinh(intRow)("ID_ngach_luong_qua_trinh")
            cmbBac_luong_qua_trinh.Text = dtvLuongQuaTrinh(intRow)("Bac_luong_qua_trinh")
            ' CStr on a DBNull value throws; the Catch below then shows the message, and the
            ' fields after this one keep their previous values.
            txtHe_so_luong_qua_trinh.Text = CStr(dtvLuongQuaTrinh(intRow)("He_so_luong_qua_trinh"))
            txtPhan_tram_huong_luong_qua_trinh.Text = CStr(dtvLuongQuaTrinh(intRow)("Phan_tram_huong_luong_qua_trinh"))
            ' An empty stored amount shows as "0" rather than a blank box; the vuot khung
            ' percentage below follows the same rule.
            If dtvLuongQuaTrinh(intRow)("So_tien_luong_qua_trinh").ToString() = "" Then
                txtSo_tien_luong_qua_trinh.Text = "0"
            Else
                txtSo_tien_luong_qua_trinh.Text = IIf(dtvLuongQuaTrinh(intRow)("So_tien_luong_qua_trinh").ToString() = "", 0, dtvLuongQuaTrinh(intRow)("So_tien_luong_qua_trinh").ToString())
            End If
            txtGhi_chu_luong_qua_trinh.Text = dtvLuongQuaTrinh(intRow)("Ghi_chu_luong_qua_trinh").ToString()
            If dtvLuongQuaTrinh(intRow)("Phan_tram_vuot_khung_qua_trinh").ToString() = "" Then
                txtPhan_tram_vuot_khung_qua_trinh.Text = "0"
            Else
                txtPhan_tram_vuot_khung_qua_trinh.Text = IIf(dtvLuongQuaTrinh(intRow)("Phan_tram_vuot_khung_qua_trinh").ToString() = "", 0, dtvLuongQuaTrinh(intRow)("Phan_tram_vuot_khung_qua_trinh").ToString())
            End If
        Catch ex As Exception
            ' Every handler in this class reports failures this way: the exception message is
            ' shown and nothing is rethrown, so a write that completed before the error is not
            ' undone.
            Thongbao(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

#End Region

#Region "Button Save and Cancel click Event"


    ''' <summary>
    ''' Saves the current Luong for mID_can_bo, inserting when CheckExist_hrLuong finds none and
    ''' updating otherwise. It then copies the same values into a history row and reloads the
    ''' history grid. Text-to-number conversions throw on non-numeric input, which lands in the
    ''' Catch before anything is written.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSaveLuongPhuCapHienTai.Click
        Try
            ' A False result from CheckInputData ends the save before any object is built or
            ' written.
            If Not CheckInputData() Then Exit Sub
            Dim objLuong As New Entity.Luong
            Dim objLuong_BLL As New Luong_BLL()

            objLuong.Bac_luong = CInt(cmbBac_luong.SelectedValue)
            objLuong.He_so_luong = CDbl(txtHe_so_luong.Text)
            objLuong.ID_ngach_luong = CInt(cmbNgach_luong.SelectedValue)
            If dtpNgay_huong_luong.Value <> Nothing Then
                objLuong.Ngay_huong_luong = dtpNgay_huong_luong.Value
            End If
            If dtpNgay_xet_luong_lan_sau.Value <> Nothing Then
                objLuong.Ngay_xet_luong_lan_sau = dtpNgay_xet_luong_lan_sau.Value
            End If
            ' IIf maps a blank box to 0. The conversion is applied to whichever value IIf returns,
            ' so blank text never reaches CDbl.
            objLuong.Phan_tram_huong_luong = CDbl(IIf(txtPhan_tram_huong_luong.Text.Trim() = "", 0, txtPhan_tram_huong_luong.Text.Trim()))
            ' CInt rounds rather than truncates, so an amount typed as 1500.7 is stored as 1501;
            ' the same holds for Phan_tram_vuot_khung below.
            objLuong.So_tien_luong = CInt(IIf(txtTien_luong.Text.Trim().ToString() = "", 0, txtTien_luong.Text.Trim()))
            objLuong.Ghi_chu_luong_hien_tai = txtGhi_chu_luong_hien_tai.Text.Trim()
            objLuong.Phan_tram_vuot_khung = CInt(IIf(txtPhan_tram_vuot_khung.Text.Trim().ToString() = "", 0, txtPhan_tram_vuot_khung.Text.Trim()))
            objLuong.He_so_chenh_lech_luong = CDbl(IIf(txtHe_so_chenh_lech_luong.Text.Trim().ToString() = "", 0, txtHe_so_chenh_lech_luong.Text.Trim()))
            objLuong.Phu_cap_uu_dai = chkPhuCapUuDai.Checked
            objLuong.ID_can_bo = mID_can_bo
            objLuong.CreateUserName = gobjUser.UserName

            Dim objLuongQuaTrinh_BLL As LuongQuaTrinh_BLL
            Dim tblLuongQuaTrinh As DataTable

            ' The existence check uses mID_can_bo alone, so this handler keeps a single current
            ' Luong per ID: a second save updates rather than adds.
            If Not objLuong_BLL.CheckExist_hrLuong(mID_can_bo) Then
                objLuong_BLL.Insert_Luong(objLuong)
                ' Gan du lieu cho LuongQuaTrinh
                Dim objLQT_BLL As New LuongQuaTrinh_BLL()
                Dim objLQT As New Entity.LuongQuaTrinh
                objLQT.ID_can_bo = objLuong.ID_can_bo
                objLQT.ID_ngach_luong_qua_trinh = objLuong.ID_ngach_luong
                objLQT.Bac_luong_qua_trinh = objLuong.Bac_luong
                objLQT.Phan_tram_huong_luong_qua_trinh = objLuong.Phan_tram_huong_luong
                objLQT.He_so_luong_qua_trinh = objLuong.He_so_luong
                objLQT.So_tien_luong_qua_trinh = objLuong.So_tien_luong
                ' The history period starts on Ngay_huong_luong and ends the day before
                ' Ngay_xet_luong_lan_sau. For example, a next review on the 1st of a month gives
                ' an end date on the last day of the previous month.
                objLQT.Tu_ngay_luong_qua_trinh = objLuong.Ngay_huong_luong
                objLQT.Den_ngay_luong_qua_trinh = objLuong.Ngay_xet_luong_lan_sau.AddDays(-1)
                objLQT.Phan_tram_vuot_khung_qua_trinh = objLuong.Phan_tram_vuot_khung
                objLQT.Ghi_chu_luong_qua_trinh = objLuong.Ghi_chu_luong_hien_tai
                ' The match key leaves out the amount, dates and note, so a save that changes only
                ' those updates the matched history row through Update_LuongQuaTrinh_HienTai
                ' instead of adding one. The percentage goes through CInt, which rounds: 85.6 is
                ' compared as 86.
                If objLQT_BLL.CheckExist_hrLuongQuaTrinh(objLQT.ID_ngach_luong_qua_trinh, objLQT.Bac_luong_qua_trinh, objLQT.ID_can_bo, CInt(objLQT.Phan_tram_huong_luong_qua_trinh), objLQT.He_so_luong_qua_trinh, objLQT.Phan_tram_vuot_khung_qua_trinh) Then
                    objLQT_BLL.Update_LuongQuaTrinh_HienTai(objLQT)
                Else
                    objLQT_BLL.Insert_LuongQuaTrinh(objLQT)
                End If
            Else
                ' The history record built below is identical to the one in the insert branch, so
                ' a change to one branch needs the same change in the other.
                objLuong_BLL.Update_Luong(objLuong, mID_can_bo)
                ' Gan du lieu cho LuongQuaTrinh
                Dim objLQT_BLL As New LuongQuaTrinh_BLL()
                Dim objLQT As New Entity.LuongQuaTrinh
                objLQT.ID_can_bo = objLuong.ID_can_bo
                objLQT.ID_ngach_luong_qua_trinh = objLuong.ID_ngach_luong
                objLQT.Bac_luong_qua_trinh = objLuong.Bac_luong
                objLQT.Phan_tram_huong_luong_qua_trinh = objLuong.Phan_tram_huong_luong
                objLQT.He_so_luong_qua_trinh = objLuong.He_so_luong
                objLQT.So_tien_luong_qua_trinh = objLuong.So_tien_luong
                objLQT.Tu_ngay_luong_qua_trinh = objLuong.Ngay_huong_luong
                objLQT.Den_ngay_luong_qua_trinh = objLuong.Ngay_xet_luong_lan_sau.AddDays(-1)
                objLQT.Phan_tram_vuot_khung_qua_trinh = objLuong.Phan_tram_vuot_khung
                objLQT.Ghi_chu_luong_qua_trinh = objLuong.Ghi_chu_luong_hien_tai
                If objLQT_BLL.CheckExist_hrLuongQuaTrinh(objLQT.ID_ngach_luong_qua_trinh, objLQT.Bac_luong_qua_trinh, objLQT.ID_can_bo, CInt(objLQT.Phan_tram_huong_luong_qua_trinh), objLQT.He_so_luong_qua_trinh, objLQT.Phan_tram_vuot_khung_qua_trinh) Then
                    objLQT_BLL.Update_LuongQuaTrinh_HienTai(objLQT)
                Else
                    objLQT_BLL.Insert_LuongQuaTrinh(objLQT)
                End If
            End If

            'lam moi giao dien
            objLuongQuaTrinh_BLL = New LuongQuaTrinh_BLL()
            ' Rebinding raises DataSourceChanged, which runs grdViewLuongQuaTrinh_CellClick and
            ' refills the history editor from the new current row.
            tblLuongQuaTrinh = objLuongQuaTrinh_BLL.Load_LuongQuaTrinh(mID_can_bo)
            grdViewLuongQuaTrinh.DataSource = tblLuongQuaTrinh.DefaultView
            Thongbao("Bạn đã cập nhật thành công thông tin lương và phụ cấp hiện tại!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Looks up the coefficient for the chosen ngach and bac in the hrBacLuong catalog, puts it in
    ''' txtHe_so_luong, then calls Tong_luong. It also runs on every change to the percentage text,
    ''' so each keystroke reloads the catalog. While Loader is False, the handler does nothing,
    ''' Tong_luong included.
    ''' </summary>
    Private Sub cmbBac_luong_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbBac_luong.SelectedIndexChanged, txtPhan_tram_huong_luong.TextChanged
        Try
            If Not Loader Then Exit Sub
            Dim objDanhMuc_BLL As New DanhMuc_BLL

            Dim tblBac_luong As DataTable = objDanhMuc_BLL.DanhMuc_Load("hrBacLuong")
            Dim intNgach_luong As Integer = 0
            ' SelectedValue is an Object compared late-bound; only a positive value is copied into
            ' intNgach_luong.
            If cmbNgach_luong.SelectedValue > 0 Then intNgach_luong = CInt(cmbNgach_luong.SelectedValue)

            If cmbBac_luong.SelectedValue > 0 And cmbNgach_luong.SelectedValue > 0 Then
                ' The filter is built as text: ngach 3 and bac 2 give "ID_ngach_luong=3 And
                ' Bac_luong=2". Only the first matching row is used.
                tblBac_luong.DefaultView.RowFilter = "ID_ngach_luong=" & CStr(intNgach_luong) & " And Bac_luong=" & cmbBac_luong.SelectedValue
                ' With no matching catalog row, the coefficient box keeps its previous text; only
                ' a missing ngach or bac selection clears it.
                If tblBac_luong.DefaultView.Count > 0 Then txtHe_so_luong.Text = tblBac_luong.DefaultView(0).Item("He_so_luong")
            Else
                txtHe_so_luong.Text = ""
            End If
            Tong_luong()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the bac combo through Danh_muc_co_dieu_kien with only the hrBacLuong rows for the
    ''' chosen ngach, then tries to reselect mBac_luong. It is wired to both index and value
    ''' changes, so one selection can run it twice. Without a positive ngach value, it does nothing.
    ''' </summary>
    Private Sub cmbNgach_luong_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbNgach_luong.SelectedIndexChanged, cmbNgach_luong.SelectedValueChanged
        Try
            If cmbNgach_luong.SelectedValue > 0 Then
                Dim objDanhMuc_BLL As New DanhMuc_BLL
                Dim tblBac_luong As DataTable = objDanhMuc_BLL.DanhMuc_Load("hrBacLuong")

                If cmbNgach_luong.SelectedValue > 0 Then
                    Danh_muc_co_dieu_kien(cmbBac_luong, "hrBacLuong", "Bac_luong", "Bac_luong", "ID_ngach_luong", cmbNgach_luong.SelectedValue.ToString())
                    ' Restoring mBac_luong after the reload keeps that bac selected when it exists
                    ' under the new ngach. Any resulting index change runs
                    ' cmbBac_luong_SelectedIndexChanged, which refreshes the coefficient.
                    cmbBac_luong.SelectedValue = mBac_luong
                Else
                    cmbBac_luong.SelectedIndex = -1
                    cmbBac_luong.Text = ""
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Saves one PhuCap for mID_can_bo, keyed by its ID_loai_phu_cap: it inserts when
    ''' CheckExist_hrPhuCap finds no row of that type for the ID and updates otherwise. The same
    ''' values then go into a PhuCapQuaTrinh record, and both PhuCap grids are reloaded from the
    ''' BLL.
    ''' </summary>
    Private Sub btnThemPhuCap_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnThemPhuCap.Click
        Try
            ' CheckInputData_PhuCap receives True here; a False result ends the handler before
            ' anything is written.
            If Not CheckInputData_PhuCap(True) Then Exit Sub

            Dim objPhuCap As New Entity.PhuCap
            Dim objPhuCap_BLL As New PhuCap_BLL
            Dim objPhuCapQuaTrinh_BLL As New PhuCapQuaTrinh_BLL

            objPhuCap.ID_loai_phu_cap = CInt(cmbLoai_phu_cap.SelectedValue)
            ' Blank boxes become 0. The coefficient is converted with CDbl, while the percentage
            ' and amount use CInt, which rounds to whole numbers: 12.5 is stored as 12 because
            ' ties go to the even value.
            If txtHe_so_phu_cap.Text.Trim() = "" Then
                objPhuCap.He_so_phu_cap = 0
            Else
                objPhuCap.He_so_phu_cap = CDbl(txtHe_so_phu_cap.Text.Trim())
            End If

            If txtPhan_tram_huong_phu_cap.Text.Trim() = "" Then
                objPhuCap.Phan_tram_huong_phu_cap = 0
            Else
                objPhuCap.Phan_tram_huong_phu_cap = CInt(txtPhan_tram_huong_phu_cap.Text.Trim())
            End If
            If txtTien_phu_cap.Text.Trim() = "" Then
                objPhuCap.So_tien_phu_cap = 0
            Else
                objPhuCap.So_tien_phu_cap = CInt(txtTien_phu_cap.Text.Trim())
            End If
            ' The picker value is used as it stands; its Checked state is not read here.
            objPhuCap.Ngay_huong_phu_cap = dtpNgay_huong_phu_cap.Value
            objPhuCap.ID_can_bo = mID_can_bo


            Dim objPhuCapQuaTrinh As New Entity.PhuCapQuaTrinh
            Dim tblPhuCap As DataTable
            Dim tblPhuCapQuaTrinh As DataTable

            If Not objPhuCap_BLL.CheckExist_hrPhuCap(objPhuCap.ID_loai_phu_cap, mID_can_bo) Then
                objPhuCap_BLL.Insert_PhuCap(objPhuCap)
                ' Gan du lieu cho PhuCapQuaTrinh
                objPhuCapQuaTrinh.ID_can_bo = objPhuCap.ID_can_bo
                objPhuCapQuaTrinh.ID_loai_phu_cap = objPhuCap.ID_loai_phu_cap
                objPhuCapQuaTrinh.He_so_phu_cap_qua_trinh = objPhuCap.He_so_phu_cap
                objPhuCapQuaTrinh.Phan_tram_huong_phu_cap_qua_trinh = objPhuCap.Phan_tram_huong_phu_cap
                objPhuCapQuaTrinh.Thanh_tien_phu_cap_qua_trinh = objPhuCap.So_tien_phu_cap
                objPhuCapQuaTrinh.Tu_ngay_phu_cap_qua_trinh = objPhuCap.Ngay_huong_phu_cap
                ' Nothing is assigned as the end date, so the history period written from here
                ' carries no end date of its own.
                objPhuCapQuaTrinh.Den_ngay_phu_cap_qua_trinh = Nothing

                ' History matching uses ID_can_bo, ID_loai_phu_cap, the coefficient and the
                ' percentage. The amount and start date are not part of the key, so a change to
                ' only those updates the matched row through Update_PhuCapQuaTrinh_TuPhuCap.
                If Not objPhuCapQuaTrinh_BLL.CheckExist_hrPhuCapQuaTrinh(objPhuCapQuaTrinh.ID_can_bo, objPhuCapQuaTrinh.ID_loai_phu_cap, objPhuCapQuaTrinh.He_so_phu_cap_qua_trinh, objPhuCapQuaTrinh.Phan_tram_huong_phu_cap_qua_trinh) Then
                    objPhuCapQuaTrinh_BLL.Insert_PhuCapQuaTrinh(objPhuCapQuaTrinh)
                Else
                    objPhuCapQuaTrinh_BLL.Update_PhuCapQuaTrinh_TuPhuCap(objPhuCapQuaTrinh)
                End If
                Thongbao("Bạn đã thêm thông tin phụ cấp quá trình thành công !", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                objPhuCap_BLL.Update_PhuCap(objPhuCap)
                ' Gan du lieu cho PhuCapQuaTrinh
                objPhuCapQuaTrinh.ID_can_bo = objPhuCap.ID_can_bo
                objPhuCapQuaTrinh.ID_loai_phu_cap = objPhuCap.ID_loai_phu_cap
                objPhuCapQuaTrinh.He_so_phu_cap_qua_trinh = objPhuCap.He_so_phu_cap
                objPhuCapQuaTrinh.Phan_tram_huong_phu_cap_qua_trinh = objPhuCap.Phan_tram_huong_phu_cap
                objPhuCapQuaTrinh.Thanh_tien_phu_cap_qua_trinh = objPhuCap.So_tien_phu_cap
                objPhuCapQuaTrinh.Tu_ngay_phu_cap_qua_trinh = objPhuCap.Ngay_huong_phu_cap
                objPhuCapQuaTrinh.Den_ngay_phu_cap_qua_trinh = Nothing

                If Not objPhuCapQuaTrinh_BLL.CheckExist_hrPhuCapQuaTrinh(objPhuCapQuaTrinh.ID_can_bo, objPhuCapQuaTrinh.ID_loai_phu_cap, objPhuCapQuaTrinh.He_so_phu_cap_qua_trinh, objPhuCapQuaTrinh.Phan_tram_huong_phu_cap_qua_trinh) Then
                    objPhuCapQuaTrinh_BLL.Insert_PhuCapQuaTrinh(objPhuCapQuaTrinh)
                Else
                    objPhuCapQuaTrinh_BLL.Update_PhuCapQuaTrinh_TuPhuCap(objPhuCapQuaTrinh)
                End If
                Thongbao("Bạn đã sửa thông tin phụ cấp trình thành công !", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
            End If

            ' Both grids are rebound to fresh tables, so they show what the BLL now returns,
            ' including any row an update changed.
            tblPhuCap = objPhuCap_BLL.Load_PhuCap(mID_can_bo)
            tblPhuCapQuaTrinh = objPhuCapQuaTrinh_BLL.Load_PhuCapQuaTrinh(mID_can_bo)
            grdViewPhuCap.DataSource = tblPhuCap.DefaultView
            grdViewPhuCapQuaTrinh.DataSource = tblPhuCapQuaTrinh.DefaultView
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes every ticked PhuCap row after a Yes/No prompt. Each deletion goes to the BLL first
    ''' and then removes the row from the bound view; the grid is not reloaded afterwards.
    ''' </summary>
    Private Sub btnXoaPhuCap_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnXoaPhuCap.Click
        Try
            Dim dtvPhuCap As DataView = CType(grdViewPhuCap.DataSource, DataView)
            If dtvPhuCap Is Nothing Then Exit Sub
            Dim objPhuCap_BLL As New PhuCap_BLL
            Dim intPhuCap As Integer
            ' Only a No answer cancels; any other result of Thongbao goes on to the deletion.
            If Thongbao("Bạn có muốn xóa phụ cấp của cán bộ không ?", MsgBoxStyle.YesNo + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.No Then
                Exit Sub
            End If
            Dim RowChon As Object = False
            ' This first pass only checks that at least one row has Chon ticked, so nothing is
            ' deleted when none is. A DBNull in Chon makes the Boolean conversion throw, which
            ' ends up in the Catch.
            For intPhuCap = 0 To dtvPhuCap.Count - 1
                If CType(dtvPhuCap(intPhuCap)("Chon"), Boolean) = True Then
                    RowChon = True
                End If
            Next
            If RowChon = False Then
                Thongbao("Bạn phải tích chọn vào một dòng phụ cấp trước khi xóa", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            ' The loop runs backwards because deleting a row takes it out of the view and shifts
            ' the rows after it down. With rows 0 to 3 and rows 1 and 3 ticked, row 3 goes first,
            ' then row 1, and row 2 is still at index 2 when visited. A forward loop would skip
            ' the row after each deletion.
            For intPhuCap = dtvPhuCap.Count - 1 To 0 Step -1
                If CType(dtvPhuCap(intPhuCap)("Chon"), Boolean) = True Then
                    ' The BLL delete comes before the view delete. If it throws, that row and
                    ' every row below its index stay in the view, while rows already handled stay
                    ' deleted.
                    objPhuCap_BLL.Delete_PhuCap(CType(dtvPhuCap(intPhuCap)("ID_phu_cap"), Integer))
                    dtvPhuCap(intPhuCap).Delete()
                End If
            Next
            Thongbao("Bạn đã thành công phụ cấp của cán bộ !", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Adds or edits a salary history row from the history editor. Dates are copied only from
    ''' ticked pickers, so an unticked picker leaves that date at the entity's default. When
    ''' CheckExist_hrLuongQuaTrinh finds a row with the same key, that row is updated instead of a
    ''' new one being added.
    ''' </summary>
    Private Sub btnThemLuongQuaTrinh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnThemLuongQuaTrinh.Click
        Try
            If Not CheckInputData_LuongQuaTrinh() Then Exit Sub

            Dim objLuongQuaTrinh As New Entity.LuongQuaTrinh
            Dim objLuongQuaTrinh_BLL As New LuongQuaTrinh_BLL()

            objLuongQuaTrinh.Bac_luong_qua_trinh = CInt(cmbBac_luong_qua_trinh.SelectedValue)
            objLuongQuaTrinh.CreateUserName = gobjUser.UserName
            If dtpDen_ngay_luong_qua_trinh.Checked Then
                objLuongQuaTrinh.Den_ngay_luong_qua_trinh = dtpDen_ngay_luong_qua_trinh.Value
            End If
            objLuongQuaTrinh.He_so_luong_qua_trinh = CDbl(txtHe_so_luong_qua_trinh.Text)
            objLuongQuaTrinh.ID_can_bo = mID_can_bo
            objLuongQuaTrinh.ID_ngach_luong_qua_trinh = CInt(cmbNgach_luong_qua_trinh.SelectedValue)
            ' The percentages and the amount are converted with CDbl, so decimals are kept here,
            ' unlike the CInt conversions in cmdSave_Click.
            objLuongQuaTrinh.Phan_tram_huong_luong_qua_trinh = CDbl(IIf(txtPhan_tram_huong_luong_qua_trinh.Text.Trim() = "", 0, txtPhan_tram_huong_luong_qua_trinh.Text.Trim()))
            objLuongQuaTrinh.So_tien_luong_qua_trinh = CDbl(IIf(txtSo_tien_luong_qua_trinh.Text.Trim() = "", 0, txtSo_tien_luong_qua_trinh.Text.Trim()))
            objLuongQuaTrinh.ModifyUserName = gobjUser.UserName
            objLuongQuaTrinh.Ghi_chu_luong_qua_trinh = txtGhi_chu_luong_qua_trinh.Text.Trim()
            objLuongQuaTrinh.Phan_tram_vuot_khung_qua_trinh = CDbl(IIf(txtPhan_tram_vuot_khung_qua_trinh.Text.Trim() = "", 0, txtPhan_tram_vuot_khung_qua_trinh.Text.Trim()))
            If dtpTu_ngay_luong_qua_trinh.Checked Then
                objLuongQuaTrinh.Tu_ngay_luong_qua_trinh = dtpTu_ngay_luong_qua_trinh.Value
            End If

            ' The key is ngach, bac, mID_can_bo, the percentage rounded by CInt, the coefficient
            ' and the vuot khung percentage. The grid filter below uses the same columns with the
            ' same rounding, so both sides agree on what matches.
            If Not objLuongQuaTrinh_BLL.CheckExist_hrLuongQuaTrinh(objLuongQuaTrinh.ID_ngach_luong_qua_trinh, objLuongQuaTrinh.Bac_luong_qua_trinh, mID_can_bo, CInt(objLuongQuaTrinh.Phan_tram_huong_luong_qua_trinh), objLuongQuaTrinh.He_so_luong_qua_trinh, objLuongQuaTrinh.Phan_tram_vuot_khung_qua_trinh) Then
                objLuongQuaTrinh_BLL.Insert_LuongQuaTrinh(objLuongQuaTrinh)
                Thongbao("Bạn đã thêm thông tin phụ cấp hiện tại thành công !", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                ' The update goes to the matched history row: the one last loaded into the editor
                ' by the grid handler when it is one, else the first listed.
                objLuongQuaTrinh.ID_luong_qua_trinh = mID_luong_qua_trinh
                ' Filters the table behind the grid on the same key, keeping current rows and
                ' sorting by ID_luong_qua_trinh so Find can search by ID. The invariant culture
                ' writes decimals with a point: a coefficient of 2.34 becomes
                ' "He_so_luong_qua_trinh = 2.34" even where the current culture writes "2,34",
                ' which the filter syntax would not read as one number.
                Dim dvCungLuongQT As New DataView(CType(grdViewLuongQuaTrinh.DataSource, DataView).Table, String.Format(Globalization.CultureInfo.InvariantCulture, "ID_ngach_luong_qua_trinh = {0} AND Bac_luong_qua_trinh = {1} AND Phan_tram_huong_luong_qua_trinh = {2} AND He_so_luong_qua_trinh = {3} AND Phan_tram_vuot_khung_qua_trinh = {4}", objLuongQuaTrinh.ID_ngach_luong_qua_trinh, objLuongQuaTrinh.Bac_luong_qua_trinh, CInt(objLuongQuaTrinh.Phan_tram_huong_luong_qua_trinh), objLuongQuaTrinh.He_so_luong_qua_trinh, objLuongQuaTrinh.Phan_tram_vuot_khung_qua_trinh), "ID_luong_qua_trinh", DataViewRowState.CurrentRows)
                ' Find returns -1 when the remembered ID is not among the matching rows, and the
                ' lowest matching ID is then used. If no grid row matches at all, the remembered
                ' ID is kept.
                If dvCungLuongQT.Count > 0 AndAlso dvCungLuongQT.Find(mID_luong_qua_trinh) < 0 Then objLuongQuaTrinh.ID_luong_qua_trinh = dvCungLuongQT(0)("ID_luong_qua_trinh")
                objLuongQuaTrinh_BLL.Update_LuongQuaTrinh(objLuongQuaTrinh, objLuongQuaTrinh.ID_luong_qua_trinh)
                Thongbao("Bạn đã sửa thông tin phụ cấp hiện tại thành công !", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
            End If

            'lam moi giao dien
            grdViewLuongQuaTrinh.DataSource = objLuongQuaTrinh_BLL.Load_LuongQuaTrinh(mID_can_bo).DefaultView
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Follows the same two-pass pattern as btnXoaPhuCap_Click, but for salary history rows:
    ''' prompt, check that a Chon box is ticked, then delete backwards from the BLL and from the
    ''' view without reloading the grid.
    ''' </summary>
    Private Sub btnXoaLuongQuaTrinh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnXoaLuongQuaTrinh.Click
        Try
            Dim dtvLuong As DataView = CType(grdViewLuongQuaTrinh.DataSource, DataView)
            If dtvLuong Is Nothing Then Exit Sub
            Dim objLuong_BLL As New LuongQuaTrinh_BLL
            Dim intLuong As Integer
            If Thongbao("Bạn có muốn xóa lương quá trình của cán bộ không ?", MsgBoxStyle.YesNo + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.No Then
                Exit Sub
            End If
            Dim RowChon As Object = False
            For intLuong = 0 To dtvLuong.Count - 1
                If CType(dtvLuong(intLuong)("Chon"), Boolean) = True Then
                    RowChon = True
                End If
            Next
            If RowChon = False Then
                Thongbao("Bạn phải tích chọn một dòng lương quá trình trước khi xóa!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            ' Runs backwards for the same index reason as in the PhuCap delete: each removed row
            ' shifts the rows after it down.
            For intLuong = dtvLuong.Count - 1 To 0 Step -1
                If CType(dtvLuong(intLuong)("Chon"), Boolean) = True Then
                    objLuong_BLL.Delete_LuongQuaTrinh(CType(dtvLuong(intLuong)("ID_luong_qua_trinh"), Integer))
                    dtvLuong(intLuong).Delete()
                End If
            Next
            Thongbao("Bạn đã thành công lương quá trình của cán bộ !", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

#End Region

#End Region

End Class

' Prints exam-room student lists. Each click handler walks the ticked rows of the room grid, loads
' the students for each chosen room and sorts them with SapXepDanhSachSinhVien. Most handlers then
' filter the list by the Ky_hieu_thi code according to cmbHienThiSV and open it in a modal
' frmReportView with a report key, a title and two header lines. The values of each ticked row are
' copied into the form-level fields mID_thi, mID_phong_thi, mTen_mon, mHoc_ky and mNam_hoc, so
' after a run those fields hold the last ticked row. Two handlers load a whole exam and split it
' by room with a RowFilter on ID_phong_thi. One of them also prints each exam only once.
Imports C1.Win.C1Chart
Imports System.Data
Imports System.Data.SqlClient
Imports C1.Win.C1FlexGrid

Imports GarviLin.Client.DownLoads
Imports GarviLin.Client
Imports GarviLin.Entity
Imports GarviLin.BLL
Imports GarviLin.BLL.Business
Imports GarviLin.MarkCore
Imports GarviLin.Machine
Imports GarviLin.UniLibrary
Imports GarviLin.Catalogue
Imports GarviLin.SwitchNumberToWord

Partial Public Class frmToChucThiList
    Inherits System.Windows.Forms.Form

#Region "khai bao"

#End Region

#Region "Danh sach goi sinh vien"
    ' danh sach goi sinh vien
    Private Sub cmdDS_goi_sv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDS_goi_sv.Click
        ' The wait cursor is put back after the Try block ends, so it is restored both after a
        ' normal run and after an exception that the Catch handles.
        Me.Cursor = Cursors.WaitCursor
        lblTong_so.Focus()
        Try
            ' A Nothing DataSource means no room list has been loaded, which leads to the message
            ' asking the user to filter rooms first. If the DataSource is set but is not a
            ' DataView, the assignment to dvTCThi throws and the Catch shows that error.
            If (Not grdViewDanhSachPhongThi.DataSource Is Nothing) Then
                Dim Count As Integer
                Dim i As Integer
                Dim dvDanhSachSV As DataView
                Dim dvTCThi As DataView = grdViewDanhSachPhongThi.DataSource
                Dim title As String = "DANH SÁCH GỌI SINH VIÊN THI KẾT THÚC HỌC PHẦN"
                Count = 0
                For i = 0 To dvTCThi.Count - 1
                    ' Only ticked rows are printed, and each ticked row opens exactly one report.
                    ' The row's values overwrite the shared form fields, so those fields end up
                    ' holding the last ticked row.
                    If dvTCThi(i).Item("Chon") = True Then
                        mID_thi = CInt(dvTCThi(i).Item("ID_thi"))
                        mID_phong_thi = CInt(dvTCThi(i).Item("ID_phong_thi"))
                        mTen_mon = dvTCThi(i).Item("Ten_mon").ToString
                        ' Hoc_ky is converted from its string form with CInt, so a blank or
                        ' non-numeric value throws. That stops the loop: reports already shown
                        ' stay shown, and no count message appears.
                        mHoc_ky = CInt(dvTCThi(i).Item("Hoc_ky").ToString)
                        mNam_hoc = dvTCThi(i).Item("Nam_hoc").ToString
                        ' One load runs for each ticked room. The DefaultView of the returned
                        ' table is the object that is sorted and passed to the report.
                        dvDanhSachSV = clsTCThi.Load_DanhsachSinhVien_PhongThi(mID_thi, mID_phong_thi).DefaultView
                        SapXepDanhSachSinhVien(dvDanhSachSV)
                        Dim Tieu_de2 As String = mTen_mon
                        ' Example: with Hoc_ky 2, this header reads "Học kỳ: 2 Năm học " followed
                        ' by the Nam_hoc text. The & operator turns the integer into text.
                        Dim Tieu_de3 As String = "Học kỳ: " & mHoc_ky & " Năm học " & mNam_hoc
                        Dim Report_View As New frmReportView
                        ' ShowDialog is modal, so the loop does not load the next room until the
                        ' user closes this report window. The last argument passes the state of
                        ' the chkInLuon tick box. This handler applies no Ky_hieu_thi filter, so
                        ' the whole room is listed whatever cmbHienThiSV shows.
                        Report_View.ShowDialog("Danhsachgoisinhvienphongthi", dvDanhSachSV, title, Tieu_de2, Tieu_de3, "", chkInLuon.Checked)
                        Count = Count + 1
                    End If
                Next i
                ' Count is the number of reports opened. If the grid is loaded but Count is zero,
                ' no row was ticked, so the user is asked to tick a room.
                If Count > 0 Then
                    Thongbao("Đã in " & Count.ToString & " phòng thi thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Else
                    Thongbao("Bạn phải tích chọn phòng để in danh sách sinh viên !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            Else
                Thongbao("Không có danh sách phòng thi để in, hãy lọc danh sách phòng thi trước !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            ' Any exception ends the remaining rooms and is shown only by its message. Possible
            ' sources are the cast, a conversion, the data load or the report itself.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub
#End Region

#Region "Danh sach goi sinh vien tot nghiep"
    ' danh sach goi sinh vien
    Private Sub cmdDS_goi_sv_TN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDS_goi_sv_TN.Click
        Me.Cursor = Cursors.WaitCursor
        lblTong_so.Focus()
        Try
            If (Not grdViewDanhSachPhongThi.DataSource Is Nothing) Then
                Dim i As Integer
                Dim dvDanhSachSV As DataView
                Dim Count As Integer
                Dim dvTCThi As DataView = grdViewDanhSachPhongThi.DataSource
                Dim title As String = "DANH SÁCH GỌI SINH VIÊN THI TỐT NGHIỆP"
                Count = 0
                For i = 0 To dvTCThi.Count - 1
                    ' The flow matches the plain call list: one report per ticked room, with the
                    ' same report key and the same headers. The only difference is the Ky_hieu_thi
                    ' filter chosen through cmbHienThiSV.
                    If dvTCThi(i).Item("Chon") = True Then
                        mID_thi = CInt(dvTCThi(i).Item("ID_thi"))
                        mID_phong_thi = CInt(dvTCThi(i).Item("ID_phong_thi"))
                        mTen_mon = dvTCThi(i).Item("Ten_mon").ToString
                        mHoc_ky = CInt(dvTCThi(i).Item("Hoc_ky").ToString)
                        mNam_hoc = dvTCThi(i).Item("Nam_hoc").ToString
                        dvDanhSachSV = clsTCThi.Load_DanhsachSinhVien_PhongThi(mID_thi, mID_phong_thi).DefaultView
                        SapXepDanhSachSinhVien(dvDanhSachSV)
                        ' deny Tot_nghiep
                        If cmbHienThiSV.SelectedIndex = 1 Then
                            ' Index 1 keeps students whose Ky_hieu_thi is neither K nor K1. Index
                            ' 2 keeps only those two codes. Here the view holds a single room, so
                            ' no parentheses are needed around the OR.
                            dvDanhSachSV.RowFilter = "Ky_hieu_thi<>'K' AND Ky_hieu_thi<>'K1'"
                        ElseIf cmbHienThiSV.SelectedIndex = 2 Then
                            ' only Tot_nghiep
                            dvDanhSachSV.RowFilter = "Ky_hieu_thi='K' OR Ky_hieu_thi='K1'"
                        Else
                            ' Any other index clears the filter and the whole room is listed. This
                            ' includes 0, and -1 when nothing is selected.
                            dvDanhSachSV.RowFilter = ""
                        End If
                        Dim Tieu_de2 As String = mTen_mon
                        Dim Tieu_de3 As String = "Học kỳ: " & mHoc_ky & " Năm học " & mNam_hoc
                        Dim Report_View As New frmReportView
                        Report_View.ShowDialog("Danhsachgoisinhvienphongthi", dvDanhSachSV, title, Tieu_de2, Tieu_de3, "", chkInLuon.Checked)
                        Count = Count + 1
                    End If
                Next i
                If Count > 0 Then
                    Thongbao("Đã in " & Count.ToString & " phòng thi thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Else
                    Thongbao("Bạn phải tích chọn phòng để in danh sách sinh viên !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            Else
                Thongbao("Không có danh sách phòng thi để in, hãy lọc danh sách phòng thi trước !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub
#End Region

#Region "Danh sach sinh vien thi tot nghiep"
    ''' <summary>
    ''' The graduation room list follows the same per-room flow and filter rule as the graduation
    ''' call list. It differs in the report key and in the shorter third header.
    ''' </summary>
    Private Sub cmdDS_sv_phong_thi_TN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDS_sv_phong_thi_TN.Click
        Me.Cursor = Cursors.WaitCursor
        lblTong_so.Focus()
        Try
            If (Not grdViewDanhSachPhongThi.DataSource Is Nothing) Then
                Dim i As Integer
                Dim dvDanhSachSV As DataView
                Dim Count As Integer
                Dim dvTCThi As DataView = grdViewDanhSachPhongThi.DataSource
                Dim title As String = "DANH SÁCH SINH VIÊN THI DỰ THI TỐT NGHIỆP"
                Count = 0
                For i = 0 To dvTCThi.Count - 1
                    If dvTCThi(i).Item("Chon") = True Then
                        mID_thi = CInt(dvTCThi(i).Item("ID_thi"))
                        mID_phong_thi = CInt(dvTCThi(i).Item("ID_phong_thi"))
                        mTen_mon = dvTCThi(i).Item("Ten_mon").ToString
                        mHoc_ky = CInt(dvTCThi(i).Item("Hoc_ky").ToString)
                        mNam_hoc = dvTCThi(i).Item("Nam_hoc").ToString
                        dvDanhSachSV = clsTCThi.Load_DanhsachSinhVien_PhongThi(mID_thi, mID_phong_thi).DefaultView
                        SapXepDanhSachSinhVien(dvDanhSachSV)
                        ' deny Tot_nghiep
                        If cmbHienThiSV.SelectedIndex = 1 Then
                            dvDanhSachSV.RowFilter = "Ky_hieu_thi<>'K' AND Ky_hieu_thi<>'K1'"
                        ElseIf cmbHienThiSV.SelectedIndex = 2 Then
                            ' only Tot_nghiep
                            dvDanhSachSV.RowFilter = "Ky_hieu_thi='K' OR Ky_hieu_thi='K1'"
                        Else
                            dvDanhSachSV.RowFilter = ""
                        End If
                        Dim Tieu_de2 As String = mTen_mon
                        ' For this layout Tieu_de3 carries only the academic year, not the
                        ' term.
                        Dim Tieu_de3 As String = " Năm học " & mNam_hoc
                        Dim Report_View As New frmReportView
                        ' The DanhSachPhongThiTotNghiep layout is also used by the handler that
                        ' splits a whole exam into rooms. Both handlers pass the same title and
                        ' headers.
                        Report_View.ShowDialog("DanhSachPhongThiTotNghiep", dvDanhSachSV, title, Tieu_de2, Tieu_de3, "", chkInLuon.Checked)
                        Count = Count + 1
                    End If
                Next i
                If Count > 0 Then
                    Thongbao("Đã in " & Count.ToString & " phòng thi thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Else
                    Thongbao("Bạn phải tích chọn phòng để in danh sách sinh viên !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            Else
                Thongbao("Không có danh sách phòng thi để in, hãy lọc danh sách phòng thi trước !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Prints per exam rather than per ticked room. For each ticked row it loads every student of
    ''' that exam and the exam's room table, then opens one report per room of that table.
    ''' </summary>
    Private Sub cmdDS_sv_Dot_thi_TN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDS_sv_Dot_thi_TN.Click
        Me.Cursor = Cursors.WaitCursor
        lblTong_so.Focus()
        Try
            If (Not grdViewDanhSachPhongThi.DataSource Is Nothing) Then
                Dim i As Integer
                Dim m As Integer
                Dim dvDanhSachSV As DataView
                Dim dtPhongThi As DataTable
                Dim Count As Integer
                Dim dvTCThi As DataView = grdViewDanhSachPhongThi.DataSource
                Dim title As String = "DANH SÁCH SINH VIÊN THI DỰ THI TỐT NGHIỆP"
                Count = 0
                For i = 0 To dvTCThi.Count - 1
                    If dvTCThi(i).Item("Chon") = True Then
                        mID_thi = CInt(dvTCThi(i).Item("ID_thi"))
                        mID_phong_thi = CInt(dvTCThi(i).Item("ID_phong_thi"))
                        mTen_mon = dvTCThi(i).Item("Ten_mon").ToString
                        mHoc_ky = CInt(dvTCThi(i).Item("Hoc_ky").ToString)
                        mNam_hoc = dvTCThi(i).Item("Nam_hoc").ToString
                        ' The room argument here is 0, and the loaded rows are split by room
                        ' afterwards through a filter on their ID_phong_thi column. This requires
                        ' the returned table to include that column.
                        dvDanhSachSV = clsTCThi.Load_DanhsachSinhVien_PhongThi(mID_thi, 0).DefaultView
                        dtPhongThi = clsTCThi.Load_DanhsachPhongThi(mID_thi)
                        ' Each ticked row prints every room of its exam, so ticked rows that share
                        ' an ID_thi repeat the same set of reports. Count grows once per room, so
                        ' the closing message counts rooms across all ticked exams.
                        For m = 0 To dtPhongThi.Rows.Count - 1
                            ' One view is reused for every room. Sorting is reapplied on each
                            ' pass, and the filter is replaced at the start of each pass, so the
                            ' previous room's filter never carries over.
                            SapXepDanhSachSinhVien(dvDanhSachSV)
                            dvDanhSachSV.RowFilter = "ID_phong_thi=" & dtPhongThi.Rows(m)("ID_phong_thi").ToString
                            ' The Ky_hieu_thi clauses are appended to the room filter. In the K/K1
                            ' case the parentheses matter because AND binds tighter than OR. For
                            ' room 5 without them, "ID_phong_thi=5 AND Ky_hieu_thi='K' OR
                            ' Ky_hieu_thi='K1'" would also pull in K1 students from every other
                            ' room. At index 0 nothing is appended, so the room filter applies
                            ' alone.
                            If cmbHienThiSV.SelectedIndex = 1 Then
                                dvDanhSachSV.RowFilter &= " AND Ky_hieu_thi<>'K' AND Ky_hieu_thi<>'K1'"
                            ElseIf cmbHienThiSV.SelectedIndex = 2 Then
                                ' only Tot_nghiep
                                dvDanhSachSV.RowFilter &= " AND (Ky_hieu_thi='K' OR Ky_hieu_thi='K1')"
                            End If
                            Dim Tieu_de2 As String = mTen_mon
                            Dim Tieu_de3 As String = " Năm học " & mNam_hoc
                            Dim Report_View As New frmReportView
                            ' A room whose filtered view is empty still opens a report and is
                            ' counted. The oral-exam handler skips such rooms.
                            Report_View.ShowDialog("DanhSachPhongThiTotNghiep", dvDanhSachSV, title, Tieu_de2, Tieu_de3, "", chkInLuon.Checked)
                            Count = Count + 1
                        Next m
                    End If
                Next i
                If Count > 0 Then
                    Thongbao("Đã in " & Count.ToString & " phòng thi thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Else
                    Thongbao("Bạn phải tích chọn phòng để in danh sách sinh viên !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            Else
                Thongbao("Không có danh sách phòng thi để in, hãy lọc danh sách phòng thi trước !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub
#End Region

#Region "Bảng điểm thi thực hành"
    ''' <summary>
    ''' Prints one mark sheet per ticked room with the DanhSachPhongThi_MonThucHanh layout. No
    ''' Ky_hieu_thi filter is applied.
    ''' </summary>
    Private Sub cmdDiemThiThucHanh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDiemThiThucHanh.Click
        Me.Cursor = Cursors.WaitCursor
        lblTong_so.Focus()
        Try
            If (Not grdViewDanhSachPhongThi.DataSource Is Nothing) Then
                Dim i As Integer
                Dim dvDanhSachSV As DataView
                Dim Count As Integer
                Dim dvTCThi As DataView = grdViewDanhSachPhongThi.DataSource
                Dim title As String = "ĐIỂM THI"
                Count = 0
                For i = 0 To dvTCThi.Count - 1
                    If dvTCThi(i).Item("Chon") = True Then
                        mID_thi = CInt(dvTCThi(i).Item("ID_thi"))
                        mID_phong_thi = CInt(dvTCThi(i).Item("ID_phong_thi"))
                        mTen_mon = dvTCThi(i).Item("Ten_mon").ToString
                        mHoc_ky = CInt(dvTCThi(i).Item("Hoc_ky").ToString)
                        mNam_hoc = dvTCThi(i).Item("Nam_hoc").ToString
                        dvDanhSachSV = clsTCThi.Load_DanhsachSinhVien_PhongThi(mID_thi, mID_phong_thi).DefaultView
                        SapXepDanhSachSinhVien(dvDanhSachSV)
                        Dim Tieu_de2 As String = mTen_mon
                        ' Tieu_de3 takes the form's mLan_thi field as it stands when the button is
                        ' clicked. It is not read from the ticked row, so every room printed in
                        ' one run gets the same value.
                        Dim Tieu_de3 As String = mLan_thi
                        Dim Report_View As New frmReportView
                        Report_View.ShowDialog("DanhSachPhongThi_MonThucHanh", dvDanhSachSV, title, Tieu_de2, Tieu_de3, "", chkInLuon.Checked)
                        Count = Count + 1
                    End If
                Next i
                If Count > 0 Then
                    Thongbao("Đã in " & Count.ToString & " phòng thi thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Else
                    Thongbao("Bạn phải tích chọn phòng để in danh sách sinh viên !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            Else
                Thongbao("Không có danh sách phòng thi để in, hãy lọc danh sách phòng thi trước !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub
#End Region

#Region "Bang diem thi chuyen nghiep"
    ''' <summary>
    ''' Prints one mark sheet per ticked room with the DanhSachPhongThi_MonLyThuyet_ChuyenNghiep
    ''' layout. It applies the same cmbHienThiSV filter rule as the call lists.
    ''' </summary>
    Private Sub cmdLyThuyetCN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLyThuyetCN.Click
        Me.Cursor = Cursors.WaitCursor
        lblTong_so.Focus()
        Try
            If (Not grdViewDanhSachPhongThi.DataSource Is Nothing) Then
                Dim i As Integer
                Dim dvDanhSachSV As DataView
                Dim Count As Integer
                Dim dvTCThi As DataView = grdViewDanhSachPhongThi.DataSource
                Dim title As String = "ĐIỂM THI"
                Count = 0
                For i = 0 To dvTCThi.Count - 1
                    If dvTCThi(i).Item("Chon") = True Then
                        mID_thi = CInt(dvTCThi(i).Item("ID_thi"))
                        mID_phong_thi = CInt(dvTCThi(i).Item("ID_phong_thi"))
                        mTen_mon = dvTCThi(i).Item("Ten_mon").ToString
                        mHoc_ky = CInt(dvTCThi(i).Item("Hoc_ky").ToString)
                        mNam_hoc = dvTCThi(i).Item("Nam_hoc").ToString
                        dvDanhSachSV = clsTCThi.Load_DanhsachSinhVien_PhongThi(mID_thi, mID_phong_thi).DefaultView
                        SapXepDanhSachSinhVien(dvDanhSachSV)
                        ' deny Tot_nghiep
                        If cmbHienThiSV.SelectedIndex = 1 Then
                            dvDanhSachSV.RowFilter = "Ky_hieu_thi<>'K' AND Ky_hieu_thi<>'K1'"
                        ElseIf cmbHienThiSV.SelectedIndex = 2 Then
                            ' only Tot_nghiep
                            dvDanhSachSV.RowFilter = "Ky_hieu_thi='K' OR Ky_hieu_thi='K1'"
                        Else
                            dvDanhSachSV.RowFilter = ""
                        End If
                        Dim Tieu_de2 As String = mTen_mon
                        ' As in the practical mark sheet, the third header is the form-level
                        ' mLan_thi value, not a column of the ticked row.
                        Dim Tieu_de3 As String = mLan_thi
                        Dim Report_View As New frmReportView
                        Report_View.ShowDialog("DanhSachPhongThi_MonLyThuyet_ChuyenNghiep", dvDanhSachSV, title, Tieu_de2, Tieu_de3, "", chkInLuon.Checked)
                        Count = Count + 1
                    End If
                Next i
                If Count > 0 Then
                    Thongbao("Đã in " & Count.ToString & " phòng thi thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Else
                    Thongbao("Bạn phải tích chọn phòng để in danh sách sinh viên !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            Else
                Thongbao("Không có danh sách phòng thi để in, hãy lọc danh sách phòng thi trước !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub
#End Region

#Region "Bảng phòng thi theo đợt, không hiển thị tên môn"
    ''' <summary>
    ''' Prints one DanhSachPhongThiCaDot report per ticked room over that room's full student list.
    ''' No Ky_hieu_thi filter is applied.
    ''' </summary>
    Private Sub cmdDanhSachTheoDotThiKhongHienThiTenMon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDanhSachTheoDotThiKhongHienThiTenMon.Click
        Me.Cursor = Cursors.WaitCursor
        lblTong_so.Focus()
        Try
            If (Not grdViewDanhSachPhongThi.DataSource Is Nothing) Then
                Dim i As Integer
                Dim dvDanhSachSV As DataView
                Dim Count As Integer
                Dim dvTCThi As DataView = grdViewDanhSachPhongThi.DataSource
                Dim title As String = "DANH SÁCH SINH VIÊN DỰ THI KẾT THÚC HỌC PHẦN"
                Count = 0
                For i = 0 To dvTCThi.Count - 1
                    If dvTCThi(i).Item("Chon") = True Then
                        mID_thi = CInt(dvTCThi(i).Item("ID_thi"))
                        mID_phong_thi = CInt(dvTCThi(i).Item("ID_phong_thi"))
                        mTen_mon = dvTCThi(i).Item("Ten_mon").ToString
                        mHoc_ky = CInt(dvTCThi(i).Item("Hoc_ky").ToString)
                        mNam_hoc = dvTCThi(i).Item("Nam_hoc").ToString
                        dvDanhSachSV = clsTCThi.Load_DanhsachSinhVien_PhongThi(mID_thi, mID_phong_thi).DefaultView
                        SapXepDanhSachSinhVien(dvDanhSachSV)
                        ' Here the term line goes in Tieu_de2 and Tieu_de3 is empty, so
                        ' the subject name is not passed to this layout.
                        Dim Tieu_de2 As String = "Học kỳ: " & mHoc_ky & " Năm học " & mNam_hoc
                        Dim Tieu_de3 As String = ""
                        Dim Report_View As New frmReportView
                        Report_View.ShowDialog("DanhSachPhongThiCaDot", dvDanhSachSV, title, Tieu_de2, Tieu_de3, "", chkInLuon.Checked)
                        Count = Count + 1
                    End If
                Next i
                If Count > 0 Then
                    Thongbao("Đã in " & Count.ToString & " phòng thi thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Else
                    Thongbao("Bạn phải tích chọn phòng để in danh sách sinh viên !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            Else
                Thongbao("Không có danh sách phòng thi để in, hãy lọc danh sách phòng thi trước !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub
#End Region

#Region "In theo mẫu thi vấn đáp"
    ''' <summary>
    ''' Prints oral-exam result sheets, one per non-empty room, grouping the ticked rows by exam.
    ''' </summary>
    Private Sub cmdPrint_ThiVD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_ThiVD.Click
        Me.Cursor = Cursors.WaitCursor
        lblTong_so.Focus()
        Try
            If (Not grdViewDanhSachPhongThi.DataSource Is Nothing) Then
                Dim i As Integer
                Dim m As Integer
                Dim dvDanhSachSV As DataView
                Dim dtPhongThi As DataTable
                Dim Count As Integer
                Dim dvTCThi As DataView = grdViewDanhSachPhongThi.DataSource
                Dim title As String
                Dim Tieu_de2, Tieu_de3 As String
                Dim Khoa_hoc As String
                ' Holds the exam IDs already handled in this click, so each exam prints once even
                ' when several of its room rows are ticked.
                Dim dsID_thi_da_in As New System.Collections.Generic.List(Of Integer)
                Count = 0
                For i = 0 To dvTCThi.Count - 1
                    ' AndAlso means an unticked row is never looked up or added. Example: rows
                    ' (ID_thi 7, room 1), (7, room 2) and (9, room 1) are all ticked. The first
                    ' row prints every room of exam 7, the second row is skipped, and the third
                    ' prints every room of exam 9.
                    If dvTCThi(i).Item("Chon") = True AndAlso Not dsID_thi_da_in.Contains(CInt(dvTCThi(i).Item("ID_thi"))) Then
                        mID_thi = CInt(dvTCThi(i).Item("ID_thi"))
                        dsID_thi_da_in.Add(mID_thi)
                        mID_phong_thi = CInt(dvTCThi(i).Item("ID_phong_thi"))
                        mTen_mon = dvTCThi(i).Item("Ten_mon").ToString
                        mHoc_ky = CInt(dvTCThi(i).Item("Hoc_ky").ToString)
                        mNam_hoc = dvTCThi(i).Item("Nam_hoc").ToString
                        ' Khoa_hoc is read from the first ticked row of each exam and used only in
                        ' that exam's title.
                        Khoa_hoc = dvTCThi(i).Item("Khoa_hoc").ToString
                        ' As in the per-exam graduation list, the whole exam is loaded with room 0
                        ' and then split by filtering on ID_phong_thi.
                        dvDanhSachSV = clsTCThi.Load_DanhsachSinhVien_PhongThi(mID_thi, 0).DefaultView
                        dtPhongThi = clsTCThi.Load_DanhsachPhongThi(mID_thi)
                        For m = 0 To dtPhongThi.Rows.Count - 1
                            SapXepDanhSachSinhVien(dvDanhSachSV)
                            dvDanhSachSV.RowFilter = "ID_phong_thi=" & dtPhongThi.Rows(m)("ID_phong_thi").ToString
                            ' The clauses follow the same rule as the per-exam graduation list.
                            ' The parentheses keep the K/K1 alternative inside the current room.
                            If cmbHienThiSV.SelectedIndex = 1 Then
                                dvDanhSachSV.RowFilter &= " AND Ky_hieu_thi<>'K' AND Ky_hieu_thi<>'K1'"
                            ElseIf cmbHienThiSV.SelectedIndex = 2 Then
                                ' only Tot_nghiep
                                dvDanhSachSV.RowFilter &= " AND (Ky_hieu_thi='K' OR Ky_hieu_thi='K1')"
                            End If
                            ' Rooms left empty after filtering are neither shown nor counted. If
                            ' every room is empty, Count stays 0 and the user is asked to tick a
                            ' room even though rows were ticked.
                            If dvDanhSachSV.Count > 0 Then
                                ' The three titles are rebuilt for each room that has students. They
                                ' take the values of the ticked row read above.
                                title = "KẾT QUẢ THI LẦN " & mLan_thi & " KHÓA " & Khoa_hoc
                                Tieu_de2 = "Học kỳ: " & mHoc_ky.ToString & " Năm học: " & mNam_hoc.ToString
                                Tieu_de3 = "Môn thi: " & mTen_mon
                                Dim Report_View As New frmReportView
                                Report_View.ShowDialog("ThiVanDap", dvDanhSachSV, title, Tieu_de2, Tieu_de3, "", chkInLuon.Checked)
                                Count = Count + 1
                            End If
                        Next m
                    End If
                Next i
                ' Here Count is the number of non-empty rooms printed across all distinct ticked
                ' exams. It is not the number of ticked rows.
                If Count > 0 Then
                    Thongbao("Đã in " & Count.ToString & " phòng thi thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Else
                    Thongbao("Bạn phải tích chọn phòng để in danh sách sinh viên !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            Else
                Thongbao("Không có danh sách phòng thi để in, hãy lọc danh sách phòng thi trước !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            ' An exception ends the remaining exams and rooms. Earlier reports have already been
            ' shown, and only the error message is displayed.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub
#End Region

End Class

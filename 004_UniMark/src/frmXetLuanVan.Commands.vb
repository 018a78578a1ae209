' Runs the commands of the thesis and graduation-exam screen: an automatic check that sorts
' students of the chosen he, khoa and year into lists, printing and Excel export of those lists,
' deletion of selected rows, and moving selected students from one list to another. Most commands
' follow one path: check the year and round selectors, walk the DataView bound to the active grid,
' call a method on the shared clsDiemCore object for each row that is checked in Chon and not
' locked, collect the Ma_sv values into a SaveLog message, then call
' Load_DanhSachSinhVien_LuanVanThiNoTotNghiep followed by
' Fillter_DanhSachSinhVien_LuanVanThiNoTotNghiep so the grids show the new state. clsDiemCore is
' replaced on each automatic check, and the delete, move and F5 timing code all use whichever
' instance is current.
Imports GarviLin.MarkCore.Business
Imports System.Data
Imports GarviLin.UniLibrary
Imports System.Drawing
Imports System.Drawing.Printing

Partial Public Class frmXetLuanVan
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The Delete test is a separate If from the Escape/F5 chain. The Delete key is therefore
    ''' passed to HandleCombo_Delkey, and the later branches are still tested but do not match.
    ''' </summary>
    Private Sub frmXetLuanVan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F5 Then
            ' Reports the timing counters held on clsDiemCore: total seconds, then the share spent
            ' on data queries and on processing. The numbers come from the instance created by the
            ' last automatic check.
            Thongbao("Tổng thời gian xử lý là: " & clsDiemCore.TotalSeconds.ToString() & " giây - Trong đó Truy vấn dữ liệu: " & clsDiemCore.TotalSeconds_Database.ToString() & " giây; Xử lý nghiệp vụ: " & clsDiemCore.TotalSeconds_Process.ToString() & " giây", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End If
    End Sub


    ''' <summary>
    ''' One handler serves both buttons. It opens the catalogue form modally, so this form waits
    ''' until that dialog closes.
    ''' </summary>
    Private Sub btnMucKyLuat1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMucKyLuat1.Click, btnMucKyLuat2.Click
        Dim frm As New GarviLin.Catalogue.frmDMXuLy
        frm.ShowDialog()
    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Wired to cmdXetTuDong despite its name. The order matters: Xet_ computes and stores the
    ''' result, Load_ reads it back into the grids, and Fillter_ then narrows the freshly loaded
    ''' views. Swapping Load_ and Xet_ would show the previous result.
    ''' </summary>
    Private Sub cmdTongHop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdXetTuDong.Click
        Try
            ' VB "And" does not short-circuit, so all four tests run. If any fails, for example
            ' ID_he = 0, nothing is computed, a message is shown and focus moves to cmbLan_thu.
            If HeKhoaKhoaLop1.ID_he > 0 And HeKhoaKhoaLop1.Khoa_hoc > 0 And cmbNam_hoc.Text <> "" And cmbLan_thu.Text.Trim() <> "" Then
                Me.Cursor = Cursors.WaitCursor
                ' A new DiemHocVu is built for the chosen he and the current user name on every
                ' run. Its timing counters therefore describe only this run.
                clsDiemCore = New DiemHocVu(HeKhoaKhoaLop1.ID_he, gobjUser.UserName)
                Xet_DanhSachSinhVien_LuanVanThiNoTotNghiep()
                Load_DanhSachSinhVien_LuanVanThiNoTotNghiep()
                Fillter_DanhSachSinhVien_LuanVanThiNoTotNghiep()

                SaveLog(LoaiSuKien.Sua, "Xét điều kiện khóa luận và thi tốt nghiệp đợt xét " & Me.cmbLan_thu.Text & " năm học " & Me.cmbNam_hoc.Text & HeKhoaKhoaLop1.Tieu_de)
                Me.Cursor = Cursors.Default
                Thongbao("Đã xét đồ án/khóa luận và thi tốt nghiệp thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Thongbao("Bạn phải chọn Hệ, Khóa học, năm học và lần xét khi xét tốt nghiệp !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Me.cmbLan_thu.Focus()
            End If
        Catch ex As Exception
            ' The success path restores the cursor only after every step, so the catch must
            ' restore it too. Otherwise a failure would leave the wait cursor showing.
            Me.Cursor = Cursors.Default
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub txtTBCHT_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTBCHT10_do_an_khoa_luan.KeyPress

    End Sub

#Region "Formular's Add(Delete) ContextMenuStrip"
    ''' <summary>
    ''' Gives the TBCHT10 column its own ContextMenuStrip holding toolStripItem1, so right-clicking
    ''' a cell in that column offers the formula view. The menu item is a form field, so its Click
    ''' handler below stays wired.
    ''' </summary>
    Private Sub AddContextMenu()
        toolStripItem1.Text = "Công thức tính TBCHP"
        'you must add the toolstripitems to a contextmenustrip
        Dim strip As New ContextMenuStrip()
        Me.grdViewLuanVan.Columns("TBCHT10").ContextMenuStrip = strip

        Me.grdViewLuanVan.Columns("TBCHT10").ContextMenuStrip.Items.Add(toolStripItem1)


    End Sub
    ''' <summary>
    ''' The row and column come from mouseLocation, which CellMouseEnter updates. That is the cell
    ''' under the pointer when the menu opened. It returns when no cell has been entered yet or the
    ''' pointer was on the header row, where RowIndex is -1.
    ''' </summary>
    Private Sub toolStripItem1_Click(ByVal sender As System.Object, ByVal args As System.EventArgs) Handles toolStripItem1.Click
        If Me.mouseLocation Is Nothing OrElse Me.mouseLocation.RowIndex < 0 Then Return
        ' The red back colour marks which cell's formula was opened. Nothing here resets it.
        grdViewLuanVan.Rows(mouseLocation.RowIndex).Cells(mouseLocation.ColumnIndex).Style.BackColor = Color.Red
        ' The formula text and its input data are read from the Cong_thuc_tinh_diem and
        ' Du_lieu_tinh_diem columns of the same row. Both are passed to frmCongThucTinhDiemTBCHP,
        ' which shows them modally.
        Dim strRowCongThuc As String = grdViewLuanVan.Rows(mouseLocation.RowIndex).Cells(grdViewLuanVan.Columns("Cong_thuc_tinh_diem").Index).Value.ToString
        Dim strRowDuLieu As String = grdViewLuanVan.Rows(mouseLocation.RowIndex).Cells(grdViewLuanVan.Columns("Du_lieu_tinh_diem").Index).Value.ToString
        Dim frm As New frmCongThucTinhDiemTBCHP
        frm.ShowDialog(strRowCongThuc, strRowDuLieu)
    End Sub

    ''' <summary>
    ''' Stores the event args of the last cell entered. Header cells report a RowIndex of -1, which
    ''' toolStripItem1_Click checks for.
    ''' </summary>
    Private Sub dataGridView_CellMouseEnter(ByVal sender As System.Object, ByVal location As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdViewLuanVan.CellMouseEnter
        mouseLocation = location
    End Sub
#End Region

#Region "In danh sách sinh viên đủ điều kiện thi khóa luận, thi tốt nghiệp không thi tốt nghiệp"
    ''' <summary>
    ''' The three print handlers share one pattern. Each casts the grid's DataSource to a DataView,
    ''' uses HeKhoaKhoaLop1.Tieu_de as the subtitle and opens frmReportView with a report name, but
    ''' only when the view has rows. Any exception, including a grid that is not bound to a
    ''' DataView, is caught and nothing is shown.
    ''' </summary>
    Private Sub PrinLuanVan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrinLuanVan.Click
        Try
            Dim dvwData As DataView = CType(Me.grdViewLuanVan.DataSource, DataView)

            Dim strTitleReport As String = "DANH SÁCH SINH VIÊN LÀM LUẬN VĂN"

            Dim strHe As String = HeKhoaKhoaLop1.Tieu_de

            If dvwData.Count > 0 Then
                With New frmReportView
                    .ShowDialog("DanhSachLamLuanVan", dvwData, strTitleReport, strHe, "", "", False)
                End With
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Same as the thesis print, but it reads grdViewThiTotNghiep and uses the DanhSachThiTotNghiep
    ''' report.
    ''' </summary>
    Private Sub PrinThiTotNghiep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrinThiTotNghiep.Click
        Try
            Dim dvwData As DataView = CType(Me.grdViewThiTotNghiep.DataSource, DataView)
            Dim strTitleReport As String = "DANH SÁCH SINH VIÊN THI TỐT NGHIỆP"

            Dim strHe As String = HeKhoaKhoaLop1.Tieu_de

            If dvwData.Count > 0 Then
                With New frmReportView
                    .ShowDialog("DanhSachThiTotNghiep", dvwData, strTitleReport, strHe, "", "", False)
                End With
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same pattern for grdViewNoThiTotNghiep with the DanhSachNoThiTotNghiep report.
    ''' </summary>
    Private Sub PrinNoThiTotNghiep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrinNoThiTotNghiep.Click
        Try
            Dim dvwData As DataView = CType(Me.grdViewNoThiTotNghiep.DataSource, DataView)
            Dim strTitleReport As String = "DANH SÁCH SINH VIÊN KHÔNG ĐỦ ĐIỀU KIỆN DỰ THI TỐT NGHIỆP"

            Dim strHe As String = HeKhoaKhoaLop1.Tieu_de

            If dvwData.Count > 0 Then
                With New frmReportView
                    .ShowDialog("DanhSachNoThiTotNghiep", dvwData, strTitleReport, strHe, "", "", False)
                End With
            End If
        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region "Export to Excel"
    ''' <summary>
    ''' The grid to export is chosen by the selected tab's Name, not its index. A matching tab whose
    ''' grid has no DataSource exports nothing and shows no message. Every export uses the same
    ''' fixed position arguments and a Times New Roman 12 font.
    ''' </summary>
    Private Sub cmdExcel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            If Me.TabXetLuanVan.SelectedTab.Name = "TabLuanVan" Then
                If Me.grdViewLuanVan.DataSource IsNot Nothing Then
                    Dim obj As New ExportToExcel()
                    Dim strEmptyRowAdd As String = ""
                    obj.ExportFromDataGridViewToExcel(Me.grdViewLuanVan, Nothing, 1, 1, "Times New Roman", 12)
                End If
            ElseIf Me.TabXetLuanVan.SelectedTab.Name = "TabThiTotNghiep" Then
                If Me.grdViewThiTotNghiep.DataSource IsNot Nothing Then
                    Dim obj As New ExportToExcel()
                    Dim strEmptyRowAdd As String = ""
                    obj.ExportFromDataGridViewToExcel(Me.grdViewThiTotNghiep, Nothing, 1, 1, "Times New Roman", 12)
                End If
            ElseIf Me.TabXetLuanVan.SelectedTab.Name = "TabNoThiTotNghiep" Then
                If Me.grdViewNoThiTotNghiep.DataSource IsNot Nothing Then
                    Dim obj As New ExportToExcel()
                    Dim strEmptyRowAdd As String = ""
                    obj.ExportFromDataGridViewToExcel(Me.grdViewNoThiTotNghiep, Nothing, 1, 1, "Times New Roman", 12)
                End If
            Else
                ' Reached only when the selected tab's Name matches none of the three list tabs.
                Thongbao("Chưa có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        ' Placed after the Try block, so the default cursor comes back both after a normal export
        ' and after a caught exception.
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' A variant of the exam-list print. The subtitle is the upper-cased Tieu_de plus the school
    ''' year, and a blank decision-number line goes into the fifth report argument. Like the other
    ''' print handlers, it swallows exceptions.
    ''' </summary>
    Private Sub cmDSDuThi_TotNghiep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmDSDuThi_TotNghiep.Click
        Try
            Dim dvwData As DataView = CType(Me.grdViewThiTotNghiep.DataSource, DataView)
            Dim strTitleReport As String = "DANH SÁCH SINH VIÊN DỰ THI TỐT NGHIỆP "
            Dim strHe As String = HeKhoaKhoaLop1.Tieu_de.ToUpper() & "- NĂM: " & cmbNam_hoc.Text
            Dim strQuyetdinhso As String = "(Kèm theo Quyết định số: ....... QĐ-SELVETIA ngày .............. )"
            If dvwData.Count > 0 Then
                With New frmReportView
                    .ShowDialog("DanhSachDuThiTotNghiep", dvwData, strTitleReport, strHe, strQuyetdinhso, "", False)
                End With
            End If
        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region "Luan van tot nghiep"

    ''' <summary>
    ''' One handler serves both round combos and the name/code search box. Each change only
    ''' reapplies Fillter_ to the data already loaded; Load_ is not called, so nothing is re-read
    ''' from the database.
    ''' </summary>
    Private Sub cmbLan_thu_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLan_thu.SelectedIndexChanged, cmbLan_thi.SelectedIndexChanged, txtMa_ho_ten.TextChanged
        Try
            Fillter_DanhSachSinhVien_LuanVanThiNoTotNghiep()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' Shows the two move buttons that lead out of the current list and hides the one whose target
    ''' is that same list. For example, at index 1 the thesis list is active, so
    ''' cmdRemoveToDoAn_KhoaLuan is hidden. For index 0 or any other index, visibility stays as it
    ''' was.
    ''' </summary>
    Private Sub TabXetLuanVan_Selected(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles TabXetLuanVan.Selected
        Try
            If TabXetLuanVan.SelectedIndex = 1 Then
                cmdRemoveToThiTotNghiep.Visible = True
                cmdRemoveToKhongThiTotNghiep.Visible = True
                cmdRemoveToDoAn_KhoaLuan.Visible = False

            ElseIf TabXetLuanVan.SelectedIndex = 2 Then
                cmdRemoveToKhongThiTotNghiep.Visible = True
                cmdRemoveToDoAn_KhoaLuan.Visible = True
                cmdRemoveToThiTotNghiep.Visible = False
            ElseIf TabXetLuanVan.SelectedIndex = 3 Then
                cmdRemoveToDoAn_KhoaLuan.Visible = True
                cmdRemoveToThiTotNghiep.Visible = True
                cmdRemoveToKhongThiTotNghiep.Visible = False
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads from the data layer first, then filters, because Fillter_ works on the views that
    ''' Load_ fills.
    ''' </summary>
    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        Try
            Load_DanhSachSinhVien_LuanVanThiNoTotNghiep()
            Fillter_DanhSachSinhVien_LuanVanThiNoTotNghiep()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Only tab index 1 (thesis list, locked by Locked) and index 2 (exam list, locked by
    ''' Locked_thi_tn) delete anything. On any other tab the handler only refreshes. iCount both
    ''' decides whether to log and gives the count in the message.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            Dim iCount As Integer = 0

            If TabXetLuanVan.SelectedIndex = 1 Then
                Dim dvwData As DataView = CType(Me.grdViewLuanVan.DataSource, DataView)
                Dim strMsg As String = "Xóa sinh viên khóa luận tốt nghiệp đợt xét " & Me.cmbLan_thu.Text & " năm học " & Me.cmbNam_hoc.Text & " gồm những sinh viên sau: "
                For iRow As Integer = 0 To dvwData.Count - 1
                    If dvwData(iRow).Item("Chon") Then
                        ' IIf evaluates both branches, which is harmless here because reading
                        ' Value has no side effect. A DBNull lock counts as False, so the row is
                        ' deleted. A True lock skips the row and leaves it out of iCount and the
                        ' log.
                        If IIf(grdViewLuanVan.Rows(iRow).Cells("Locked").Value Is DBNull.Value, False, grdViewLuanVan.Rows(iRow).Cells("Locked").Value) = False Then
                            clsDiemCore.Delete_DanhSachLuanVan(dvwData(iRow).Item("ID_sv"))
                            iCount += 1
                            strMsg &= dvwData(iRow).Item("Ma_sv").ToString & "; "
                        End If
                    End If
                Next
                If iCount > 0 Then
                    ' The log is written only when at least one student was deleted. It lists each
                    ' deleted Ma_sv followed by "; ".
                    SaveLog(LoaiSuKien.Xoa, strMsg)
                    Thongbao("Đã xóa " & iCount.ToString & " sinh viên thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Else
                    Thongbao("Bạn hãy chọn sinh viên để xóa !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If

            ElseIf TabXetLuanVan.SelectedIndex = 2 Then
                Dim dvwData As DataView = CType(Me.grdViewThiTotNghiep.DataSource, DataView)
                Dim strMsg As String = "Xóa sinh viên thi tốt nghiệp đợt xét " & Me.cmbLan_thu.Text & " năm học " & Me.cmbNam_hoc.Text & " gồm những sinh viên sau: "
                For iRow As Integer = 0 To dvwData.Count - 1
                    If dvwData(iRow).Item("Chon") Then
                        If IIf(grdViewThiTotNghiep.Rows(iRow).Cells("Locked_thi_tn").Value Is DBNull.Value, False, grdViewThiTotNghiep.Rows(iRow).Cells("Locked_thi_tn").Value) = False Then
                            clsDiemCore.Delete_DanhSachThiTotNghiep(dvwData(iRow).Item("ID_sv"))
                            iCount += 1
                            strMsg &= dvwData(iRow).Item("Ma_sv").ToString & "; "
                        End If
                    End If
                Next

                If iCount > 0 Then
                    SaveLog(LoaiSuKien.Xoa, strMsg)
                    Thongbao("Đã xóa " & iCount.ToString & " sinh viên thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Else
                    Thongbao("Bạn hãy chọn sinh viên để xóa !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If

            End If

            ' Refreshes by calling the search handler directly. That handler ignores sender and e,
            ' so Nothing is accepted. The refresh runs whether or not anything was deleted.
            cmdSearch_Click(Nothing, Nothing)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Moves checked, unlocked students into the thesis list. The source is grdViewThiTotNghiep
    ''' unless tab index 3 is active, in which case it is grdViewNoThiTotNghiep. Focus goes to
    ''' cmbNam_hoc before the year text is read.
    ''' </summary>
    Private Sub cmdRemoveToDoAn_KhoaLuan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemoveToDoAn_KhoaLuan.Click
        Try
            Me.cmbNam_hoc.Focus()
            ' Needs non-empty year text and a selected round. SelectedIndex is -1 when no round is
            ' chosen.
            If Me.cmbNam_hoc.Text <> "" And Me.cmbLan_thu.SelectedIndex >= 0 Then
                Dim dvwData As DataView = CType(Me.grdViewThiTotNghiep.DataSource, DataView)
                Dim iCount As Integer = 0
                Dim strMsg As String = "Chuyển sinh viên sang làm khóa luận đợt xét " & Me.cmbLan_thu.Text & " năm học " & Me.cmbNam_hoc.Text & " gồm những sinh viên sau: "
                If TabXetLuanVan.SelectedIndex = 3 Then
                    dvwData = CType(Me.grdViewNoThiTotNghiep.DataSource, DataView)
                End If
                For iRow As Integer = 0 To dvwData.Count - 1
                    If dvwData(iRow).Item("Chon") Then
                        ' OrElse short-circuits, so Not is applied only to a non-null Locked
                        ' value. A DBNull lock counts as unlocked.
                        If IsDBNull(dvwData(iRow).Item("Locked")) OrElse Not dvwData(iRow).Item("Locked") Then
                            ' The whole DataRow is passed, together with the year text and a round
                            ' number one above the combo index. For example, selecting the second
                            ' round item (index 1) sends round 2.
                            clsDiemCore.RemoveFromThiTotNghiepToDoAnKhoaLuan(dvwData(iRow).Row, Me.cmbNam_hoc.Text, Me.cmbLan_thu.SelectedIndex + 1, gobjUser.UserName)
                            iCount += 1
                            strMsg &= dvwData(iRow).Item("Ma_sv").ToString & "; "
                        End If
                    End If
                Next

                ' The reload and refilter run only when at least one student moved. Otherwise a
                ' prompt to select students appears.
                If iCount > 0 Then
                    SaveLog(LoaiSuKien.Sua, strMsg)
                    Load_DanhSachSinhVien_LuanVanThiNoTotNghiep()
                    Fillter_DanhSachSinhVien_LuanVanThiNoTotNghiep()
                    Thongbao("Đã chuyển " & iCount.ToString & " sinh viên thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

                Else
                    Thongbao("Bạn hãy chọn sinh viên để chuyển !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            Else
                Thongbao("Bạn phải chọn Năm học và Lần xét khi xét tốt nghiệp !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Me.cmbLan_thu.Focus()
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

#Region "Chuyển Tất nghiệp, Không thi tốt nghiệp thành đồ án khóa luận, từ không thi tốt nghiệp chuyển thành thi tốt nghiệp"
    ''' <summary>
    ''' The tab Name decides the source list. On TabLuanVan, each checked row whose Locked is DBNull
    ''' or False is sent to RemoveFromDoAnKhoaLuanToThiTotNghiep, using the same year and
    ''' round-number rules as the thesis move above.
    ''' </summary>
    Private Sub cmdRemoveToDoThiTotNghiep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemoveToThiTotNghiep.Click
        Try
            Me.cmbNam_hoc.Focus()
            If Me.cmbNam_hoc.Text <> "" And Me.cmbLan_thu.SelectedIndex >= 0 Then
                If Me.TabXetLuanVan.SelectedTab.Name = "TabLuanVan" Then
                    Dim dvwData As DataView = CType(Me.grdViewLuanVan.DataSource, DataView)
                    Dim iCount As Integer = 0

                    Dim strMsg As String = "Chuyển sinh viên sang thi tốt nghiệp đợt xét " & Me.cmbLan_thu.Text & " năm học " & Me.cmbNam_hoc.Text & " gồm những sinh viên sau: "

                    For iRow As Integer = 0 To dvwData.Count - 1
                        If dvwData(iRow).Item("Chon") Then
                            If IsDBNull(dvwData(iRow).Item("Locked")) OrElse Not dvwData(iRow).Item("Locked") Then
                                ' As in the thesis move, the round number is the combo index plus
                                ' one, and each moved Ma_sv is appended to the log text.
                                clsDiemCore.RemoveFromDoAnKhoaLuanToThiTotNghiep(dvwData(iRow).Row, Me.cmbNam_hoc.Text, Me.cmbLan_thu.SelectedIndex + 1, gobjUser.UserName)
                                iCount += 1
                                strMsg &= dvwData(iRow).Item("Ma_sv").ToString & "; "
                            End If
                        End If
                    Next
                    ' Only when at least one student moved are the log, reload and refilter done.
                    ' Otherwise the user is asked to select students.
                    If iCount > 0 Then
                        SaveLog(LoaiSuKien.Sua, strMsg)
                        Load_DanhSachSinhVien_LuanVanThiNoTotNghiep()
                        Fillter_DanhSachSinhVien_LuanVanThiNoTotNghiep()
                        Thongbao("Đã chuyển " & iCount.ToString & " sinh viên thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Else
                        Thongbao("Bạn hãy chọn sinh viên để chuyển !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    End If
                ElseIf Me.TabXetLuanVan.SelectedTab.Name = "TabNoThiTotNghiep" Then
                    Dim dvwData As DataView = CType(Me.grdViewNoThiTotNghiep.DataSource, DataView)
                    Dim iCount As Integer = 0
                    For iRow As Integer = 0 To dvwData.Count - 1
                    Next
                    If iCount > 0 Then
                        Load_DanhSachSinhVien_LuanVanThiNoTotNghiep()
                        Fillter_DanhSachSinhVien_LuanVanThiNoTotNghiep()
                        Thongbao("Đã chuyển " & iCount.ToString & " sinh viên thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Else
                        Thongbao("Bạn hãy chọn sinh viên để chuyển !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    End If
                End If

            Else
                Thongbao("Bạn phải chọn Năm học và Lần xét khi xét tốt nghiệp !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Me.cmbLan_thu.Focus()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

#End Region
#End Region


End Class

' Event handlers that act on the grid rows whose boolean "Chon" column is true, across three grids
' bound to DataViews. The move handler sends each ticked row on the active tab to
' clsDiemCore.RemoveFromDoAnKhoaLuanToNoThiTotNghiep, collects the Ma_sv values into a log entry,
' then reloads and refilters the student lists in that order. The lock handler serves two buttons,
' takes the lock flag from the sender's name and calls clsXetKLTN once per ticked row with its
' ID_sv. The check-all boxes write their own state into every row's Chon, and KhoaDuLieu turns the
' Locked and LockedTN cells into per-row lock or edit icons.
Imports GarviLin.BLL.Business

Partial Public Class frmXetLuanVan
    Inherits System.Windows.Forms.Form

    Private Sub cmdRemoveToKhongThiTotNghiep_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdRemoveToKhongThiTotNghiep.Click
        Try
            ' Moving focus onto the combo box takes it off the grid, which ends a pending cell
            ' edit, so a Chon box ticked just before the click is in the DataView when the loop
            ' reads it.
            Me.cmbNam_hoc.Focus()
            ' Both a non-empty year text and a chosen round are required; the round is passed as
            ' SelectedIndex + 1, so the second entry in cmbLan_thu is sent as round 2.
            If Me.cmbNam_hoc.Text <> "" And Me.cmbLan_thu.SelectedIndex >= 0 Then
                ' Each moved student's Ma_sv is appended with "; " below, so picking two students
                ' gives a log text ending in "A; B; ".
                Dim StrLog As String = "Chuyển sinh viên sang chưa đủ điều kiện tốt nghiệp đợt xét " & Me.cmbLan_thu.Text & " năm học " & Me.cmbNam_hoc.Text & " gồm những sinh viên sau: "
                ' Tab index 1 works on grdViewLuanVan, and every other tab index falls through to
                ' grdViewThiTotNghiep.
                If Me.TabXetLuanVan.SelectedIndex = 1 Then
                    With CType(Me.grdViewLuanVan.DataSource, DataView)
                        Dim cnt As Integer = 0
                        For i As Integer = 0 To .Count - 1
                            If CBool(.Item(i)("Chon")) Then
                                ' Rows are moved one at a time. If a call throws partway through,
                                ' the rows already moved stay moved, and the catch block shows the
                                ' message without saving a log or reloading the lists.
                                clsDiemCore.RemoveFromDoAnKhoaLuanToNoThiTotNghiep(.Item(i).Row, Me.cmbNam_hoc.Text, Me.cmbLan_thu.SelectedIndex + 1, gobjUser.UserName)
                                StrLog &= .Item(i)("Ma_sv").ToString() & "; "
                                cnt += 1
                            End If
                        Next
                        ' The log is saved and the lists reloaded only when at least one row was
                        ' moved. With zero ticked rows the user is only asked to pick students.
                        If cnt > 0 Then
                            SaveLog(LoaiSuKien.Sua, StrLog)
                            Load_DanhSachSinhVien_LuanVanThiNoTotNghiep()
                            Fillter_DanhSachSinhVien_LuanVanThiNoTotNghiep()
                            Thongbao("Đã chuyển " & cnt.ToString() & " sinh viên thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        Else
                            Thongbao("Bạn hãy chọn sinh viên để chuyển !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        End If
                    End With
                Else
                    ' Same steps as the thesis branch, applied to the exam grid.
                    With CType(Me.grdViewThiTotNghiep.DataSource, DataView)
                        Dim cnt As Integer = 0
                        For i As Integer = 0 To .Count - 1
                            If CBool(.Item(i)("Chon")) Then
                                clsDiemCore.RemoveFromDoAnKhoaLuanToNoThiTotNghiep(.Item(i).Row, Me.cmbNam_hoc.Text, Me.cmbLan_thu.SelectedIndex + 1, gobjUser.UserName)
                                cnt += 1
                                StrLog &= .Item(i)("Ma_sv").ToString() & "; "
                            End If
                        Next
                        If cnt > 0 Then
                            SaveLog(LoaiSuKien.Sua, StrLog)
                            Load_DanhSachSinhVien_LuanVanThiNoTotNghiep()
                            Fillter_DanhSachSinhVien_LuanVanThiNoTotNghiep()
                            Thongbao("Đã chuyển " & cnt.ToString() & " sinh viên thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        Else
                            Thongbao("Bạn hãy chọn sinh viên để chuyển !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        End If
                    End With
                End If
            Else
                Thongbao("Bạn phải chọn Năm học và Lần xét khi xét tốt nghiệp !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Me.cmbLan_thu.Focus()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Both cmdLock and cmdUnLock are handled here. Unlike the move handler, the target grid is
    ''' chosen by tab name rather than by index, so a tab with any other name updates no rows but
    ''' still shows the message and reloads.
    ''' </summary>
    Private Sub cmdLock_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdLock.Click, cmdUnLock.Click
        Try
            Me.cmbNam_hoc.Focus()
            Dim Lock_diem As Boolean = False
            ' sender is read late-bound. Only the button named "cmdLock" sets the flag, and any
            ' other sender unlocks.
            If sender.Name = "cmdLock" Then
                Lock_diem = True
            End If
            If Me.TabXetLuanVan.SelectedTab.Name = "TabLuanVan" Then
                With CType(Me.grdViewLuanVan.DataSource, DataView)
                    For i As Integer = 0 To .Count - 1
                        If CBool(.Item(i)("Chon")) Then
                            ' Each ticked row is updated separately by its ID_sv, which is
                            ' converted with CInt.
                            clsXetKLTN.Update_DanhSachLuanVan_Locked(CInt(.Item(i)("ID_sv")), Lock_diem)
                        End If
                    Next
                End With
            ElseIf Me.TabXetLuanVan.SelectedTab.Name = "TabThiTotNghiep" Then
                With CType(Me.grdViewThiTotNghiep.DataSource, DataView)
                    For i As Integer = 0 To .Count - 1
                        If CBool(.Item(i)("Chon")) Then
                            clsXetKLTN.Update_DanhSachThiTotNghiep_Locked(CInt(.Item(i)("ID_sv")), Lock_diem)
                        End If
                    Next
                End With
            End If
            ' The message and the reload run after the loops however many rows were ticked,
            ' including none.
            Thongbao("Đã khóa dữ liệu thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Load_DanhSachSinhVien_LuanVanThiNoTotNghiep()
            Fillter_DanhSachSinhVien_LuanVanThiNoTotNghiep()
        Catch ex As Exception
            ' Unlike the other handlers in this form, a failure here is passed back to the caller
            ' instead of being shown in a message box.
            Throw ex
        End Try
    End Sub

    Private Sub chkAllKhoaLuan_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkAllKhoaLuan.CheckedChanged
        Try
            ' The DataView is edited directly, so the change reaches every row in the view, not
            ' just the visible ones. An empty view exits before the DataSource is reassigned.
            Dim dv As DataView = CType(Me.grdViewLuanVan.DataSource, DataView)
            With dv
                If .Count = 0 Then Exit Sub
                For i As Integer = 0 To .Count - 1
                    .Item(i)("Chon") = Me.chkAllKhoaLuan.Checked
                Next
                Me.grdViewLuanVan.DataSource = dv
            End With
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub chkAllTN_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkAllTN.CheckedChanged
        Try
            ' Same check-all logic as chkAllKhoaLuan, applied to the exam grid.
            Dim dv As DataView = CType(Me.grdViewThiTotNghiep.DataSource, DataView)
            With dv
                If .Count = 0 Then Exit Sub
                For i As Integer = 0 To .Count - 1
                    .Item(i)("Chon") = Me.chkAllTN.Checked
                Next
                Me.grdViewThiTotNghiep.DataSource = dv
            End With
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub chkAllNoTN_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkAllNoTN.CheckedChanged
        Try
            ' Same check-all logic, applied to grdViewNoThiTotNghiep.
            Dim dv As DataView = CType(Me.grdViewNoThiTotNghiep.DataSource, DataView)
            With dv
                If .Count = 0 Then Exit Sub
                For i As Integer = 0 To .Count - 1
                    .Item(i)("Chon") = Me.chkAllNoTN.Checked
                Next
                Me.grdViewNoThiTotNghiep.DataSource = dv
            End With
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' For every row of both grids, the icon cell is replaced according to the row's lock column.
    ''' Lock_diem is set to True when a locked row is found, but it is reset to False before the
    ''' second grid, so the caller gets True only if the exam grid has a locked row.
    ''' </summary>
    Private Sub KhoaDuLieu(ByRef Lock_diem As Boolean)
        Try
            Lock_diem = False
            For i As Integer = 0 To grdViewLuanVan.RowCount - 1
                ' A DBNull lock value counts as unlocked. IIf evaluates both branches, and the
                ' result is compared with True late-bound.
                If (IIf(grdViewLuanVan.Rows(i).Cells("Locked").Value Is DBNull.Value, False, grdViewLuanVan.Rows(i).Cells("Locked").Value)) = True Then
                    If Lock_diem = False Then
                        Lock_diem = True
                    End If
                    ' A new DataGridViewImageCell is assigned to each row in place of the existing
                    ' cell, using the Locked resource for locked rows and the Edit resource
                    ' otherwise.
                    Dim imgCell As New DataGridViewImageCell
                    imgCell.Value = My.Resources.Locked
                    imgCell.ImageLayout = DataGridViewImageCellLayout.Normal
                    grdViewLuanVan.Rows(i).Cells("imgLock") = imgCell
                Else
                    Dim imgCell As New DataGridViewImageCell
                    imgCell.Value = My.Resources.Edit
                    imgCell.ImageLayout = DataGridViewImageCellLayout.Normal
                    grdViewLuanVan.Rows(i).Cells("imgLock") = imgCell
                End If
            Next
            ' The thesis grid's result is discarded here before the exam grid is scanned.
            Lock_diem = False
            For i As Integer = 0 To grdViewThiTotNghiep.RowCount - 1
                ' Same null-as-unlocked test, using the LockedTN column and the imgLockTN icon
                ' column.
                If (IIf(grdViewThiTotNghiep.Rows(i).Cells("LockedTN").Value Is DBNull.Value, False, grdViewThiTotNghiep.Rows(i).Cells("LockedTN").Value)) = True Then
                    If Lock_diem = False Then
                        Lock_diem = True
                    End If
                    Dim imgCell As New DataGridViewImageCell
                    imgCell.Value = My.Resources.Locked
                    imgCell.ImageLayout = DataGridViewImageCellLayout.Normal
                    grdViewThiTotNghiep.Rows(i).Cells("imgLockTN") = imgCell
                Else
                    Dim imgCell As New DataGridViewImageCell
                    imgCell.Value = My.Resources.Edit
                    imgCell.ImageLayout = DataGridViewImageCellLayout.Normal
                    grdViewThiTotNghiep.Rows(i).Cells("imgLockTN") = imgCell
                End If
            Next
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmbNam_hoc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbNam_hoc.SelectedIndexChanged

    End Sub
End Class

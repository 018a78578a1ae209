' Lists course records in a grid, filters them in memory, and adds, edits or deletes them through
' MonHoc_BLL using the frmMonHoc dialog. Load binds the grid to a DataView and fills the two
' filter combos, and only then sets Loader, so the key, text and combo handlers filter only after
' loading succeeds. CheckSelectedGridView must run before edit or delete, because it stores the
' current row's ID in mID_mon. Each successful change ends in Reload, which rebinds fresh data and
' reapplies the current filter. Saving writes three flag columns of every visible row straight to
' svMonHoc.
Imports GarviLin.Entity.Entity
Imports GarviLin.UniLibrary.Common
Imports GarviLin.BLL.Business
Imports GarviLin.Machine
Imports GarviLin.UniLibrary
Imports C1.Win.C1FlexGrid

Public Class frmMonHocList
    ''' <summary>
    ''' Stays False until frm_Load finishes, and stays False if loading throws, so LocDanhSach never
    ''' runs against a grid whose DataSource is not yet a DataView.
    ''' </summary>
    Dim Loader As Boolean = False
    ''' <summary>
    ''' ID of the selected grid row, written only by CheckSelectedGridView and read by edit and
    ''' delete; it is 0 until a row has been checked.
    ''' </summary>
    Dim mID_mon As Integer = 0
    Private objMonHoc_bll As New MonHoc_BLL
    ''' <summary>
    ''' Any key re-runs the filter once loading is done, not just Delete, so the grid also reflects
    ''' whatever HandleCombo_Delkey changed.
    ''' </summary>
    Private Sub frmMonHocList_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Delete Then
            mdlCommon.HandleCombo_Delkey(Me)
        End If
        If Loader = False Then
            Exit Sub
        Else
            LocDanhSach()
        End If
    End Sub

    ''' <summary>
    ''' Exceptions here are swallowed without a message, leaving the form open with Loader still
    ''' False.
    ''' </summary>
    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            mdlCommon.SetUpDataGridView(grdDanhsachHocPhan)
            Dim dsData As DataTable = objMonHoc_bll.DanhSachMonHoc()
            grdDanhsachHocPhan.DataSource = dsData.DefaultView
            Dim objDanhMuc_bll As New DanhMuc_BLL
            dsData = objDanhMuc_bll.DanhMuc_Load("svHe", "ID_he", "Ten_he")
            mdlCommon.FillCombo(cmbID_he, dsData)
            dsData = objDanhMuc_bll.DanhMuc_Load("svMonHoc", "ID_mon", "Ten_mon")
            ' This combo is filled from svMonHoc, so its selected value is an ID_mon, and
            ' LocDanhSach filters on that column.
            mdlCommon.FillCombo(cmbID_nhom, dsData)
            mdlCommon.SetQuyenTruyCap(Nothing, cmdAdd, cmdEdit, cmdDelete)
            Loader = True
        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmMonHocList_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim aRect As New Rectangle(0, 0, Me.Width, Me.Height)
        ' An angle of 90 runs the gradient from gBgColor1 at the top to gBgColor2 at the bottom;
        ' the brush is disposed right after the fill.
        Dim gBrush As Brush = New Drawing2D.LinearGradientBrush(aRect, gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(gBrush, 0, 0, Me.Width, Me.Height)
        gBrush.Dispose()
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            Dim objMonHoc_enti As New MonHoc
            Dim frm As New frmMonHoc
            ' The same dialog instance is shown again after a duplicate warning, until a record is
            ' inserted or the dialog reports Thoat.
            Do While True
                Dim l_con As Boolean
                frm.ShowDialog()
                l_con = Not frm.Thoat
                If l_con Then
                    objMonHoc_enti = frm.getValueFromUI()
                    ' A code must be unique within a level, so the same Ky_hieu is allowed under a
                    ' different ID_he.
                    If Not objMonHoc_bll.CheckExistKyHieu(objMonHoc_enti.Ky_hieu, objMonHoc_enti.ID_he) Then
                        objMonHoc_bll.Insert_MonHoc(objMonHoc_enti)
                        Thongbao("Đã cập nhật thành công !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                        Reload()
                        Exit Do
                    Else
                        Thongbao("Ký hiệu mã môn học cho hệ này đã được tạo rồi !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                    End If
                Else
                    Exit Do
                End If
            Loop
        Catch ex As Exception
            Thongbao("Lỗ trong quá trình cập nhật !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' The record's original code and level are kept so the duplicate check can be skipped when
    ''' neither changed.
    ''' </summary>
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Try
            Dim objMonHoc_enti As New MonHoc
            Dim ky_hieu As String = ""
            Dim id_he As Integer = 0
            Dim frm As New frmMonHoc
            Dim strOldValue As String = ""
            If CheckSelectedGridView() = True Then
                objMonHoc_enti = objMonHoc_bll.GetMonHoc(mID_mon)
                ky_hieu = objMonHoc_enti.Ky_hieu
                id_he = objMonHoc_enti.ID_he
            Else
                Exit Sub
            End If
            Do While True
                ' After a rejected save, objMonHoc_enti holds the user's last entry, so the dialog
                ' reopens with their edits rather than the stored record.
                frm.setValueToUI(objMonHoc_enti)
                Dim l_con As Boolean
                frm.ShowDialog()
                l_con = Not frm.Thoat
                If l_con Then
                    objMonHoc_enti = frm.getValueFromUI()
                    ' An unchanged code and level skip the duplicate check, which would otherwise find
                    ' this same record.
                    If objMonHoc_enti.Ky_hieu = ky_hieu And objMonHoc_enti.ID_he = id_he Then
                        ' The row is updated by mID_mon, the ID captured from the grid, not by any
                        ' ID in the entity read from the dialog.
                        objMonHoc_bll.Update_MonHoc(objMonHoc_enti, mID_mon)
                        Thongbao("Đã cập nhật thành công !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                        Reload()
                        Exit Do
                    Else
                        If Not objMonHoc_bll.CheckExistKyHieu(objMonHoc_enti.Ky_hieu, objMonHoc_enti.ID_he) Then
                            objMonHoc_bll.Update_MonHoc(objMonHoc_enti, mID_mon)
                            Thongbao("Đã cập nhật thành công !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                            Reload()
                            Exit Do
                        Else
                            Thongbao("Mã môn học trong hệ đã tồn tại !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                        End If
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
    ''' The usage check runs only after the user confirms, so a record in use is refused after the
    ''' Yes answer and is never deleted.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            If Not CheckSelectedGridView() Then
                Exit Sub
            End If
            If Thongbao("Bạn có muốn xóa không ?", MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                If objMonHoc_bll.CheckUsed_MonHoc(mID_mon) Then
                    Thongbao("Học phần này đã được sử dụng trong chương trình đào tạo, bạn không thể xóa được !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Exit Sub
                End If
                objMonHoc_bll.Delete_MonHoc(mID_mon)
                Thongbao("Đã cập nhật thành công !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                Reload()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Shared by both filter text boxes, so typing in either one re-filters the grid.
    ''' </summary>
    Private Sub txtKy_hieu_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKy_hieu.TextChanged, txtTen_mon.TextChanged
        Try
            If Loader = False Then
                Exit Sub
            Else
                LocDanhSach()
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' A new BLL object and a fresh DataView replace the old binding, and the filter is reapplied
    ''' so the user's criteria survive the refresh.
    ''' </summary>
    Private Sub Reload(Optional ByVal status As Integer = 0)
        objMonHoc_bll = New MonHoc_BLL
        grdDanhsachHocPhan.DataSource = objMonHoc_bll.DanhSachMonHoc.DefaultView
        LocDanhSach()
    End Sub
    ''' <summary>
    ''' Starts from "1=1" so each active criterion can be appended with AND; with code CS and level
    ''' 2 selected, the filter becomes 1=1 AND Ky_hieu LIKE 'CS%' AND ID_he = 2.
    ''' </summary>
    Private Sub LocDanhSach()
        Dim dv As DataView = grdDanhsachHocPhan.DataSource
        Dim strfilter As String = "1=1"
        If txtKy_hieu.Text <> "" Then
            ' Doubling quotes keeps the literal closed, brackets keep [, % and * literal, and the
            ' trailing % makes this a prefix match, e.g. input O'B gives LIKE 'O''B%'.
            strfilter &= " AND Ky_hieu LIKE '" & EscapeLike(txtKy_hieu.Text.Trim) & "%'"
        End If
        If txtTen_mon.Text <> "" Then
            strfilter &= " AND Ten_mon LIKE '" & EscapeLike(txtTen_mon.Text.Trim) & "%'"
        End If
        ' Each combo counts as active by its visible text, but the filter uses its SelectedValue.
        If cmbID_he.Text.Trim <> "" Then
            strfilter &= " AND ID_he = " & cmbID_he.SelectedValue
        End If
        If cmbID_nhom.Text.Trim <> "" Then
            strfilter &= " AND ID_mon =" & cmbID_nhom.SelectedValue
        End If
        dv.RowFilter = strfilter
    End Sub
    ''' <summary>
    ''' Besides returning whether a row is current, this sets mID_mon and shows the "no record
    ''' selected" message when there is none.
    ''' </summary>
    Private Function CheckSelectedGridView() As Boolean
        Dim objrow As DataGridViewRow = grdDanhsachHocPhan.CurrentRow
        If Not objrow Is Nothing Then
            mID_mon = objrow.Cells!ID_mon.Value
            Return True
        Else
            Thongbao("Bạn chưa chọn bản ghi nào !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
            Return False
        End If
    End Function

    ''' <summary>
    ''' Shared by both filter combos.
    ''' </summary>
    Private Sub cmbID_he_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_nhom.SelectedIndexChanged, cmbID_he.SelectedIndexChanged
        Try
            If Loader = False Then
                Exit Sub
            Else
                LocDanhSach()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Opened modeless, so both lists stay usable together.
    ''' </summary>
    Private Sub cmdBo_mon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBo_mon.Click
        Dim objfrm As New frmBoMonList
        objfrm.Show()
    End Sub

    ''' <summary>
    ''' Exports the grid control itself, so only rows passing the current filter are written, under
    ''' a bold title spanning B1 to D1.
    ''' </summary>
    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim dsData As DataView = grdDanhsachHocPhan.DataSource
            Dim oXls As GarviLin.UniLibrary.ExportToExcel
            oXls = New GarviLin.UniLibrary.ExportToExcel
            Dim arrTieude As New ArrayList
            arrTieude.Add(New Xls_title("B1", "D1", "DANH SÁCH HỌC PHẦN", New Font("Arial", 12, FontStyle.Bold), Color.Black))
            Dim sTieude As String = ""
            oXls.ExportFromDataGridViewToExcel(Me.grdDanhsachHocPhan, arrTieude, 2, 1, "Times New Roman", 12)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        ' Placed after the Try block, so the cursor is reset whether the export succeeds or fails.
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The list is not reloaded after this dialog closes.
    ''' </summary>
    Private Sub cmdUpdate_MonHoctrung_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpdate_MonHoctrung.Click
        Dim objfrm As New frmChuongTrinhDaoTaoMonHocDongBo
        objfrm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Walks the filtered DataView, so rows hidden by the filter are not saved; ten visible rows
    ''' produce thirty UPDATE statements.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try

            Dim dvsource As DataView = grdDanhsachHocPhan.DataSource
            Dim sql As String = ""
            For i As Integer = 0 To dvsource.Count - 1
                ' CInt turns each flag into a number for the SQL text; an exception ends the loop
                ' with earlier rows already written.
                sql = "UPDATE svMonHoc SET Chat_luong_cao=" & CInt(dvsource(i)("Chat_luong_cao")).ToString() & " WHERE ID_mon=" & dvsource(i)("ID_mon").ToString
                UDB.SelectTable(sql)
                sql = "UPDATE svMonHoc SET HP_thuc_hanh=" & CInt(dvsource(i)("HP_thuc_hanh")).ToString() & " WHERE ID_mon=" & dvsource(i)("ID_mon").ToString
                UDB.SelectTable(sql)
                sql = "UPDATE svMonHoc SET Mon_chung_chi=" & CInt(dvsource(i)("Mon_chung_chi")).ToString() & " WHERE ID_mon=" & dvsource(i)("ID_mon").ToString
                UDB.SelectTable(sql)
            Next
            Thongbao("Đã cập nhật thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class

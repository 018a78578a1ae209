' A form for managing departments (bộ môn). It lists the departments. For the one selected, it
' shows the subjects and lecturers assigned to it and the candidates that could be added.
' Departments are added and edited through the frmBoMon dialog. Subjects and lecturers are
' assigned or removed by ticking the "Chon" column and pressing a button. Two pairs of text boxes
' filter the candidate grids. All of this hinges on mID_bm, which is refreshed from the current
' department row by Reload or CheckSelectedBoMon before any handler acts on it. The four detail
' grids stay unbound until Reload first runs.
Imports GarviLin.BLL.Business
Imports GarviLin.Entity.Entity

Public Class frmBoMonList
    ''' <summary>
    ''' Business object for department queries and changes. btnThemMon and btnXoaMon each declare a
    ''' local MonHoc_BLL with the same name, which shadows this field inside those handlers.
    ''' </summary>
    Private objBm_bll As New BoMon_BLL
    ''' <summary>
    ''' mID_bm is the department whose lists are on screen and the target of every assign or remove
    ''' handler. mID_mon and mID_cb are written only by CheckSelectedMonHoc and
    ''' CheckSelectedGiangVien.
    ''' </summary>
    Private mID_bm, mID_mon, mID_cb As Integer
    ''' <summary>
    ''' Stays False until Load has formatted the grids. While False, department-grid clicks and
    ''' btnXoaGV do nothing.
    ''' </summary>
    Private Loader As Boolean = False

#Region " Khai báo tham số và phương thức dùng chung "

    ''' <summary>
    ''' Takes the department from the current row and rebinds all four detail grids: its subjects,
    ''' its lecturers, the lecturers not yet in it, and the subjects with no department. The last
    ''' query takes no department id. The two count labels are then refreshed.
    ''' </summary>
    Public Sub Reload()
        Dim drv As DataGridViewRow = grdViewBoMon.CurrentRow
        If Not drv Is Nothing Then
            mID_bm = CInt(drv.Cells("ID_bm").Value)

            grdViewBoMonMonHoc.DataSource = objBm_bll.DanhSachMonHoc(mID_bm).DefaultView
            grdViewBoMonGiangVien.DataSource = objBm_bll.DanhSachGiangVien(mID_bm).DefaultView
            grdViewGiangVien.DataSource = objBm_bll.DanhSachGiangVienChuaGanBoMon(mID_bm).DefaultView
            grdViewMonHoc.DataSource = objBm_bll.DanhSachMonHoc_ChuaGanBoMon.DefaultView
        End If
        ' With no department listed nothing is bound, and there is nothing to count.
        If grdViewBoMonGiangVien.DataSource Is Nothing Then Exit Sub
        ' DataSource is typed Object, so Count is resolved late-bound against the bound DataView.
        ' It therefore counts only the rows visible through the view, and the integer is converted
        ' to text for the label.
        lblTong_so_giao_vien.Text = grdViewBoMonGiangVien.DataSource.Count
        lblTong_so_mon.Text = grdViewBoMonMonHoc.DataSource.Count
    End Sub

    ''' <summary>
    ''' Formats the five grids, then binds only the department list. The detail grids wait for a
    ''' click on a department row.
    ''' </summary>
    Private Sub frmBoMonList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            SetUpDataGridView(grdViewBoMon)
            SetUpDataGridView(grdViewBoMonMonHoc)
            SetUpDataGridView(grdViewMonHoc)
            SetUpDataGridView(grdViewBoMonGiangVien)
            SetUpDataGridView(grdViewGiangVien)
            Loader = True
            grdViewBoMon.DataSource = objBm_bll.DanhSachBoMon.DefaultView
        Catch ex As Exception
            ' Load errors are shown in a message box and the form stays open, possibly with an
            ' empty department list.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Paints the form background with a top-to-bottom gradient (angle 90) from gBgColor1 to
    ''' gBgColor2. A new brush is created and disposed on every paint.
    ''' </summary>
    Private Sub frmBoMonList_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim lrect As New Rectangle(0, 0, Width, Height)
        Dim myBrush As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(lrect, gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(myBrush, 0, 0, Width, Height)
        myBrush.Dispose()
    End Sub

#End Region

#Region " Các sự kiện chính "

    ''' <summary>
    ''' Reopens the same frmBoMon instance until the user leaves (Thoat is True) or a code that is
    ''' not yet used gets inserted. A duplicate code shows a message and the loop shows the dialog
    ''' again.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            Dim objBm As New BoMon
            Dim frm As New frmBoMon
            While True
                frm.ShowDialog()
                If Not frm.Thoat Then
                    objBm = frm.getValueFromUI()
                    If Not objBm_bll.CheckExist_Bomon(objBm.Ma_bo_mon) Then
                        objBm_bll.Insert_BoMon(objBm)
                        Thongbao("Đã cập nhật thành công !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                        ' The department list is rebound before Reload, so Reload reads whichever
                        ' row is current in the fresh list.
                        grdViewBoMon.DataSource = objBm_bll.DanhSachBoMon.DefaultView
                        Reload()
                        Exit While
                    Else
                        Thongbao("Mã bộ môn này đã tồn tại !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                    End If
                Else
                    Exit While
                End If
            End While
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Edits the selected department while keeping its original code in ma. When the code is
    ''' unchanged, the duplicate check is skipped so the record isn't flagged against itself. For
    ''' example, with ma "CNTT", keeping "CNTT" updates at once, while changing it to a code that
    ''' already exists shows the message and reopens the dialog.
    ''' </summary>
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Try
            Dim frm As New frmBoMon
            Dim ma As String = ""

            If Not CheckSelectedBoMon() Then Exit Sub
            Dim objBm As BoMon = objBm_bll.Load_BoMon(mID_bm)
            ma = objBm.Ma_bo_mon

            While True
                ' On a retry, objBm holds the values the user last entered, so the dialog is
                ' refilled with those rather than with the stored record.
                frm.setValueToUI(objBm)
                frm.ShowDialog()

                If Not frm.Thoat Then
                    objBm = frm.getValueFromUI()
                    ' The id is forced back to the selected department so the update targets that
                    ' row, whatever the dialog returned.
                    objBm.ID_bm = mID_bm
                    If objBm.Ma_bo_mon = ma Then
                        objBm_bll.Update_BoMon(objBm)
                        Thongbao("Đã cập nhật thành công !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                        ' Only the detail grids are reloaded here; grdViewBoMon keeps the view it
                        ' already had.
                        Reload()
                        Exit While
                    Else
                        If Not objBm_bll.CheckExist_Bomon(objBm.Ma_bo_mon) Then
                            objBm_bll.Update_BoMon(objBm)
                            Thongbao("Đã cập nhật thành công !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                            Reload()
                            Exit While
                        Else
                            Thongbao("Mã bộ môn này đã tồn tại !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                        End If
                    End If
                Else
                    Exit While
                End If
            End While
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Dim count As Integer
        Try
            ' Also refreshes mID_bm from the current row, so the delete acts on what is
            ' highlighted now.
            If Not CheckSelectedBoMon() Then Exit Sub
            If Thongbao("Bạn có muốn xóa không ?", _
                         MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                ' Any count other than 1 is reported as the department being in use. The grids
                ' reload either way; after a delete the department list is bound again first.
                count = objBm_bll.Delete_BoMon(mID_bm)
                If count = 1 Then
                    Thongbao("Đã cập nhật thành công !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                    grdViewBoMon.DataSource = objBm_bll.DanhSachBoMon.DefaultView
                Else
                    Thongbao("Bộ môn không xóa được vì đã được sử dụng !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
                End If
                Reload()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

#End Region

#Region " Tinh là dữ liệu "

    ''' <summary>
    ''' Assigns mID_bm to every ticked subject in the candidate view. Indexing goes through the
    ''' DataView, so rows hidden by the search filter are skipped even if they are ticked. Reload
    ''' runs only when at least one row was processed.
    ''' </summary>
    Private Sub btnThemMon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnThemMon.Click
        Try
            Dim objBm_bll As New MonHoc_BLL
            ' One MonHoc instance is reused for every row; only its two ids are passed on.
            Dim objBm As New MonHoc
            Dim dtv As DataView
            Dim count As Integer = 0

            dtv = DirectCast(grdViewMonHoc.DataSource, DataView)
            For i As Integer = 0 To dtv.Count - 1
                If CBool(dtv.Item(i)("Chon")) Then
                    objBm.ID_mon = CInt(dtv.Item(i)("ID_mon"))
                    objBm.ID_bm = mID_bm
                    objBm_bll.Update_MonHoc_ID_bomon(objBm.ID_mon, objBm.ID_bm)
                    count = count + 1
                End If
            Next
            If count > 0 Then
                Thongbao("Đã thêm " & count.ToString & " môn học thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Reload()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Creates a department-lecturer link for each ticked row in the candidate-lecturer view. As
    ''' with subjects, only rows visible through the current filter are considered.
    ''' </summary>
    Private Sub btnThemGV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnThemGV.Click
        Try
            Dim objBmgv_bll As New BoMonGiangVIen_BLL
            ' The same BoMonGiangVien object is refilled and inserted once per ticked row.
            Dim objGv As New BoMonGiangVien
            Dim dtv As DataView
            Dim count As Integer

            dtv = DirectCast(grdViewGiangVien.DataSource, DataView)
            count = 0
            For i As Integer = 0 To dtv.Count - 1
                If CBool(dtv.Item(i)("Chon")) Then
                    objGv.ID_cb = CInt(dtv.Item(i)("ID_cb"))
                    objGv.ID_bm = mID_bm
                    objBmgv_bll.Insert_BoMonGiangVien(objGv)
                    count = count + 1
                End If
            Next
            If count > 0 Then
                Thongbao("Đã thêm " & count.ToString & " giáo viên thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Reload()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Removes each ticked lecturer's link to mID_bm after a confirmation.
    ''' </summary>
    Private Sub btnXoaGV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnXoaGV.Click
        Try
            If Not Loader Then Exit Sub
            ' Moves focus off the grids onto a label before the ticked values are read.
            lblTong_so_mon.Focus()
            If Thongbao("Bạn có muốn xóa các cán bộ này ra khỏi bộ môn không ?", _
                         MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                Dim dtv As DataView
                Dim count As Integer
                dtv = DirectCast(grdViewBoMonGiangVien.DataSource, DataView)
                ' Without a bound view, which happens when no department has been clicked yet,
                ' there is nothing to remove.
                If dtv Is Nothing Then Exit Sub
                count = 0
                For i As Integer = 0 To dtv.Count - 1
                    If CBool(dtv.Item(i)("Chon")) Then
                        Dim objDmgv_bll As New BoMonGiangVIen_BLL
                        Dim ID_cb As Integer
                        ID_cb = CInt(dtv.Item(i)("ID_cb"))
                        ' A link is identified by the pair of department id and lecturer id.
                        objDmgv_bll.Delete_BoMonGiangVien(mID_bm, ID_cb)
                        count = count + 1
                    End If
                Next
                If count > 0 Then
                    Thongbao("Đã xóa " & count.ToString & " giáo viên thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Reload()
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' After a confirmation, rewrites the department id of each ticked subject in the
    ''' department-subject view to 0.
    ''' </summary>
    Private Sub btnXoaMon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnXoaMon.Click
        Try
            If Thongbao("Bạn có muốn xóa môn khỏi bộ môn không ?", _
                         MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                Dim objBm_bll As New MonHoc_BLL
                Dim objBm As New MonHoc
                Dim dtv As DataView
                Dim count As Integer

                count = 0
                dtv = DirectCast(grdViewBoMonMonHoc.DataSource, DataView)
                For i As Integer = 0 To dtv.Count - 1
                    If CBool(dtv.Item(i)("Chon")) Then
                        objBm.ID_mon = CInt(dtv.Item(i)("ID_mon"))
                        objBm.ID_bm = 0
                        objBm_bll.Update_MonHoc_ID_bomon(objBm.ID_mon, objBm.ID_bm)
                        count = count + 1
                    End If
                Next
                If count > 0 Then
                    Thongbao("Đã xóa " & count.ToString & " môn học thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Reload()
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

    ''' <summary>
    ''' Loads the detail grids for the row just clicked, but only once Load has finished.
    ''' </summary>
    Private Sub DataGridViewBoMon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grdViewBoMon.Click
        If Not Loader Then Exit Sub
        Reload()
    End Sub

    ''' <summary>
    ''' Has a side effect: on success it overwrites mID_bm with the current row's id. With no
    ''' current row, it shows a message and returns False without touching mID_bm.
    ''' </summary>
    Private Function CheckSelectedBoMon() As Boolean
        Dim dataDrv As DataGridViewRow = grdViewBoMon.CurrentRow
        If dataDrv IsNot Nothing Then
            mID_bm = CInt(dataDrv.Cells("ID_bm").Value)

            Return True
        Else
            Thongbao("Bạn chưa chọn bộ môn !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
            Return False
        End If
    End Function

    ''' <summary>
    ''' Same pattern for the department-subject grid; it stores the id in mID_mon.
    ''' </summary>
    Private Function CheckSelectedMonHoc() As Boolean
        Dim dataDrv As DataGridViewRow = grdViewBoMonMonHoc.CurrentRow
        If dataDrv IsNot Nothing Then
            mID_mon = CInt(dataDrv.Cells("ID_mon").Value)
            Return True
        Else
            Thongbao("Bạn chưa chọn môn học !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
            Return False
        End If
    End Function

    ''' <summary>
    ''' Same pattern for the department-lecturer grid; it stores the id in mID_cb.
    ''' </summary>
    Private Function CheckSelectedGiangVien() As Boolean
        Dim dataDrv As DataGridViewRow = grdViewBoMonGiangVien.CurrentRow
        If dataDrv IsNot Nothing Then
            mID_cb = CInt(dataDrv.Cells("ID_cb").Value)
            Return True
        Else
            Thongbao("Bạn chưa chọn giảng viên !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
            Return False
        End If
    End Function

#End Region

#Region "Tìm kiếm"

    Private Sub txtMa_mon_hoc_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMa_mon_hoc.TextChanged
        Dim dV As DataView = DirectCast(grdViewMonHoc.DataSource, DataView)
        ' The candidate lists are bound only once a department row has been clicked.
        If dV Is Nothing Then Exit Sub
        ' The always-true seed lets each criterion be appended as " And ..." whichever boxes are
        ' filled. With both boxes empty, the filter stays "1 = 1" and shows every row. With only a
        ' code "IT", it becomes "1 = 1 And Ky_hieu like '%IT%' ".
        Dim Search As String = "1 = 1"
        If txtMa_mon_hoc.Text <> "" Then
            ' Single quotes are doubled so the text stays one string literal in the RowFilter
            ' expression, and brackets keep [, % and * literal (e.g. 'Tin học [').
            Search += " And Ky_hieu like '%" & EscapeLike(txtMa_mon_hoc.Text) & "%' "
        End If

        If txtTen_mon_hoc.Text <> "" Then
            Search += " And Ten_mon like '%" & EscapeLike(txtTen_mon_hoc.Text) & "%' "
        End If

        dV.RowFilter = Search
        ' The view is already bound; the filter takes effect through setting RowFilter on it.
        grdViewMonHoc.DataSource = dV
    End Sub
    ''' <summary>
    ''' Builds the same two-part filter as the code box, so typing in either box applies both
    ''' criteria together.
    ''' </summary>
    Private Sub txtTen_mon_hoc_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTen_mon_hoc.TextChanged
        Dim dV As DataView = DirectCast(grdViewMonHoc.DataSource, DataView)
        If dV Is Nothing Then Exit Sub
        Dim Search As String = "1 = 1"
        If txtMa_mon_hoc.Text <> "" Then
            Search += " And Ky_hieu like '%" & EscapeLike(txtMa_mon_hoc.Text) & "%' "
        End If

        If txtTen_mon_hoc.Text <> "" Then
            Search += " And Ten_mon like '%" & EscapeLike(txtTen_mon_hoc.Text) & "%' "
        End If

        dV.RowFilter = Search
        grdViewMonHoc.DataSource = dV
    End Sub
    ''' <summary>
    ''' Filters the candidate-lecturer view on Ma_cb and Ho_ten, combining both boxes in the same
    ''' way as the subject search.
    ''' </summary>
    Private Sub txtMa_giao_vien_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMa_giao_vien.TextChanged
        Dim dV As DataView = DirectCast(grdViewGiangVien.DataSource, DataView)
        If dV Is Nothing Then Exit Sub
        Dim Search As String = "1 = 1"
        If txtMa_giao_vien.Text <> "" Then
            Search += " And Ma_cb like '%" & EscapeLike(txtMa_giao_vien.Text) & "%' "
        End If

        If txtTen_giao_vien.Text <> "" Then
            Search += " And Ho_ten like '%" & EscapeLike(txtTen_giao_vien.Text) & "%' "
        End If

        dV.RowFilter = Search
        grdViewGiangVien.DataSource = dV
    End Sub

    ''' <summary>
    ''' Mirrors the handler above so a change in the name box keeps the code criterion as well.
    ''' </summary>
    Private Sub txtTen_giao_vien_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTen_giao_vien.TextChanged
        Dim dV As DataView = DirectCast(grdViewGiangVien.DataSource, DataView)
        If dV Is Nothing Then Exit Sub
        Dim Search As String = "1 = 1"
        If txtMa_giao_vien.Text <> "" Then
            Search += " And Ma_cb like '%" & EscapeLike(txtMa_giao_vien.Text) & "%' "
        End If

        If txtTen_giao_vien.Text <> "" Then
            Search += " And Ho_ten like '%" & EscapeLike(txtTen_giao_vien.Text) & "%' "
        End If

        dV.RowFilter = Search
        grdViewGiangVien.DataSource = dV
    End Sub

#End Region

    ''' <summary>
    ''' Sets Chon on every row of the department-subject view to the checkbox state. If that grid is
    ''' still unbound, Source is Nothing, and the resulting exception is shown as a message.
    ''' </summary>
    Private Sub chkAll_mon_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAll_mon.CheckedChanged
        Try
            Dim Source As DataView
            Source = CType(grdViewBoMonMonHoc.DataSource, DataView)
            For i As Integer = 0 To Source.Count - 1
                Source(i)("Chon") = chkAll_mon.Checked
            Next
            grdViewBoMonMonHoc.DataSource = Source
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Does the same for the department-lecturer view, which btnXoaGV then reads to decide which
    ''' links to delete.
    ''' </summary>
    Private Sub chkAll_gv_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAll_gv.CheckedChanged
        Try
            Dim Source As DataView
            Source = CType(grdViewBoMonGiangVien.DataSource, DataView)
            For i As Integer = 0 To Source.Count - 1
                Source(i)("Chon") = chkAll_gv.Checked
            Next
            grdViewBoMonGiangVien.DataSource = Source
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

End Class

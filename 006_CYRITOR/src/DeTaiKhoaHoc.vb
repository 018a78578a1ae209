' Lists the DeTaiNghienCuuKhoaHoc records of one staff ID in a grid and lets the user add, save,
' delete and export them, with every data call going through DeTaiNghienCuuKhoaHoc_BLL.
' Load_ThongTin_DeTaiNghienCuuKhoaHoc must run first: it binds the grid, stores mID_can_bo and
' puts the form into browse mode. The add and edit flags hold the current mode. cmdSave_Click uses
' them to choose between insert and update, and then reloads through the same load method.
Imports GarviLin.Entity.Entity
Imports GarviLin.UniLibrary
Imports GarviLin.UniLibrary.hrUni
Imports GarviLin.BLL
Imports GarviLin.BLL.Business

Public Class DeTaiKhoaHoc
    ''' <summary>
    ''' Mode flags. Add and Edit set them, and Save and Cancel clear both. While either is True the
    ''' grid-selection handler skips its work.
    ''' </summary>
    Dim add As Boolean = False
    Dim edit As Boolean = False
    Dim loaded As Boolean = False
    ''' <summary>
    ''' The staff ID whose records are shown. Save writes it into each entity it stores.
    ''' </summary>
    Private mID_can_bo As Integer = 0
    ''' <summary>
    ''' Key passed to Update. cmdEdit_Click refuses to enter edit mode unless it is above zero.
    ''' </summary>
    Dim mID_de_tai As Integer = 0
#Region "Function Public"
    ''' <summary>
    ''' Fetches the list for ID_can_bo, binds it, shows the row count and resets the form to browse
    ''' mode with cleared, disabled fields. Example: if 5 is current and 7 is passed, mID_de_tai
    ''' drops to 0. A reload with 5 after a save keeps it.
    ''' </summary>
    Public Sub Load_ThongTin_DeTaiNghienCuuKhoaHoc(ByVal ID_can_bo As Integer)
        Try
            Dim m_DeTaiNghienCuuKhoaHoc_BLL As New DeTaiNghienCuuKhoaHoc_BLL
            Dim dtData As DataTable = m_DeTaiNghienCuuKhoaHoc_BLL.Load_DeTaiNghienCuuKhoaHoc_List(ID_can_bo)
            SetUpDataGridView(grdViewDeTaiKhoaHoc)
            ' This comparison must run before mID_can_bo is overwritten below, or the change of
            ' staff would go unseen.
            If ID_can_bo <> mID_can_bo Then mID_de_tai = 0
            grdViewDeTaiKhoaHoc.DataSource = dtData.DefaultView
            ' Counts the rows of the default view. VB converts the count to text implicitly.
            lblTong_so.Text = dtData.DefaultView.Count
            lblThong_tin_nhan_su.Text = gThong_tin_nhan_su
            mID_can_bo = ID_can_bo
            Call VisibleCmd(True)
            Call Enable_control(GroupBox1, False)
            Call Clear_value_control(GroupBox1)
            ' Runs after VisibleCmd, so VisibleCmd does not overwrite what this call sets on these
            ' buttons.
            mdlCommon.SetQuyenTruyCap(cmdSave, cmdAdd, cmdEdit, cmdDelete)
            loaded = True
        Catch ex As Exception
            ' On any error the message is shown and loaded stays False.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region

#Region "Function Private"
    ''' <summary>
    ''' Checks the two required boxes and marks each empty one. Focus goes to the first that failed.
    ''' Example: if both are empty, both are marked, focus goes to txtTen_de_tai and the result is
    ''' False.
    ''' </summary>
    Private Function ValidForm() As Boolean
        Dim m_First_error As System.Windows.Forms.Control = Nothing
        ' Disposing the provider drops the marks left by an earlier check.
        If Not ErrorProvider1 Is Nothing Then ErrorProvider1.Dispose()
        If txtTen_de_tai.Text = "" Then
            SetErrPro(txtTen_de_tai, ErrorProvider1, "Bạn hãy nhập tên công trình khoa học !", ErrorIconAlignment.MiddleLeft)
            ' Only the first failure is kept, so focus follows the order of the checks.
            If m_First_error Is Nothing Then m_First_error = txtTen_de_tai
        End If
        If txtCap_thuc_hien.Text = "" Then
            SetErrPro(txtCap_thuc_hien, ErrorProvider1, "Bạn hãy nhập cấp đề tài !", ErrorIconAlignment.MiddleLeft)
            If m_First_error Is Nothing Then m_First_error = txtCap_thuc_hien
        End If
        If Not m_First_error Is Nothing Then
            Beep()
            Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            ValidForm = False
            m_First_error.Focus()
        Else
            ValidForm = True
        End If
    End Function
    ''' <summary>
    ''' True gives browse mode with Add, Edit and Delete showing. False gives edit mode with only
    ''' Save and Cancel showing. The two sets are never visible together.
    ''' </summary>
    Private Sub VisibleCmd(ByVal status As Boolean)
        cmdAdd.Visible = status
        cmdEdit.Visible = status
        cmdDelete.Visible = status
        cmdSave.Visible = Not status
        cmdCancel.Visible = Not status
    End Sub
    ''' <summary>
    ''' Maps a DataRow to an entity. The ID and date columns are copied only when their text is
    ''' non-empty, so DBNull leaves the entity's defaults in place. Text columns are copied as text,
    ''' so DBNull becomes an empty string. The string-to-number and string-to-date assignments rely
    ''' on VB implicit conversion.
    ''' </summary>
    Private Function Converting(ByVal drDeTaiNghienCuuKhoaHoc As DataRow) As DeTaiNghienCuuKhoaHoc
        Try
            Dim m_DeTaiNghienCuuKhoaHoc As New GarviLin.Entity.Entity.DeTaiNghienCuuKhoaHoc()
            If drDeTaiNghienCuuKhoaHoc("ID_de_tai").ToString <> "" Then m_DeTaiNghienCuuKhoaHoc.ID_de_tai = drDeTaiNghienCuuKhoaHoc("ID_de_tai").ToString
            If drDeTaiNghienCuuKhoaHoc("ID_can_bo").ToString <> "" Then m_DeTaiNghienCuuKhoaHoc.ID_can_bo = drDeTaiNghienCuuKhoaHoc("ID_can_bo").ToString
            m_DeTaiNghienCuuKhoaHoc.Ten_de_tai = drDeTaiNghienCuuKhoaHoc("Ten_de_tai").ToString
            m_DeTaiNghienCuuKhoaHoc.Cap_thuc_hien_de_tai = drDeTaiNghienCuuKhoaHoc("Cap_thuc_hien_de_tai").ToString
            m_DeTaiNghienCuuKhoaHoc.Chu_nhiem_de_tai = drDeTaiNghienCuuKhoaHoc("Chu_nhiem_de_tai").ToString
            m_DeTaiNghienCuuKhoaHoc.Can_bo_tham_gia = drDeTaiNghienCuuKhoaHoc("Can_bo_tham_gia").ToString
            If drDeTaiNghienCuuKhoaHoc("Tu_ngay_thuc_hien").ToString <> "" Then m_DeTaiNghienCuuKhoaHoc.Tu_ngay_thuc_hien = drDeTaiNghienCuuKhoaHoc("Tu_ngay_thuc_hien").ToString
            If drDeTaiNghienCuuKhoaHoc("Den_ngay_thuc_hien").ToString <> "" Then m_DeTaiNghienCuuKhoaHoc.Den_ngay_thuc_hien = drDeTaiNghienCuuKhoaHoc("Den_ngay_thuc_hien").ToString
            m_DeTaiNghienCuuKhoaHoc.Ung_dung_de_tai = drDeTaiNghienCuuKhoaHoc("Ung_dung_de_tai").ToString
            m_DeTaiNghienCuuKhoaHoc.Ghi_chu_de_tai = drDeTaiNghienCuuKhoaHoc("Ghi_chu_de_tai").ToString
            Return m_DeTaiNghienCuuKhoaHoc
        Catch ex As Exception
            ' Rethrows, so the caller handles the error.
            Throw ex
        End Try
    End Function
#End Region

#Region "Event"
    ''' <summary>
    ''' Sets the Chon column of every row in the bound view to the check box state. It exits if
    ''' nothing is bound.
    ''' </summary>
    Private Sub chkAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        Try
            Dim i As Integer
            Dim dv As DataView
            dv = grdViewDeTaiKhoaHoc.DataSource
            If dv Is Nothing Then Exit Sub
            For i = dv.Count - 1 To 0 Step -1
                dv(i)("Chon") = chkAll.Checked
            Next
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub grdViewCongTrinhKhoaHoc_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdViewDeTaiKhoaHoc.DataSourceChanged, grdViewDeTaiKhoaHoc.CurrentCellChanged, grdViewDeTaiKhoaHoc.CellClick
        Try
            If add = False And edit = False Then
                If Not grdViewDeTaiKhoaHoc Is Nothing AndAlso Not grdViewDeTaiKhoaHoc.CurrentRow Is Nothing Then
                    Dim dv As DataView = grdViewDeTaiKhoaHoc.DataSource
                    Dim iCurrentRow As Integer = 0
                    iCurrentRow = grdViewDeTaiKhoaHoc.CurrentRow.Index
                    If iCurrentRow >= 0 Then
                    End If
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Clears and unlocks the fields and enters add mode.
    ''' </summary>
    Private Sub cmdAdd_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Call VisibleCmd(False)
        Call Enable_control(GroupBox1, True)
        Call Clear_value_control(GroupBox1)
        add = True
    End Sub

    ''' <summary>
    ''' Returns to browse mode. The typed values stay in the fields until the next load clears them.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Call VisibleCmd(True)
        Call Enable_control(GroupBox1, False)
        add = False
        edit = False
    End Sub

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        If mID_de_tai > 0 Then
            Call VisibleCmd(False)
            Call Enable_control(GroupBox1, True)
            edit = True
        Else
            Thongbao("Bạn chưa có thông tin nào để sửa", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End If
    End Sub

    ''' <summary>
    ''' Validates, builds an entity from the fields and stamps it with mID_can_bo. It inserts in add
    ''' mode or updates mID_de_tai in edit mode, then returns to browse mode and reloads the list.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            If Not ValidForm() Then Exit Sub
            Dim m_DeTaiNghienCuuKhoaHoc_BLL As New DeTaiNghienCuuKhoaHoc_BLL()
            Dim m_DeTaiNghienCuuKhoaHoc As New DeTaiNghienCuuKhoaHoc()
            m_DeTaiNghienCuuKhoaHoc.Ten_de_tai = txtTen_de_tai.Text
            m_DeTaiNghienCuuKhoaHoc.Cap_thuc_hien_de_tai = txtCap_thuc_hien.Text
            m_DeTaiNghienCuuKhoaHoc.Chu_nhiem_de_tai = txtChu_nhiem_de_tai.Text
            m_DeTaiNghienCuuKhoaHoc.Can_bo_tham_gia = txtCan_bo_tham_gia.Text
            ' An unchecked picker stores Nothing, which is the DateTime default. Value.Date drops
            ' the time of day.
            If dtpTu_ngay.Checked Then
                m_DeTaiNghienCuuKhoaHoc.Tu_ngay_thuc_hien = dtpTu_ngay.Value.Date
            Else
                m_DeTaiNghienCuuKhoaHoc.Tu_ngay_thuc_hien = Nothing
            End If
            If dtpDen_ngay.Checked Then
                m_DeTaiNghienCuuKhoaHoc.Den_ngay_thuc_hien = dtpDen_ngay.Value.Date
            Else
                m_DeTaiNghienCuuKhoaHoc.Den_ngay_thuc_hien = Nothing
            End If
            m_DeTaiNghienCuuKhoaHoc.Ung_dung_de_tai = txtUng_dung_de_tai.Text
            m_DeTaiNghienCuuKhoaHoc.Ghi_chu_de_tai = txtGhi_chu_de_tai.Text
            m_DeTaiNghienCuuKhoaHoc.ID_can_bo = mID_can_bo
            If add Then
                m_DeTaiNghienCuuKhoaHoc_BLL.Insert_DeTaiNghienCuuKhoaHoc(m_DeTaiNghienCuuKhoaHoc)
            ElseIf edit Then
                m_DeTaiNghienCuuKhoaHoc_BLL.Update_DeTaiNghienCuuKhoaHoc(m_DeTaiNghienCuuKhoaHoc, mID_de_tai)
            End If
            Thongbao("Bạn đã cập nhật thông tin đề tài khoa học!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Call VisibleCmd(True)
            Call Enable_control(GroupBox1, False)
            edit = False
            add = False
            ' The reload rebinds the grid to the stored data and clears the fields again.
            Call Load_ThongTin_DeTaiNghienCuuKhoaHoc(mID_can_bo)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' After confirmation, each row whose Chon is set is removed from storage by ID_de_tai and then
    ''' from the view. An error partway through leaves earlier deletions in place.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            ' Moves focus off the grid before the Chon values are read.
            chkAll.Focus()
            Dim dv As DataView = grdViewDeTaiKhoaHoc.DataSource
            If dv Is Nothing Then Exit Sub
            Dim i As Integer
            If Thongbao("Bạn có muốn xóa thông tin đề tài khoa học ?", MsgBoxStyle.YesNo, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.No Then Exit Sub
            Dim m_DeTaiNghienCuuKhoaHoc_BLL As New DeTaiNghienCuuKhoaHoc_BLL()
            Dim sl As Integer = 0
            ' Runs backwards because deleting a row shifts later indexes. Example: with rows 0 to
            ' 2 all chosen, removing 2 first keeps 1 and 0 valid.
            For i = dv.Count - 1 To 0 Step -1
                ' CBool throws on DBNull, and the Catch below reports that error.
                If CBool(dv(i)("Chon")) Then
                    sl += 1
                    m_DeTaiNghienCuuKhoaHoc_BLL.Delete_DeTaiNghienCuuKhoaHoc(CInt(dv(i)("ID_de_tai")))
                    dv(i).Delete()
                End If
            Next
            ' Recounts from the view after the deleted rows are gone.
            lblTong_so.Text = dv.Count
            If sl > 0 Then
                Thongbao("Bạn đã xóa thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Thongbao("Bạn chưa chọn bản ghi nào để xóa !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Exports the grid to Excel. If nothing is bound, it shows a message and stops.
    ''' </summary>
    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Try
            If grdViewDeTaiKhoaHoc.DataSource Is Nothing Then
                Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim exportToExcel As New ExportToExcel()
            exportToExcel.ExportFromDataGridViewToExcel(grdViewDeTaiKhoaHoc, Nothing, 1, 1, "Times New Roman", 12)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region

End Class

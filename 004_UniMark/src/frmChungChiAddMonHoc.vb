' A dialog that links selected subjects to a certificate type across a list of programme IDs taken
' from the HeKhoaKhoaLop1 selector. The caller passes a ChuongTrinhDaoTao_BLL and initial selector
' values through the ShowDialog overload, and the Load handler uses them to seed the selector and
' fill the certificate combo. Each selector change reloads two grids: grdMonHoc lists the
' subjects, and grdMonHocChungChi lists those already linked to the chosen certificate type.
' Adding writes the link for checked subjects and flags the caller's in-memory programme objects,
' while deleting removes links; both then reload the linked grid.
Imports GarviLin.BLL
Imports GarviLin.BLL.Business
Imports GarviLin.UniLibrary
Imports C1.Win.C1Report
Imports GarviLin.Catalogue


Public Class frmChungChiAddMonHoc
    ''' <summary>
    ''' Comma-separated programme ID list read from HeKhoaKhoaLop1.ID_dt_list; Load_MonHoc and
    ''' Load_ChungChi refresh it, and btnThem_Click splits it on commas.
    ''' </summary>
    Private dsID_lop As String = "0"
    ''' <summary>
    ''' Stays False until FillComboBox has filled the certificate combo, so the filter handler and
    ''' Load_ChungChi do nothing for events raised earlier.
    ''' </summary>
    Private Loader As Boolean = False
    Private dsID_dt As String = "0"
    Private clsMonHoc As MonHoc_BLL
    Private pclsCTDT As ChuongTrinhDaoTao_BLL
    Private mThoat As Boolean = False
    Private pID_he As Integer = 0
    Private pID_khoa As Integer = 0
    Private pKhoa_hoc As Integer = 0
    Private pID_chuyen_nganh As Integer = 0
    Private pCTDT_so As Integer = 1

    ''' <summary>
    ''' Stores the arguments before calling the base ShowDialog, because the Load handler reads
    ''' these fields when the form opens.
    ''' </summary>
    Public Overloads Sub ShowDialog(ByVal clsCTDT As ChuongTrinhDaoTao_BLL, ByVal ID_he As Integer, ByVal ID_khoa As Integer, ByVal Khoa_hoc As Integer, ByVal ID_chuyen_nganh As Integer, ByVal CTDT_so As Integer)
        pclsCTDT = clsCTDT
        pID_he = ID_he
        pID_khoa = ID_khoa
        pKhoa_hoc = Khoa_hoc
        pID_chuyen_nganh = ID_chuyen_nganh
        pCTDT_so = CTDT_so
        Me.ShowDialog()
    End Sub

    Private Sub frmChungChiAddMonHoc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The selector lists are loaded first so the SelectedValue assignments below have items to
        ' match; Loader is still False here, so any selection event loads subjects but
        ' Load_ChungChi skips its query.
        HeKhoaKhoaLop1.Load_HeKhoaKhoa()
        HeKhoaKhoaLop1.cmbID_he.SelectedValue = pID_he
        HeKhoaKhoaLop1.cmbID_khoa.SelectedValue = pID_khoa
        HeKhoaKhoaLop1.cmbKhoa_hoc.SelectedValue = pKhoa_hoc
        HeKhoaKhoaLop1.cmbID_chuyen_nganh.SelectedValue = pID_chuyen_nganh
        Call Me.FillComboBox()
        mdlCommon.SetUpDataGridView(grdMonHocChungChi)
    End Sub

    Private Sub frmChungChiAddMonHoc_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' Paints a vertical gradient from the shared colours gBgColor1 to gBgColor2 over the whole
        ' form, disposing the brush afterwards.
        Dim rect As New Rectangle(0, 0, Me.Width, Me.Height)
        Dim lgb As System.Drawing.Brush = New System.Drawing.Drawing2D.LinearGradientBrush(rect, gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(lgb, 0, 0, Me.Width, Me.Height)
        lgb.Dispose()
    End Sub


    ''' <summary>
    ''' Each new selection in the selector reloads both the subject grid and the linked-subject
    ''' grid.
    ''' </summary>
    Private Sub HeKhoaKhoaLop1_HeKhoaKhoaChuyenNganhLop_Selected_() Handles HeKhoaKhoaLop1.HeKhoaKhoaChuyenNganhLop_Selected_
        Call Load_MonHoc()
        Call Load_ChungChi()
    End Sub

    Private Sub frmChungChiAddMonHoc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Delete Then
            Call HandleCombo_Delkey(Me)
        End If
    End Sub

    Private Sub FillComboBox()
        Dim dt As DataTable
        Dim clsDanhmuc As New DanhMuc_BLL
        ' Loads the certificate types from the svLoaiChungchi table, using ID_chung_chi as the
        ' value and Loai_chung_chi as the display text.
        dt = clsDanhmuc.DanhMuc_Load("svLoaiChungchi", "ID_chung_chi", "Loai_chung_chi")
        Call FillCombo(cmbLoaiChungChi, dt)
        Call SetQuyenTruyCap(Nothing, btnThem, Nothing, btnXoa)
        Loader = True
    End Sub

    Public Sub Load_MonHoc()
        Try
            dsID_dt = HeKhoaKhoaLop1.ID_dt_list
            clsMonHoc = New MonHoc_BLL(dsID_dt, 0)

            SetUpDataGridView(grdMonHoc)
            ' Binding to DefaultView lets the text filters set RowFilter and lets btnThem_Click
            ' cast the data source to a DataView.
            grdMonHoc.DataSource = clsMonHoc.DanhSachMonHoc.DefaultView
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub txtKy_hieu_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKy_hieu.TextChanged, txtTen_mh.TextChanged
        If Loader = True Then
            ' "1=1" lets each condition be appended with " AND". Doubling quotes keeps the
            ' expression valid: code "AB" and name "O'x" give "1=1 AND Ky_hieu LIKE 'AB%' AND
            ' Ten_mon LIKE 'O''x%'", a prefix match on both.
            Dim lsFilter As String = "1=1"

            If txtKy_hieu.Text.Trim <> "" Then lsFilter = lsFilter & " AND Ky_hieu LIKE '" & txtKy_hieu.Text.Trim.Replace("'", "''") & "%'"
            If txtTen_mh.Text.Trim <> "" Then lsFilter = lsFilter & " AND Ten_mon LIKE '" & txtTen_mh.Text.Trim.Replace("'", "''") & "%'"

            grdMonHoc.DataSource.RowFilter = lsFilter
        End If
    End Sub

    ''' <summary>
    ''' Handling DataError with an empty body stops the DataGridView from showing its default error
    ''' dialog.
    ''' </summary>
    Private Sub dgvMonHoc_DataError(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdMonHoc.DataError
    End Sub


    Private Sub btnThem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnThem.Click
        Try
            Dim ArrDS As String()
            Dim i As Integer
            txtKy_hieu.Focus()
            ArrDS = dsID_dt.Split(",")
            Thoat = False
            grdMonHocChungChi.EndEdit()
            If Not cmbLoaiChungChi.SelectedValue Is Nothing Then 'Check compulsory fields
                Dim dv As DataView
                Dim ID_mon As Integer = 0
                Dim ID_chung_chi As Integer = 0
                ' Lấy giá trị các cột: TT, Chọn
                dv = DirectCast(grdMonHoc.DataSource, DataView)
                For i = 0 To dv.Count - 1 Step 1    'Tung dong
                    ' Only rows whose Chon column is checked are processed; the loop walks the
                    ' view, so rows hidden by the text filter are skipped.
                    If CBool(dv(i)("Chon")) Then
                        ID_mon = dv(i)("ID_mon").ToString
                        ID_chung_chi = CInt(cmbLoaiChungChi.SelectedValue)
                        For j As Integer = 0 To ArrDS.Length - 1 Step 1 ' cac chuong trinh dao tao phu
                            ' IDs of zero or less, such as the initial "0", are skipped.
                            If CDbl(ArrDS(j)) > 0 Then
                                ' The link is written only when the subject already belongs to
                                ' that programme; it is never inserted here.
                                If pclsCTDT.CheckExist_ChuongTrinhDaoTao_Mon(ArrDS(j), ID_mon) Then
                                    pclsCTDT.Update_ChuongTrinhDaoTao_MonChungChi(ArrDS(j), ID_mon, ID_chung_chi)

                                    'cap nhan mon chung chi vao khong tinh TBCT

                                    Dim idx As Integer = 0
                                    'Gan bien ctdt chinh
                                    idx = pclsCTDT.Tim_idx(CDbl(ArrDS(j)))
                                    ' Tim_idx gives a negative index when no loaded programme
                                    ' matches, and then only the database update takes effect.
                                    If idx >= 0 Then
                                        ' The flag is set on the object passed in by the caller,
                                        ' so the caller sees the change after the dialog closes.
                                        pclsCTDT.get_ChuongTrinhDaoTao(idx).ChuongTrinhDaoTaoChiTiet.Khong_tinh_TBCHT = True
                                    End If
                                End If
                            End If
                        Next
                    End If
                Next i

                ' Reloads the linked grid for the current certificate type so the new links
                ' appear.
                Call cmbLoaiChungChi_SelectedIndexChanged(sender, e)
                Thongbao("Bạn đã gán thành công môn chứng chỉ!", vbInformation + vbOKOnly, "Thông báo", ContentAlignment.MiddleCenter)

                chkCheck_all.Checked = False
                ' Rebuilding the subject view drops the check marks and the row filter, so the
                ' filter handler is called afterwards to reapply the typed text.
                Load_MonHoc()
                txtKy_hieu_TextChanged(sender, e)
            Else
                Thongbao("Bạn phải chọn loại chứng chỉ!", vbInformation + vbOKOnly, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub btnXoa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnXoa.Click
        Try
            Dim i As Integer
            grdMonHocChungChi.EndEdit()
            Dim dv As DataView = grdMonHocChungChi.DataSource
            Dim bll As New LoaiChungChiDanhSachMon_BLL
            For i = 0 To dv.Count - 1
                ' Rows are chosen by comparing Chon with 1, and each link is deleted by its
                ' certificate, subject and programme IDs.
                If dv(i)("Chon") = 1 Then
                    bll.Delete_LoaiChungChiDanhSachMon(dv(i)("ID_chung_chi"), dv(i)("ID_mon"), dv(i)("ID_dt"))
                End If
            Next

            Call cmbLoaiChungChi_SelectedIndexChanged(sender, e)
            chkCheck_all1.Checked = False

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub Excel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Excel.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim arrTitle As ArrayList
            Dim dv As DataView = grdMonHocChungChi.DataSource
            Dim clsExcel As New ExportToExcel
            arrTitle = New ArrayList
            ' Two title rows are placed above the exported grid: a fixed heading and the
            ' selector's caption in upper case.
            Call arrTitle.Add(New Xls_title("C1", "F1", "DANH SÁCH MÔN HỌC CHỨNG CHỈ", New Font("Arial", 12, FontStyle.Bold), Color.Black))
            Call arrTitle.Add(New Xls_title("B2", "K2", HeKhoaKhoaLop1.Tieu_de.ToUpper, New Font("Arial", 12, FontStyle.Bold), Color.Black))

            Dim sorString As String = ""
            Call clsExcel.ExportFromDataGridViewToExcel(grdMonHocChungChi, arrTitle, 4, 1, "Times New Roman", 12)
        Catch ex As Exception
            Call Thongbao(ex.Message, vbInformation + vbOKOnly, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

        ' The cursor is reset after the try block, so it returns to normal even when the export
        ' fails and the message is shown.
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub chkCheck_all_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCheck_all.CheckedChanged
        Dim dv As DataView = grdMonHoc.DataSource
        If Not dv Is Nothing Then
            ' Sets Chon only for rows in the current view, so with a text filter active only the
            ' matching subjects are checked or cleared.
            For i = 0 To dv.Count - 1
                dv.Item(i)("Chon") = chkCheck_all.Checked
            Next
            grdMonHoc.DataSource = dv
        End If


    End Sub

    Private Sub chkCheck_all1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCheck_all1.CheckedChanged
        Dim dv As DataView = grdMonHocChungChi.DataSource
        If Not dv Is Nothing Then
            For i = 0 To dv.Count - 1
                ' Same as the check-all above, but for the linked grid used by btnXoa_Click.
                dv.Item(i)("Chon") = chkCheck_all1.Checked
            Next
            grdMonHocChungChi.DataSource = dv
        End If
    End Sub

    Private Sub cmbLoaiChungChi_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbLoaiChungChi.SelectedIndexChanged
        Call Load_ChungChi()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ' Thoat is True only when the form is closed through this button; btnThem_Click sets it
        ' back to False.
        Thoat = True
        Me.Close()
    End Sub

    Public Property Thoat() As Boolean
        Get
            Return mThoat
        End Get
        Set(ByVal Value As Boolean)
            mThoat = Value
        End Set
    End Property
    Public Sub Load_ChungChi()
        Try
            ' Returns without querying until the certificate combo is filled; after that it
            ' reloads the programme ID list and binds the links for the selected certificate type.
            If Loader = True Then
                dsID_dt = HeKhoaKhoaLop1.ID_dt_list
                Dim clsLoaiChungChiDanhSachMon As New LoaiChungChiDanhSachMon_BLL
                Dim dt As DataTable
                Dim id_chung_chi As Integer = CInt(cmbLoaiChungChi.SelectedValue)
                dt = clsLoaiChungChiDanhSachMon.Load_LoaiChungChiDSChuongTrinhDaoTao(dsID_dt, id_chung_chi)
                grdMonHocChungChi.DataSource = dt.DefaultView
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
End Class

' A modal picker dialog lets the user choose one row from the list returned by
' Load_ChuongTrinhDaoTao_List, narrowed by four combo boxes: cmbID_he, cmbID_khoa, cmbKhoa_hoc and
' cmbID_chuyen_nganh. The caller presets three filter IDs through the ShowDialog overload. Load
' fills the combos, binds the grid to a DataView and builds its RowFilter. Each combo handler
' rebuilds that same filter, and the Loader flag stops handlers from running while another combo
' is being refilled. Save copies the chosen row's ID_dt and Khoa_hoc into public fields for the
' caller to read after the dialog closes.
Imports GarviLin.BLL.Business
Imports GarviLin.Entity
Imports GarviLin.UniLibrary

Public Class frmChuongTrinhDaoTaoChuyenNganh2
    ''' <summary>
    ''' Preset IDs for the filter combos; they stay 0 unless the ShowDialog overload sets them
    ''' before the form loads.
    ''' </summary>
    Dim mID_he As Integer = 0 : Dim mID_khoa As Integer = 0 : Dim mID_chuyen_nganh As Integer = 0
    ''' <summary>
    ''' Stays False until Load has finished. Handlers set it False while they refill another combo,
    ''' so that combo's SelectedIndexChanged does nothing. Each Catch sets it back to True so an
    ''' exception does not leave filtering switched off.
    ''' </summary>
    Dim Loader As Boolean = False

    ' Lấy giá trị trả về
    Public ID_dt_moi As Integer = 0
    Public Khoa_hoc_moi As Integer = 0

    Dim clsCTDT As ChuongTrinhDaoTao_BLL
    ''' <summary>
    ''' Created when the form instance is created, so gobjUser.dsID_lop_sql must already be set by
    ''' then.
    ''' </summary>
    Dim clsLop As Lop_BLL = New Lop_BLL(gobjUser.dsID_lop_sql)

    ''' <summary>
    ''' Fills all four combos with unfiltered lists when the form loads; narrowed lists come later
    ''' from the cmbID_khoa handler.
    ''' </summary>
    Private Sub LoadComboBox()
        Try
            Dim objDM As New DanhMuc_BLL
            Dim dt As New DataTable

            '' Hệ đào tạo
            dt = clsLop.He_dao_tao()
            dt.DefaultView.Sort = "Ten_he"
            FillCombo(cmbID_he, dt.Copy.DefaultView)

            ' Khoa 
            dt = clsLop.Khoa()
            dt.DefaultView.Sort = "Ten_khoa"
            FillCombo(cmbID_khoa, dt.Copy.DefaultView)

            ' Khoa học
            dt = clsLop.Khoa_hoc()
            dt.DefaultView.Sort = "Khoa_hoc DESC"
            FillCombo(cmbKhoa_hoc, dt.Copy.DefaultView)
            FillCombo(cmbKhoa_hoc, dt.Copy.DefaultView)

            '' Chuyên ngành
            dt = clsLop.Chuyen_nganh_dao_tao()
            dt.DefaultView.Sort = "Ten_chuyen_nganh"
            FillCombo(cmbID_chuyen_nganh, dt.Copy.DefaultView)

        Catch ex As Exception
            ' Errors are shown in a message box, not rethrown, so the Load handler carries on to
            ' bind the grid.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ' Set value to before load
    Public Overloads Sub ShowDialog(ByVal ID_he As Integer, ByVal ID_khoa As Integer, ByVal ID_chuyen_nganh As Integer)
        mID_he = ID_he
        mID_khoa = ID_khoa
        mID_chuyen_nganh = ID_chuyen_nganh
        MyBase.ShowDialog()
    End Sub

    Private Sub frmChuongTrinhDaoTaoList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Combos must be filled before their SelectedValue is set below; Loader is still
            ' False, so events raised here skip filtering.
            LoadComboBox()
            SetUpDataGridView(grdViewCTDT)

            clsCTDT = New ChuongTrinhDaoTao_BLL
            ' Every handler later casts grdViewCTDT.DataSource back to this DataView and changes
            ' only its RowFilter, so the list is loaded once per dialog.
            Dim dv As DataView = clsCTDT.Load_ChuongTrinhDaoTao_List(gobjUser.dsID_dt).DefaultView
            grdViewCTDT.DataSource = dv

            cmbID_he.SelectedValue = mID_he
            cmbID_khoa.SelectedValue = mID_khoa
            cmbID_chuyen_nganh.SelectedValue = mID_chuyen_nganh

            ' Filter ----------------------
            dv.RowFilter = "1=1"
            If cmbID_he.SelectedValue > 0 Then dv.RowFilter = dv.RowFilter & " AND ID_he=" & cmbID_he.SelectedValue.ToString
            If cmbID_khoa.SelectedValue > 0 Then dv.RowFilter = dv.RowFilter & " AND ID_khoa=" & cmbID_khoa.SelectedValue.ToString
            If cmbKhoa_hoc.SelectedValue > 0 Then dv.RowFilter = dv.RowFilter & " AND Khoa_hoc=" & cmbKhoa_hoc.SelectedValue.ToString
            If cmbID_chuyen_nganh.SelectedValue > 0 Then dv.RowFilter = dv.RowFilter & " AND ID_chuyen_nganh=" & cmbID_chuyen_nganh.SelectedValue.ToString
            ' Filtering through the handlers is switched on only after the presets are applied.
            Loader = True

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the whole form with a vertical gradient from gBgColor1 to gBgColor2; a new brush is
    ''' made and disposed on each paint.
    ''' </summary>
    Private Sub frmChuongTrinhDaoTaoList_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' Paint the background
        Dim rectBg As New Rectangle(0, 0, Me.Width, Me.Height)
        Dim brushBg As Brush
        brushBg = New System.Drawing.Drawing2D.LinearGradientBrush(rectBg, gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(brushBg, 0, 0, Me.Width, Me.Height)
        brushBg.Dispose()
    End Sub

    Private Sub frmChuongTrinhDaoTaoList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' The Delete key is handed to HandleCombo_Delkey with this form.
        If e.KeyCode = Keys.Delete Then HandleCombo_Delkey(Me)
    End Sub

    ''' <summary>
    ''' Refills cmbID_khoa with the full list with Loader off, so cmbID_khoa's own handler does not
    ''' cascade. It then rebuilds the grid filter from all four combos.
    ''' </summary>
    Private Sub cmbID_he_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbID_he.SelectedIndexChanged
        Try
            If Loader = True Then
                Loader = False
                ' Khoa
                Dim dtKhoa As DataView = clsLop.Khoa().DefaultView
                ' The refill can change cmbID_khoa's selection, so the filter below reads the
                ' combos after this step.
                FillCombo(cmbID_khoa, dtKhoa.Table)
                Loader = True

                '' Load DataGriview
                Dim dv As DataView = grdViewCTDT.DataSource

                ' Filter ----------------------
                dv.RowFilter = "1=1"
                If cmbID_he.SelectedValue > 0 Then dv.RowFilter = dv.RowFilter & " AND ID_he=" & cmbID_he.SelectedValue.ToString
                If cmbID_khoa.SelectedValue > 0 Then dv.RowFilter = dv.RowFilter & " AND ID_khoa=" & cmbID_khoa.SelectedValue.ToString
                If cmbKhoa_hoc.SelectedValue > 0 Then dv.RowFilter = dv.RowFilter & " AND Khoa_hoc=" & cmbKhoa_hoc.SelectedValue.ToString
                If cmbID_chuyen_nganh.SelectedValue > 0 Then dv.RowFilter = dv.RowFilter & " AND ID_chuyen_nganh=" & cmbID_chuyen_nganh.SelectedValue.ToString
            End If
        Catch ex As Exception
            Loader = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Refills cmbID_chuyen_nganh and cmbKhoa_hoc from lists fetched for the current he and khoa
    ''' values; Loader is off, so their handlers stay idle. It then rebuilds the grid filter.
    ''' </summary>
    Private Sub cmbID_Khoa_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbID_khoa.SelectedIndexChanged
        Try
            If Loader = True Then
                Loader = False
                Dim dv, dv1, dv2 As DataView
                '' Chuyên ngành
                dv1 = clsLop.Chuyen_nganh_dao_tao(cmbID_he.SelectedValue, cmbID_khoa.SelectedValue, 0).DefaultView
                FillCombo(cmbID_chuyen_nganh, dv1, "ID_chuyen_nganh", "Ten_chuyen_nganh")

                '' Khoa học
                dv2 = clsLop.Khoa_hoc1(cmbID_he.SelectedValue, cmbID_khoa.SelectedValue).DefaultView
                dv2.Sort = "Khoa_hoc desc"
                ' Limits to the selected he only when cmbID_he shows text; with an empty combo the
                ' filter is just "1=1 ".
                dv2.RowFilter = IIf(cmbID_he.Text = "", "1=1 ", "ID_he=" & cmbID_he.SelectedValue)

                FillCombo(cmbKhoa_hoc, dv2.Table)
                ' Loader is turned back on before the grid filter is applied, but no combo is
                ' refilled after this point.
                Loader = True

                '' Load DataGriview
                dv = grdViewCTDT.DataSource

                ' Filter ----------------------
                dv.RowFilter = "1=1"
                If cmbID_he.SelectedValue > 0 Then dv.RowFilter = dv.RowFilter & " AND ID_he=" & cmbID_he.SelectedValue.ToString
                If cmbID_khoa.SelectedValue > 0 Then dv.RowFilter = dv.RowFilter & " AND ID_khoa=" & cmbID_khoa.SelectedValue.ToString
                If cmbKhoa_hoc.SelectedValue > 0 Then dv.RowFilter = dv.RowFilter & " AND Khoa_hoc=" & cmbKhoa_hoc.SelectedValue.ToString
                If cmbID_chuyen_nganh.SelectedValue > 0 Then dv.RowFilter = dv.RowFilter & " AND ID_chuyen_nganh=" & cmbID_chuyen_nganh.SelectedValue.ToString
            End If
        Catch ex As Exception
            Loader = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Only rebuilds the grid filter; the Khoa_hoc value parsed from the text does not feed into
    ''' it.
    ''' </summary>
    Private Sub cmbKhoa_hoc_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbKhoa_hoc.SelectedIndexChanged
        Try
            If Loader = True Then
                Loader = False
                Dim Khoa_hoc As Integer = 0
                If cmbKhoa_hoc.Text <> "" Then Khoa_hoc = CInt(cmbKhoa_hoc.Text)
                Loader = True

                '' Load DataGriview
                Dim dv As DataView = grdViewCTDT.DataSource

                ' Filter ----------------------
                dv.RowFilter = "1=1"
                If cmbID_he.SelectedValue > 0 Then dv.RowFilter = dv.RowFilter & " AND ID_he=" & cmbID_he.SelectedValue.ToString
                If cmbID_khoa.SelectedValue > 0 Then dv.RowFilter = dv.RowFilter & " AND ID_khoa=" & cmbID_khoa.SelectedValue.ToString
                If cmbKhoa_hoc.SelectedValue > 0 Then dv.RowFilter = dv.RowFilter & " AND Khoa_hoc=" & cmbKhoa_hoc.SelectedValue.ToString
                If cmbID_chuyen_nganh.SelectedValue > 0 Then dv.RowFilter = dv.RowFilter & " AND ID_chuyen_nganh=" & cmbID_chuyen_nganh.SelectedValue.ToString
            End If
        Catch ex As Exception
            Loader = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmbID_chuyen_nganh_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbID_chuyen_nganh.SelectedIndexChanged
        Try
            ' Skips work when the combo has no selected item (SelectedIndex -1), leaving both the
            ' filter and gID_chuyen_nganh unchanged.
            If Loader = True And cmbID_chuyen_nganh.SelectedIndex >= 0 Then
                '' Load DataGriview
                Dim dv As DataView = grdViewCTDT.DataSource

                ' Filter ----------------------
                dv.RowFilter = "1=1"
                If cmbID_he.SelectedValue > 0 Then dv.RowFilter = dv.RowFilter & " AND ID_he=" & cmbID_he.SelectedValue.ToString
                If cmbID_khoa.SelectedValue > 0 Then dv.RowFilter = dv.RowFilter & " AND ID_khoa=" & cmbID_khoa.SelectedValue.ToString
                If cmbKhoa_hoc.SelectedValue > 0 Then dv.RowFilter = dv.RowFilter & " AND Khoa_hoc=" & cmbKhoa_hoc.SelectedValue.ToString
                If cmbID_chuyen_nganh.SelectedValue > 0 Then dv.RowFilter = dv.RowFilter & " AND ID_chuyen_nganh=" & cmbID_chuyen_nganh.SelectedValue.ToString

                ' Set giá trị chung cho toàn cục
                If cmbID_chuyen_nganh.SelectedValue > 0 Then
                    gID_chuyen_nganh = CInt(cmbID_chuyen_nganh.SelectedValue)
                Else
                    gID_chuyen_nganh = 0
                End If
            End If
        Catch ex As Exception
            Loader = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Cursor = Cursors.WaitCursor
        Try
            ' All three checks are needed: no binding, no current cell, or a header row means
            ' nothing is chosen.
            If grdViewCTDT.DataSource IsNot Nothing AndAlso grdViewCTDT.CurrentCell IsNot Nothing AndAlso grdViewCTDT.CurrentCell.RowIndex >= 0 Then
                Dim dv As DataView = grdViewCTDT.DataSource
                ' CurrentCell.RowIndex indexes the filtered DataView directly, because the grid is
                ' bound to that same view and shows its rows in its order.
                ID_dt_moi = dv(grdViewCTDT.CurrentCell.RowIndex)("ID_dt")
                Khoa_hoc_moi = dv(grdViewCTDT.CurrentCell.RowIndex)("Khoa_hoc")
                Close()
            Else
                Thongbao("Bạn phải chọn chương trình đào tạo để chuyển !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
        ' Runs after the Catch as well, so the wait cursor is always cleared.
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Closes without touching ID_dt_moi or Khoa_hoc_moi, so the caller sees their earlier values,
    ''' 0 on first use.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Close()
    End Sub
End Class

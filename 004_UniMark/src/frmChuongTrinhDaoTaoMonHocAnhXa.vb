' Lets the user pick one row of the ChuongTrinhDaoTao list on each of two sides, shows the subject
' list of each pick in grdMonCTDT1 and grdMonCTDT2, and adds or removes mappings between a subject
' on side 1 and a subject on side 2, shown in grdMonAnhXa. Load fills the paired combos, loads the
' full list into dvCTDT and then sets Loader. A change of cmbID_he or cmbID_khoa refills that
' side's dependent combos, then calls that side's cmbID_chuyen_nganh handler. That handler filters
' dvCTDT to resolve mID_dt1 or mID_dt2, binds the subject grid, and reloads the mapping grid once
' both IDs are known. The Add and Delete buttons work on the pair of IDs held in mID_dt1 and
' mID_dt2.
#Region "Imports"
Imports GarviLin.BLL.Business
Imports GarviLin.Entity.Business
Imports GarviLin.Catalogue
#End Region
Public Class frmChuongTrinhDaoTaoMonHocAnhXa

#Region "Private variables"
    ''' <summary>
    ''' Gate for every SelectedIndexChanged handler. It stays False until Load has finished, so
    ''' events raised while the combos are being filled or preset are ignored. The cmbID_khoa
    ''' handlers also clear it while they refill combos.
    ''' </summary>
    Private Loader As Boolean = False
    ''' <summary>
    ''' Built when the form is constructed, so gobjUser.dsID_lop_sql must already be set before the
    ''' form is created.
    ''' </summary>
    Private clsLop As New Lop_BLL(gobjUser.dsID_lop_sql)
    Private clsCTDT As ChuongTrinhDaoTao_BLL
    ''' <summary>
    ''' Holds the full list loaded once in Load. Both sides overwrite its RowFilter, so the filter
    ''' reflects whichever side's handler ran last.
    ''' </summary>
    Private dvCTDT As DataView
    ''' <summary>
    ''' Zero means no row matched on that side. The mapping grid is loaded only when both values are
    ''' greater than zero.
    ''' </summary>
    Private mID_dt1, mID_dt2 As Integer

#End Region


#Region "Subs"
    Private Sub LoadComboBox()
        Try
            Dim objDanhMuc As New DanhMuc_BLL()

            Dim dt As New DataTable
            Dim dtTemp As New DataTable
            'Load Combo He dao tao 

            dt = clsLop.He_dao_tao()
            ' Each combo in a pair gets its own copied table and DefaultView. Two combos bound to
            ' one view would share a binding position, so choosing in one would move the other.
            dtTemp = dt.Copy
            dt.DefaultView.Sort = "Ten_he"
            dtTemp.DefaultView.Sort = "Ten_he"
            FillCombo(cmbID_he1, dt.DefaultView)
            FillCombo(cmbID_he2, dtTemp.DefaultView)


            'Load Combo Khoa
            dt = clsLop.Khoa()
            dtTemp = dt.Copy
            dt.DefaultView.Sort = "Ten_khoa"
            dtTemp.DefaultView.Sort = "Ten_khoa"
            FillCombo(cmbID_khoa1, dt.DefaultView)
            FillCombo(cmbID_khoa2, dtTemp.DefaultView)
            'Load Combo khoa hoc
            dt = clsLop.Khoa_hoc()
            dtTemp = dt.Copy
            ' Sorted descending, so the largest Khoa_hoc value is listed first.
            dt.DefaultView.Sort = "Khoa_hoc DESC"
            dtTemp.DefaultView.Sort = "Khoa_hoc DESC"
            FillCombo(cmbKhoa_hoc1, dt.DefaultView)
            FillCombo(cmbKhoa_hoc2, dtTemp.DefaultView)

            'Load Combo chuyen nganh

            dt = clsLop.Chuyen_nganh_dao_tao()
            dtTemp = dt.Copy
            dt.DefaultView.Sort = "Ten_chuyen_nganh"
            dtTemp.DefaultView.Sort = "Ten_chuyen_nganh"
            FillCombo(cmbID_chuyen_nganh1, dt.DefaultView)
            FillCombo(cmbID_chuyen_nganh2, dtTemp.DefaultView)
        Catch ex As Exception
            ' An exception shows its message and leaves any remaining combos unfilled.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Escapes text for a DataView LIKE pattern. The characters [ ] * and % are wrapped in brackets
    ''' so they match literally, and a single quote is doubled so it cannot end the string literal.
    ''' For example, "C%'" becomes "C[%]''".
    ''' </summary>
    Private Function EscapeLike(ByVal sText As String) As String
        Dim sb As New System.Text.StringBuilder()
        For Each ch As Char In sText
            Select Case ch
                Case "["c, "]"c, "*"c, "%"c
                    sb.Append("[").Append(ch).Append("]")
                Case "'"c
                    sb.Append("''")
                Case Else
                    sb.Append(ch)
            End Select
        Next
        Return sb.ToString()
    End Function
    ''' <summary>
    ''' Applies a prefix match on Ten_mon or Ky_hieu to the side 1 grid's view. Empty text resets
    ''' the filter to "1=1", which shows every row. Nothing happens while the grid is unbound.
    ''' </summary>
    Private Sub FillterMonHoc1()
        Dim dv As DataView
        If Not grdMonCTDT1.DataSource Is Nothing Then
            dv = grdMonCTDT1.DataSource
            Dim rowFilter As String = "1=1"
            If txtTen_mon1.Text <> "" Then
                rowFilter &= " AND (Ten_mon LIKE '" & EscapeLike(txtTen_mon1.Text) & "%' OR Ky_hieu LIKE '" & EscapeLike(txtTen_mon1.Text) & "%')"
            End If
            dv.RowFilter = rowFilter
        End If
    End Sub
    ''' <summary>
    ''' Side 2 counterpart of FillterMonHoc1, working on grdMonCTDT2 and txtTen_mon2.
    ''' </summary>
    Private Sub FillterMonHoc2()
        Dim dv As DataView
        If Not grdMonCTDT2.DataSource Is Nothing Then
            dv = grdMonCTDT2.DataSource
            Dim rowFilter As String = "1=1"
            If txtTen_mon2.Text <> "" Then
                rowFilter &= " AND (Ten_mon LIKE '" & EscapeLike(txtTen_mon2.Text) & "%' OR Ky_hieu LIKE '" & EscapeLike(txtTen_mon2.Text) & "%')"
            End If
            dv.RowFilter = rowFilter
        End If
    End Sub

#End Region


#Region "Events of form"
    ''' <summary>
    ''' The order matters. Combos and SelectedIndex are set while Loader is still False, so no
    ''' handler runs. Loader becomes True only after dvCTDT exists, because the cmbID_chuyen_nganh
    ''' handlers filter dvCTDT.
    ''' </summary>
    Private Sub frmUpdateMonHoc_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadComboBox()
        SetUpDataGridView(grdMonCTDT1)
        SetUpDataGridView(grdMonCTDT2)
        SetUpDataGridView(grdMonAnhXa)
        cmbSoCTDT1.SelectedIndex = 0
        cmbSoCTDT2.SelectedIndex = 0
        clsCTDT = New ChuongTrinhDaoTao_BLL
        dvCTDT = clsCTDT.Load_ChuongTrinhDaoTao_List(gobjUser.dsID_dt).DefaultView
        Loader = True

    End Sub
    Private Sub frmUpdateMonHoc_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim rectSize As New Rectangle(0, 0, Me.Width, Me.Height)
        ' A vertical (90 degree) gradient between gBgColor1 and gBgColor2 covers the whole form.
        ' The brush is disposed after each paint.
        Dim myStripaBrush As New System.Drawing.Drawing2D.LinearGradientBrush(rectSize, gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(myStripaBrush, 0, 0, Me.Width, Me.Height)
        myStripaBrush.Dispose()
    End Sub
    ''' <summary>
    ''' Handles both cmbID_khoa1 and cmbID_he1. Loader is cleared so that refilling
    ''' cmbID_chuyen_nganh1 and cmbKhoa_hoc1 does not fire the cmbID_chuyen_nganh1 handler
    ''' repeatedly. Loader is then restored and that handler is called once directly. The Catch also
    ''' restores Loader so one failure does not leave the form ignoring events.
    ''' </summary>
    Private Sub cmbID_khoa1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbID_khoa1.SelectedIndexChanged, cmbID_he1.SelectedIndexChanged
        Try
            Dim dv As DataView
            If Loader = True Then
                Loader = False
                'Doi den Combo Chuyen nganh 
                dv = clsLop.Chuyen_nganh_dao_tao(cmbID_he1.SelectedValue, cmbID_khoa1.SelectedValue, 0).DefaultView
                dv.Sort = "Ten_chuyen_nganh"
                FillCombo(cmbID_chuyen_nganh1, dv, "ID_chuyen_nganh", "Ten_chuyen_nganh")
                'Doi den Combo khoa hoc
                dv = clsLop.Khoa_hoc1(cmbID_he1.SelectedValue, cmbID_khoa1.SelectedValue).DefaultView
                dv.Sort = "Khoa_hoc desc"
                dv.RowFilter = IIf(cmbID_he1.Text = "", "1=1 ", "ID_he=" & cmbID_he1.SelectedValue)
                FillCombo(cmbKhoa_hoc1, dv.Table)
                Loader = True
                cmbID_chuyen_nganh1_SelectedIndexChanged(sender, e)
            End If
        Catch ex As Exception
            Loader = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Side 2 mirror of the handler above, driven by cmbID_khoa2 and cmbID_he2.
    ''' </summary>
    Private Sub cmbID_khoa2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbID_khoa2.SelectedIndexChanged, cmbID_he2.SelectedIndexChanged
        Try
            Dim dv As DataView
            If Loader = True Then
                Loader = False
                'Doi den Combo Chuyen nganh 
                dv = clsLop.Chuyen_nganh_dao_tao(cmbID_he2.SelectedValue, cmbID_khoa2.SelectedValue, 0).DefaultView
                dv.Sort = "Ten_chuyen_nganh"
                FillCombo(cmbID_chuyen_nganh2, dv, "ID_chuyen_nganh", "Ten_chuyen_nganh")
                'Doi den Combo khoa hoc
                dv = clsLop.Khoa_hoc1(cmbID_he2.SelectedValue, cmbID_khoa2.SelectedValue).DefaultView
                dv.Sort = "Khoa_hoc desc"
                dv.RowFilter = IIf(cmbID_he2.Text = "", "1=1 ", "ID_he=" & cmbID_he2.SelectedValue)
                FillCombo(cmbKhoa_hoc2, dv.Table)
                Loader = True
                cmbID_chuyen_nganh2_SelectedIndexChanged(sender, e)
            End If

        Catch ex As Exception
            Loader = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Runs only when all five side 1 combos have a selection. It builds an equality filter with
    ''' unquoted values. For example, selections 1, 3, 2020, 7 and So "1" give "1=1 AND ID_he=1 AND
    ''' ID_khoa=3 AND Khoa_hoc=2020 AND ID_chuyen_nganh=7 AND So=1". The first matching row supplies
    ''' mID_dt1.
    ''' </summary>
    Private Sub cmbID_chuyen_nganh1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbID_chuyen_nganh1.SelectedIndexChanged, cmbSoCTDT1.SelectedIndexChanged
        Try
            If Loader = True Then
                If cmbID_he1.SelectedIndex >= 0 And cmbID_khoa1.SelectedIndex >= 0 And cmbKhoa_hoc1.SelectedIndex >= 0 And cmbID_chuyen_nganh1.SelectedIndex >= 0 And cmbSoCTDT1.SelectedIndex >= 0 Then
                    Dim rowFilter As String = "1=1"
                    rowFilter &= " AND ID_he=" & cmbID_he1.SelectedValue.ToString
                    rowFilter &= " AND ID_khoa=" & cmbID_khoa1.SelectedValue.ToString
                    rowFilter &= " AND Khoa_hoc=" & cmbKhoa_hoc1.SelectedValue.ToString
                    rowFilter &= " AND ID_chuyen_nganh=" & cmbID_chuyen_nganh1.SelectedValue.ToString
                    rowFilter &= " AND So=" & cmbSoCTDT1.Text
                    dvCTDT.RowFilter = rowFilter
                    If dvCTDT.Count > 0 Then
                        mID_dt1 = dvCTDT(0)("ID_dt")
                        ' Loads the details for mID_dt1 into the shared clsCTDT before the list
                        ' for that same ID is read from it.
                        clsCTDT.Load_CTDTChiTiet(mID_dt1)
                        grdMonCTDT1.DataSource = clsCTDT.DanhSachChuongTrinhDaoTaoChiTiet(mID_dt1).DefaultView
                    Else
                        mID_dt1 = 0
                        grdMonCTDT1.DataSource = Nothing
                    End If
                    ' The mapping grid is refreshed here as well as in the side 2 handler, so a
                    ' change on either side reloads it for the current pair. The grid is cleared
                    ' when either side has no match.
                    If mID_dt1 > 0 And mID_dt2 > 0 Then
                        grdMonAnhXa.DataSource = clsCTDT.Load_ChuongTrinhDaoTaoMonAnhXa_List(mID_dt1, mID_dt2).DefaultView
                    Else
                        grdMonAnhXa.DataSource = Nothing
                    End If
                Else
                    grdMonCTDT1.DataSource = Nothing
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Side 2 mirror. It resolves mID_dt2 and always passes the pair to the mapping list in the
    ''' order (mID_dt1, mID_dt2).
    ''' </summary>
    Private Sub cmbID_chuyen_nganh2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbID_chuyen_nganh2.SelectedIndexChanged, cmbSoCTDT2.SelectedIndexChanged
        Try
            If Loader = True Then
                If cmbID_he2.SelectedIndex >= 0 And cmbID_khoa2.SelectedIndex >= 0 And cmbKhoa_hoc2.SelectedIndex >= 0 And cmbID_chuyen_nganh2.SelectedIndex >= 0 And cmbSoCTDT2.SelectedIndex >= 0 Then
                    Dim rowFilter As String = "1=1"
                    rowFilter &= " AND ID_he=" & cmbID_he2.SelectedValue.ToString
                    rowFilter &= " AND ID_khoa=" & cmbID_khoa2.SelectedValue.ToString
                    rowFilter &= " AND Khoa_hoc=" & cmbKhoa_hoc2.SelectedValue.ToString
                    rowFilter &= " AND ID_chuyen_nganh=" & cmbID_chuyen_nganh2.SelectedValue.ToString
                    rowFilter &= " AND So=" & cmbSoCTDT2.Text
                    dvCTDT.RowFilter = rowFilter
                    If dvCTDT.Count > 0 Then
                        mID_dt2 = dvCTDT(0)("ID_dt")
                        clsCTDT.Load_CTDTChiTiet(mID_dt2)
                        grdMonCTDT2.DataSource = clsCTDT.DanhSachChuongTrinhDaoTaoChiTiet(mID_dt2).DefaultView
                    Else
                        mID_dt2 = 0
                        grdMonCTDT2.DataSource = Nothing
                    End If
                    If mID_dt1 > 0 And mID_dt2 > 0 Then
                        grdMonAnhXa.DataSource = clsCTDT.Load_ChuongTrinhDaoTaoMonAnhXa_List(mID_dt1, mID_dt2).DefaultView
                    Else
                        grdMonAnhXa.DataSource = Nothing
                    End If
                Else
                    grdMonCTDT2.DataSource = Nothing
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Exit Sub
        End Try

    End Sub
    ''' <summary>
    ''' Re-filters the side 1 grid on each keystroke.
    ''' </summary>
    Private Sub txtTen_mon1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTen_mon1.TextChanged
        FillterMonHoc1()
    End Sub
    Private Sub txtTen_mon2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTen_mon2.TextChanged
        FillterMonHoc2()
    End Sub
    ''' <summary>
    ''' Reads ID_mon from each bound DataView at the grid's current row index, so it uses the row as
    ''' filtered and sorted in the view. Mappings within one ID_dt, or between identical ID_mon
    ''' values, are refused with a message.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Try
            Dim dv1, dv2 As DataView
            Dim iID_mon1, iID_mon2 As Integer
            dv1 = grdMonCTDT1.DataSource
            dv2 = grdMonCTDT2.DataSource
            ' If either grid is unbound, the click does nothing and shows no message.
            If Not grdMonCTDT1.DataSource Is Nothing And Not grdMonCTDT2.DataSource Is Nothing Then
                If grdMonCTDT1.CurrentRow.Index >= 0 And grdMonCTDT2.CurrentRow.Index >= 0 Then
                    iID_mon1 = dv1(grdMonCTDT1.CurrentRow.Index)("ID_mon")
                    iID_mon2 = dv2(grdMonCTDT2.CurrentRow.Index)("ID_mon")
                    If mID_dt1 <> mID_dt2 Then
                        If iID_mon1 <> iID_mon2 Then
                            ' Deleting the same four-value mapping before inserting it means
                            ' repeated clicks leave a single entry rather than duplicates.
                            clsCTDT.Delete_ChuongTrinhDaoTaoMonAnhXa(mID_dt1, iID_mon1, mID_dt2, iID_mon2)
                            clsCTDT.Insert_ChuongTrinhDaoTaoMonAnhXa(mID_dt1, iID_mon1, mID_dt2, iID_mon2)
                            grdMonAnhXa.DataSource = clsCTDT.Load_ChuongTrinhDaoTaoMonAnhXa_List(mID_dt1, mID_dt2).DefaultView
                            Thongbao("Đã thêm thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        Else
                            Thongbao("Không thể thiết lập 2 học phần giống nhau !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                        End If
                    Else
                        Thongbao("Không thể thiết lập 2 chương trình đào tạo giống nhau !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    End If
                Else
                    Thongbao("Bạn phải chọn môn học để thêm !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Takes ID_mon1 and ID_mon2 from the selected mapping row. The two program IDs come from the
    ''' mID_dt1 and mID_dt2 fields, not from that row. The grid is reloaded afterwards.
    ''' </summary>
    Private Sub btnDel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDel.Click
        Try
            Dim dv As DataView
            dv = grdMonAnhXa.DataSource
            If Not grdMonAnhXa.DataSource Is Nothing Then
                If grdMonAnhXa.CurrentRow.Index >= 0 Then
                    Dim iID_mon1, iID_mon2 As Integer
                    iID_mon1 = dv(grdMonAnhXa.CurrentRow.Index)("ID_mon1")
                    iID_mon2 = dv(grdMonAnhXa.CurrentRow.Index)("ID_mon2")
                    clsCTDT.Delete_ChuongTrinhDaoTaoMonAnhXa(mID_dt1, iID_mon1, mID_dt2, iID_mon2)
                    grdMonAnhXa.DataSource = clsCTDT.Load_ChuongTrinhDaoTaoMonAnhXa_List(mID_dt1, mID_dt2).DefaultView
                    Thongbao("Đã xóa thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Else
                    Thongbao("Bạn phải chọn môn học để xóa !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Closes the form without any further checks.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
#End Region
End Class

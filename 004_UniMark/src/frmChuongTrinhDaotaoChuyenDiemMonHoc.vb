' A dialog that moves subject marks from an old subject to a new one, for the classes ticked in a
' grid, within one training program. The ShowDialog overload stores the filter IDs and the shared
' business object. Load then reads them to fill the class grid and the two subject combos. The
' update button reads the grid's DataView and the two combo selections, builds a comma-separated
' class ID list, and calls the business object's check and then its update.
Imports Entity = GarviLin.Entity
Imports BLL = GarviLin.BLL
Public Class frmChuongTrinhDaotaoChuyenDiemMonHoc

  ''' <summary>
  ''' Filter and program keys used by Load; they are set only by the ShowDialog overload.
  ''' </summary>
  Private mID_he As Integer
  Private mID_khoa As Integer
  Private mKhoa_hoc As Integer
  Private mID_chuyen_nganh As Integer
  Private mID_dt As Integer

  ''' <summary>
  ''' Business object supplied by the caller; Tim_idx on it finds the program whose classes and
  ''' subjects are shown.
  ''' </summary>
  Dim mclsCTDT As BLL.Business.ChuongTrinhDaoTao_BLL

  ''' <summary>
  ''' Callers must open the form through this overload, because Load reads the fields set here; the
  ''' base ShowDialog call blocks until the form closes.
  ''' </summary>
  Public Overloads Sub ShowDialog(ByVal clsCTDT As BLL.Business.ChuongTrinhDaoTao_BLL, _
                                ByVal ID_he As Integer, _
                                ByVal ID_khoa As Integer, _
                                ByVal Khoa_hoc As Integer, _
                                ByVal ID_chuyen_nganh As Integer, _
                                ByVal ID_dt As Integer)
    mID_he = ID_he
    mID_khoa = ID_khoa
    mKhoa_hoc = Khoa_hoc
    mID_chuyen_nganh = ID_chuyen_nganh
    mID_dt = ID_dt
    mclsCTDT = clsCTDT
    Me.ShowDialog()
  End Sub
  ''' <summary>
  ''' Builds two separate tables with identical rows, so each combo is bound to its own data source
  ''' rather than sharing one. For example, a subject with Ten_mon "X" and Ky_hieu "Y" appears as "X
  ''' (Y)".
  ''' </summary>
  Private Sub Load_MonHoc()

    Dim tblMonCu As DataTable = New DataTable
    Dim tblMonMoi As DataTable = New DataTable

    tblMonCu.Columns.Add("ID_mon")
    tblMonCu.Columns.Add("Ten_mon")
    tblMonMoi.Columns.Add("ID_mon")
    tblMonMoi.Columns.Add("Ten_mon")

    Dim Idx As Integer = -1
    Idx = mclsCTDT.Tim_idx(mID_dt)
    ' If the program is not found, both combos are filled from empty tables.
    If Idx >= 0 Then

      For i As Integer = 0 To mclsCTDT.ChuongTrinhDaoTao(Idx).ChuongTrinhDaoTaoChiTiet.Count - 1

        Dim Row As DataRow

        Row = tblMonCu.NewRow
        Row("ID_mon") = mclsCTDT.ChuongTrinhDaoTao(Idx).ChuongTrinhDaoTaoChiTiet.ChuongTrinhDaoTaoChiTiet(i).ID_mon
        Row("Ten_mon") = mclsCTDT.ChuongTrinhDaoTao(Idx).ChuongTrinhDaoTaoChiTiet.ChuongTrinhDaoTaoChiTiet(i).Ten_mon + " (" + mclsCTDT.ChuongTrinhDaoTao(Idx).ChuongTrinhDaoTaoChiTiet.ChuongTrinhDaoTaoChiTiet(i).Ky_hieu + ")"
        tblMonCu.Rows.Add(Row)
        Dim Row1 As DataRow
        Row1 = tblMonMoi.NewRow
        Row1("ID_mon") = mclsCTDT.ChuongTrinhDaoTao(Idx).ChuongTrinhDaoTaoChiTiet.ChuongTrinhDaoTaoChiTiet(i).ID_mon
        Row1("Ten_mon") = mclsCTDT.ChuongTrinhDaoTao(Idx).ChuongTrinhDaoTaoChiTiet.ChuongTrinhDaoTaoChiTiet(i).Ten_mon + " (" + mclsCTDT.ChuongTrinhDaoTao(Idx).ChuongTrinhDaoTaoChiTiet.ChuongTrinhDaoTaoChiTiet(i).Ky_hieu + ")"
        tblMonMoi.Rows.Add(Row1)

      Next

    End If

    ' The sort is applied to each table's DefaultView, not to the stored rows.
    tblMonCu.DefaultView.Sort = "Ten_mon"
    tblMonMoi.DefaultView.Sort = "Ten_mon"

    Call FillCombo(cmbID_mon_cu, tblMonCu)
    Call FillCombo(cmbID_mon_moi, tblMonMoi)

  End Sub
  Private Sub frmChuongTrinhDaotaoChuyenDiemMonHoc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Try

      ' The returned table must include a Chon column, because the loop below writes to it.
      Dim clsLop As New BLL.Business.Lop_BLL(gobjUser.dsID_lop_sql)
      Dim tblLop As DataTable = New DataTable
      tblLop = clsLop.Danh_sach_lop(mID_he, mID_khoa, mKhoa_hoc, mID_chuyen_nganh)
      Dim Idx As Integer = -1
      Idx = mclsCTDT.Tim_idx(mID_dt)
      If Idx >= 0 Then

        ' Nested scan pre-ticks each class already linked to the program, costing links × classes
        ' comparisons.
        For a As Integer = 0 To mclsCTDT.ChuongTrinhDaoTao(Idx).ChuongTrinhDaoTaoLop.Count - 1
          For i As Integer = 0 To tblLop.Rows.Count - 1
            If mclsCTDT.ChuongTrinhDaoTao(Idx).ChuongTrinhDaoTaoLop.ChuongTrinhDaoTaoLop(a).ID_lop = tblLop.Rows(i).Item("ID_lop") Then
              tblLop.Rows(i).Item("Chon") = True
            End If
          Next
        Next

      End If

      SetUpDataGridView(grdViewLop)

      ' btnUpdateMon_Click and chkAll1_CheckedChanged cast DataSource back to DataView, so the
      ' grid must stay bound to a view.
      grdViewLop.DataSource = tblLop.DefaultView

      Call Load_MonHoc()
    Catch ex As Exception
      Call Thongbao(ex.Message)
    End Try

  End Sub

  ''' <summary>
  ''' Fills the whole form with a vertical (90°) gradient from gBgColor1 to gBgColor2, then disposes
  ''' the brush.
  ''' </summary>
  Private Sub frmChuongTrinhDaotaoChuyenDiemMonHoc_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
    'Tạo Rectangle trên form
    Dim myRec As New Rectangle(0, 0, Me.Width, Me.Height)
    'Tạo brush thể hiện màu sắc của form
    Dim myBrush As Drawing.Drawing2D.LinearGradientBrush
    myBrush = New Drawing.Drawing2D.LinearGradientBrush(myRec, gBgColor1, gBgColor2, 90)
    e.Graphics.FillRectangle(myBrush, 0, 0, Me.Width, Me.Height)
    myBrush.Dispose()
  End Sub

  Private Sub btnUpdateMon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdateMon.Click
    Try
      ' The SelectedValue comparisons are late-bound on Object, and And evaluates both sides.
      If cmbID_mon_cu.SelectedValue > 0 And cmbID_mon_moi.SelectedValue > 0 Then
        If cmbID_mon_cu.SelectedValue <> cmbID_mon_moi.SelectedValue Then
          ' Ticked classes with ID_lop 3 and 7 build "3,7,", which the trailing-comma trim turns
          ' into "3,7".
          Dim MaDSLop As String = ""
          Dim tbl As DataView = CType(grdViewLop.DataSource, DataView)
          For i As Integer = 0 To tbl.Count - 1
            If CBool(tbl(i)("Chon")) = True Then
              MaDSLop = MaDSLop + tbl(i)("ID_lop").ToString + ","
            End If
          Next
          If MaDSLop <> "" Then
            ' Removes the final comma; this is reached only when at least one class was ticked.
            MaDSLop = Mid(MaDSLop, 1, Len(MaDSLop) - 1)
            ' Continues only when the check on the new subject and class list returns 0; otherwise
            ' it reports that the new subject already has marks.
            If mclsCTDT.CheckExist_ChuongTrinhDaoTao_ThayThe_Mon_Diem(cmbID_mon_moi.SelectedValue, MaDSLop) = 0 Then
              If Thongbao("Chắc chắn bạn thay thế giữ hai môn học này không?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Thông báo") = MsgBoxResult.Yes Then
                ' Runs only after the user answers Yes to the confirmation prompt.
                mclsCTDT.Update_ChuongTrinhDaoTao_ThayThe_Mon_Diem(cmbID_mon_cu.SelectedValue, cmbID_mon_moi.SelectedValue, MaDSLop)
                Call Thongbao("Đã cập nhật thành công thay thế điểm giữa hai môn", MsgBoxStyle.Information, "Thông báo")
              End If
            Else
              Call Thongbao("Môn học mới đã có điểm, bạn phải xóa hết điểm của môn học mới trước", MsgBoxStyle.Information, "Thông báo")
            End If
          Else
            Call Thongbao("Bạn phải chọn lớp để cập nhật ", MsgBoxStyle.Information, "Thông báo")
          End If

        Else
          Call Thongbao("Bạn phải chọn môn học cũ khác với môn học mới thay thế !", MsgBoxStyle.Information, "Thông báo")
        End If
      Else
        Call Thongbao("Bạn phải chọn môn học cũ và môn học mới !", MsgBoxStyle.Information, "Thông báo")
      End If
    Catch ex As Exception
      Call Thongbao(ex.Message)
    End Try
  End Sub

  Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
    Me.Close()
  End Sub

  Private Sub chkAll1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAll1.CheckedChanged
    ' Sets Chon on every row of the current view to match the check box state.
    Dim tbl As DataView = CType(grdViewLop.DataSource, DataView)
    If tbl IsNot Nothing Then
      For i As Integer = 0 To tbl.Count - 1
        tbl(i)("Chon") = chkAll1.Checked
      Next
    End If
  End Sub
End Class

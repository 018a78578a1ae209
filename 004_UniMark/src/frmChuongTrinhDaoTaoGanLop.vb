' Lets the user tick which classes, from the list matching a system, faculty, intake and
' specialisation, use one curriculum, then writes that choice back through the curriculum business
' object. Callers must open it through the ShowDialog overload so the filter values and business
' object are stored before Load reads them. Load fills a grid with the class list, pre-ticking
' classes already on this curriculum. Save and the grade-update button both walk that same bound
' DataView.
Imports GarviLin.BLL
Imports System.Drawing.Drawing2D
Imports GarviLin.Entity
Imports GarviLin.BLL.Business

Public Class frmChuongTrinhDaoTaoGanLop
    ''' <summary>
    ''' Filled by the ShowDialog overload; Load, save and update all read them, so they stay zero if
    ''' the form is opened another way.
    ''' </summary>
    Dim mID_he, mID_khoa, mKhoa_hoc, mID_chuyen_nganh As Integer
    Dim mID_dt As Integer
    Dim mclsCTDT As ChuongTrinhDaoTao_BLL

    ''' <summary>
    ''' Values are stored before the base ShowDialog call because Load runs inside it and queries
    ''' with them.
    ''' </summary>
    Public Overloads Sub ShowDialog(ByVal clsCTDT As ChuongTrinhDaoTao_BLL, ByVal ID_he As Integer, ByVal ID_khoa As Integer, ByVal Khoa_hoc As Integer, ByVal ID_chuyen_nganh As Integer, ByVal ID_dt As Integer)
        mID_he = ID_he
        mID_khoa = ID_khoa
        mKhoa_hoc = Khoa_hoc
        mID_chuyen_nganh = ID_chuyen_nganh
        mID_dt = ID_dt
        mclsCTDT = clsCTDT
        Me.ShowDialog()
    End Sub

    Private Sub frmChuongTrinhDaoTaoChonMon_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim clsLop As New Lop_BLL(gobjUser.dsID_lop_sql)
            Dim dtb As New DataTable
            dtb = clsLop.Danh_sach_lop(mID_he, mID_khoa, mKhoa_hoc, mID_chuyen_nganh)
            For i As Integer = 0 To dtb.Rows.Count - 1
                ' A class counts as already assigned when its ID_dt equals this curriculum; e.g.
                ' with mID_dt 5, a row whose ID_dt is 5 starts ticked.
                If mID_dt = dtb.Rows(i).Item("ID_dt") Then
                    dtb.Rows(i).Item("Chon") = True
                End If
            Next
            SetUpDataGridView(grdViewLop)
            grdViewLop.DataSource = dtb.DefaultView
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub frmChuongTrinhDaoTaoGanLop_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim rectBg As New Rectangle(0, 0, Width, Height)
        ' The gradient runs at 90 degrees from gBgColor1 to gBgColor2 over the whole form, and the
        ' brush is disposed once filled.
        Dim bg As Brush = New LinearGradientBrush(rectBg, gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(bg, 0, 0, Width, Height)
        bg.Dispose()
    End Sub

    Private Sub chkAll1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAll1.CheckedChanged
        Dim dtv As DataView = grdViewLop.DataSource
        ' The grid has no DataView until Load binds one, so tick-all does nothing before that.
        If Not dtv Is Nothing Then
            For i As Integer = 0 To dtv.Count - 1
                dtv(i)("Chon") = chkAll1.Checked
            Next
        End If

    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            ' Commits a checkbox still being edited so the loop reads its latest value.
            grdViewLop.EndEdit()
            Dim dtv As DataView = grdViewLop.DataSource
            For i As Integer = 0 To dtv.Count - 1
                ' Ticked rows take this curriculum; an unticked row that had it is left with none.
                If dtv(i)("Chon") Then
                    mclsCTDT.Update_ChuongTrinhDaoTao_Lop(dtv(i)("ID_lop"), mID_dt)
                ElseIf dtv(i)("ID_dt") = mID_dt Then
                    mclsCTDT.Update_ChuongTrinhDaoTao_Lop(dtv(i)("ID_lop"), 0)
                End If
            Next
            Thongbao("Đã cập nhật thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub btnUpdateCTDT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdateCTDT.Click
        Try
            Dim dtv As DataView = grdViewLop.DataSource
            Dim idx As Integer = mclsCTDT.Tim_idx(mID_dt)
            For i As Integer = 0 To dtv.Count - 1
                ' Only ticked classes get the curriculum written to their grade records; unticked
                ' classes are left as they are.
                If dtv(i)("Chon") Then
                    mclsCTDT.Update_ChuongTrinhDaoTao_Diem(dtv(i)("ID_lop"), mID_dt)
                End If
            Next
            Thongbao("Cập nhật chương trình đào tạo ở bảng điểm thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class

' Shows a student's score rows in two master grids: grdViewDiem, filled by Load_BangDiemToanKhoa,
' and grdViewDiemXoa, filled by BangDiemSinhVienXoa. Each master grid has two child grids that
' show the details for its selected row. Entering or picking a student code resolves ID_sv, ID_dt
' and ID_he into form fields, and the load methods and both buttons use these fields. LoadBangDiem
' replaces the shared clsDiem, so it must run before the other loaders. The two buttons pass each
' row ticked in the "Chon" column of their master grid to clsDiem, one row at a time, then reload
' both master grids.
Imports GarviLin.MarkCore.Business
Imports GarviLin.Entity
Imports GarviLin.Entity.Entity
Imports GarviLin.[Shared]
Imports GarviLin.BLL.Business
Public Class frmHuyKetQuaDiem
    ''' <summary>
    ''' Starts from the parameterless constructor. LoadBangDiem replaces it with an instance built
    ''' from the three ids, and every other loader and both buttons use whichever instance is
    ''' current.
    ''' </summary>
    Dim clsDiem As New DiemSinhVien
    ''' <summary>
    ''' ID_he, ID_sv and ID_dt are set only by txtMa_sv_TextChanged and stay 0 until a student code
    ''' resolves.
    ''' </summary>
    Dim ID_he As Integer
    Dim ID_sv As Integer
    Dim ID_dt As Integer

#Region "Private Methods"
    ''' <summary>
    ''' Binds a DataView directly. The grdViewDiem handlers and btnHuyDiem_Click cast DataSource
    ''' back to DataView, so the bound type must stay a DataView.
    ''' </summary>
    Public Sub LoadBangDiem(ByVal ID_he As Integer, ByVal ID_sv As Integer, ByVal ID_dt As Integer)
        Dim tbBangDiem As DataView

        clsDiem = New DiemSinhVien(ID_he, ID_sv, ID_dt)
        tbBangDiem = clsDiem.Load_BangDiemToanKhoa()
        grdViewDiem.DataSource = tbBangDiem

    End Sub

    ''' <summary>
    ''' Binds DefaultView rather than the DataTable, so the grdViewDiemXoa handlers can cast
    ''' DataSource to DataView.
    ''' </summary>
    Public Sub LoadBangDiemXoa(ByVal ID_sv As Integer, ByVal ID_dt As Integer)
        Dim tbBangDiemXoa As DataTable

        tbBangDiemXoa = clsDiem.BangDiemSinhVienXoa(ID_sv, ID_dt)
        grdViewDiemXoa.DataSource = tbBangDiemXoa.DefaultView

    End Sub

    ''' <summary>
    ''' Takes the ID_diem of the selected master row; the other three detail loaders follow the same
    ''' pattern.
    ''' </summary>
    Public Sub LoadBangDiemThanhPhan(ByVal ID_diem As Integer)
        Dim tbBangDiemTP As DataTable

        tbBangDiemTP = clsDiem.BangDiemThanhPhan(ID_diem)
        grdViewDiemTP.DataSource = tbBangDiemTP.DefaultView

    End Sub

    Public Sub LoadBangDiemThanhPhanXoa(ByVal ID_diem As Integer)
        Dim tbBangDiemTP As DataTable

        tbBangDiemTP = clsDiem.BangDiemThanhPhanXoa(ID_diem)
        grdViewDiemTPXoa.DataSource = tbBangDiemTP.DefaultView

    End Sub

    Public Sub LoadBangDiemThi(ByVal ID_diem As Integer)
        Dim tbBangDiemThi As DataTable

        tbBangDiemThi = clsDiem.BangDiemThi(ID_diem)
        grdViewDiemThi.DataSource = tbBangDiemThi.DefaultView

    End Sub

    Public Sub LoadBangDiemThiXoa(ByVal ID_diem As Integer)
        Dim tbBangDiemThi As DataTable

        tbBangDiemThi = clsDiem.BangDiemThiXoa(ID_diem)
        grdViewDiemThiXoa.DataSource = tbBangDiemThi.DefaultView

    End Sub

#End Region

    ''' <summary>
    ''' Applies the shared SetUpDataGridView setup to all six grids before any data is bound.
    ''' </summary>
    Private Sub frmHuyKetQuaDiem_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetUpDataGridView(grdViewDiem)
        SetUpDataGridView(grdViewDiemTP)
        SetUpDataGridView(grdViewDiemThi)
        SetUpDataGridView(grdViewDiemXoa)
        SetUpDataGridView(grdViewDiemTPXoa)
        SetUpDataGridView(grdViewDiemThiXoa)

    End Sub

    Private Sub frmHuyKetQuaDiem_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim b As Brush
        Dim rect As Rectangle = New Drawing.Rectangle(0, 0, Me.Width, Me.Height)
        ' The 90-degree angle makes the gradient run vertically, from gBgColor1 to gBgColor2,
        ' across the whole client area.
        b = New System.Drawing.Drawing2D.LinearGradientBrush(rect, gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(b, 0, 0, Me.Width, Me.Height)
        b.Dispose()
    End Sub

    ''' <summary>
    ''' Runs on Enter and on every text change, so each keystroke repeats the lookup and the reload.
    ''' Any exception is shown as a message, and fields assigned before the failure keep their new
    ''' values.
    ''' </summary>
    Private Sub txtMa_sv_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMa_sv.Enter, txtMa_sv.TextChanged
        Try
            If txtMa_sv.Text <> "" Then
                Dim clsHoSo As New HoSo_BLL
                Dim clsSinhVien As ThongTinSinhVien_BLL
                ID_sv = clsHoSo.GetID_SV(txtMa_sv.Text)
                clsSinhVien = New ThongTinSinhVien_BLL(ID_sv, False)
                With clsSinhVien.ThongTinSinhVien
                    ID_dt = .ID_dt
                    ID_he = .ID_he
                End With
                ' LoadBangDiem must come first because it rebuilds clsDiem, which LoadBangDiemXoa
                ' then uses.
                Call LoadBangDiem(ID_he, ID_sv, ID_dt)
                Call LoadBangDiemXoa(ID_sv, ID_dt)
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

#Region "CLICK EVENT"

    Private Sub cmdTimSV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTimSV.Click
        Try
            Dim frmSearch As New frmSearchSinhVien
            frmSearch.ShowDialog()
            ' A Tag of 1 marks a successful pick. Setting txtMa_sv.Text then raises TextChanged,
            ' which loads the grids.
            If frmSearch.Tag = 1 Then
                txtMa_sv.Text = frmSearch.objSinhVien.Ma_sv
                Dim ID_sv As Integer = frmSearch.objSinhVien.ID_sv
            Else
                Thongbao("Không tìm thấy sinh viên này, nhập lại mã khác", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Handles DataSourceChanged as well as Click and SelectionChanged, so the child grids refresh
    ''' right after every rebind. The current row index is used as the index into the bound
    ''' DataView.
    ''' </summary>
    Private Sub grdViewDiem_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdViewDiem.DataSourceChanged, grdViewDiem.Click, grdViewDiem.SelectionChanged
        Try
            Dim ID_diem As Integer
            Dim dv As DataView
            If grdViewDiem.CurrentRow IsNot Nothing Then
                dv = grdViewDiem.DataSource
                ID_diem = dv.Item(grdViewDiem.CurrentRow.Index).Item("ID_diem")
                Call LoadBangDiemThanhPhan(ID_diem)
                Call LoadBangDiemThi(ID_diem)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors the grdViewDiem handler for the Xoa grids, filling the two child grids that end in
    ''' Xoa.
    ''' </summary>
    Private Sub grdViewDiemXoa_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdViewDiemXoa.DataSourceChanged, grdViewDiemXoa.Click, grdViewDiemXoa.SelectionChanged
        Try
            Dim ID_diem As Integer
            Dim dv As DataView
            If grdViewDiemXoa.CurrentRow IsNot Nothing Then
                dv = grdViewDiemXoa.DataSource
                ID_diem = dv.Item(grdViewDiemXoa.CurrentRow.Index).Item("ID_diem")
                Call LoadBangDiemThanhPhanXoa(ID_diem)
                Call LoadBangDiemThiXoa(ID_diem)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Visits every row of the bound view and calls Diem_CaiThien_Xoa for each ticked one. An
    ''' exception stops the loop, and calls already made are not undone.
    ''' </summary>
    Private Sub btnHuyDiem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHuyDiem.Click
        Try
            Dim ID_diem As Integer
            Dim tbBangDiem As DataView

            'lay bang diem trong grid
            tbBangDiem = grdViewDiem.DataSource

            'cap nhat lai diem cai thien
            For i As Integer = 0 To tbBangDiem.Count - 1
                ' The "Chon" value is converted to Boolean implicitly. For example, with rows
                ' ticked as True, False, True, only the first and third are passed.
                If tbBangDiem.Item(i).Item("Chon") Then
                    ID_diem = tbBangDiem.Item(i).Item("ID_diem")
                    clsDiem.Diem_CaiThien_Xoa(ID_diem)
                End If
            Next
            'load bang diem cai thien
            LoadBangDiem(ID_he, ID_sv, ID_dt)

            ' Both master grids reload so that each one reflects the calls just made.
            LoadBangDiemXoa(ID_sv, ID_dt)

            Thongbao("Đã xóa điểm để cải thiện thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Mirror of btnHuyDiem_Click on grdViewDiemXoa, calling Diem_CaiThien_KhoiPhuc for each ticked
    ''' row, then reloading both master grids.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Try
            Dim ID_diem As Integer
            Dim tbBangDiem As DataView

            'lay bang diem trong grid
            tbBangDiem = grdViewDiemXoa.DataSource

            'cap nhat lai diem cai thien
            For i As Integer = 0 To tbBangDiem.Count - 1
                If tbBangDiem.Item(i).Item("Chon") Then
                    ID_diem = tbBangDiem.Item(i).Item("ID_diem")
                    clsDiem.Diem_CaiThien_KhoiPhuc(ID_diem)
                End If
            Next
            'load bang diem cai thien
            LoadBangDiem(ID_he, ID_sv, ID_dt)

            LoadBangDiemXoa(ID_sv, ID_dt)

            Thongbao("Đã khôi phục điểm thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

#End Region

End Class

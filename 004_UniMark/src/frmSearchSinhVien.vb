Imports GarviLin.BLL.Business
Imports GarviLin.Entity.Entity
''' <summary>
''' Finds a student by code or name; picking a row (double click or Chọn) gives Tag 1 and the
''' student in objSinhVien.
''' </summary>
Public Class frmSearchSinhVien
    Inherits Form
    ''' <summary>
    ''' This stays Nothing until a row is picked. Only ID_sv, ID_lop and Ma_sv are filled in.
    ''' </summary>
    Public objSinhVien As DanhSachSinhVien

    Friend WithEvents txtTu_khoa As New TextBox
    Friend WithEvents cmdSearch As New Button
    Friend WithEvents grdViewSinhVien As New DataGridView
    Friend WithEvents cmdChon As New Button
    Friend WithEvents cmdClose As New Button

    Public Sub New()
        Me.Text = "Tìm sinh viên"
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(600, 420)
        ' Tag stays 0 unless a student is picked; the caller reads it after the dialog closes.
        Me.Tag = 0
        txtTu_khoa.Name = "txtTu_khoa" : txtTu_khoa.SetBounds(8, 8, 470, 21)
        cmdSearch.Name = "cmdSearch" : cmdSearch.Text = "Tìm" : cmdSearch.SetBounds(486, 6, 106, 25)
        grdViewSinhVien.Name = "grdViewSinhVien"
        grdViewSinhVien.SetBounds(8, 38, 584, 336)
        grdViewSinhVien.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        grdViewSinhVien.ReadOnly = True
        grdViewSinhVien.AllowUserToAddRows = False
        grdViewSinhVien.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        cmdChon.Name = "cmdChon" : cmdChon.Text = "Chọn" : cmdChon.SetBounds(420, 384, 80, 28)
        cmdClose.Name = "cmdClose" : cmdClose.Text = "Đóng" : cmdClose.SetBounds(510, 384, 80, 28)
        cmdChon.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        cmdClose.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        Me.Controls.AddRange(New Control() {txtTu_khoa, cmdSearch, grdViewSinhVien, cmdChon, cmdClose})
        ' Enter in the keyword box runs the search, and Esc closes the dialog.
        Me.AcceptButton = cmdSearch
        Me.CancelButton = cmdClose
    End Sub

    Private Sub cmdSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSearch.Click
        Try
            Dim cls As New HoSo_BLL
            ' The keyword is first tried as a student code. Only when that finds nothing is it
            ' tried again as a name, so "Nguyen" falls through to the name search.
            Dim dt As DataTable = cls.TimKiem_SinhVien(txtTu_khoa.Text, "", "", -1)
            If dt.Rows.Count = 0 Then dt = cls.TimKiem_SinhVien("", txtTu_khoa.Text, "", -1)
            ' Rebinding regenerates the columns and raises DataBindingComplete.
            grdViewSinhVien.DataSource = dt.DefaultView
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>The list's columns (made again at each binding) captioned in Vietnamese, its IDs hidden.</summary>
    Private Sub grdViewSinhVien_DataBindingComplete(ByVal sender As Object, ByVal e As DataGridViewBindingCompleteEventArgs) Handles grdViewSinhVien.DataBindingComplete
        For Each c As DataGridViewColumn In grdViewSinhVien.Columns
            ' Headers follow column position in the search result. Index 1 gets "Mã SV" and index
            ' 6 gets "Lớp"; indexes 0 and 5 get empty headers.
            c.HeaderText = Split("|Mã SV|Họ tên|Ngày sinh|Giới tính||Lớp|Khoa|Khoá học", "|")(c.Index)
            ' Columns whose names start with ID_ are hidden but stay in the bound table, where
            ' cmdChon reads ID_sv and ID_lop.
            c.Visible = Not c.Name.StartsWith("ID_")
        Next
    End Sub

    ''' <summary>
    ''' A double click anywhere on the grid picks the current row, just as Chọn does.
    ''' </summary>
    Private Sub cmdChon_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdChon.Click, grdViewSinhVien.DoubleClick
        If grdViewSinhVien.CurrentRow Is Nothing Then Exit Sub
        ' The grid's row index is the DataView's row index because the grid is bound to that view.
        Dim r As DataRowView = CType(grdViewSinhVien.DataSource, DataView)(grdViewSinhVien.CurrentRow.Index)
        objSinhVien = New DanhSachSinhVien
        objSinhVien.ID_sv = r("ID_sv")
        objSinhVien.ID_lop = r("ID_lop")
        objSinhVien.Ma_sv = r("Ma_sv").ToString
        ' Tag is set before Close so the caller sees 1 once ShowDialog returns.
        Me.Tag = 1
        Me.Close()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class

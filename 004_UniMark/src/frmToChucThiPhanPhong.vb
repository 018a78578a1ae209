Imports GarviLin.BLL.Business
Imports GarviLin.Entity.Entity
''' <summary>
''' Gives each room of an exam the real room it sits in: the exam's rooms are listed with a room
''' list to pick from; Ghi writes the room picked and its name.
''' </summary>
Public Class frmToChucThiPhanPhong
    Inherits Form
    Public mHoc_ky As Integer
    Public mNam_hoc As String = ""
    ''' <summary>
    ''' Holds the business object that ShowDialog receives; cmdSave writes through it, so Ghi only
    ''' works once ShowDialog(ID_thi, clsTCThi) has run.
    ''' </summary>
    Private mclsTCThi As TochucThi_BLL
    ''' <summary>
    ''' Filled by ShowDialog. It is both the combo column's list and the lookup cmdSave uses to find
    ''' the name of the picked room.
    ''' </summary>
    Private mdtPhong As DataTable

    Friend WithEvents grdViewPhongThi As New DataGridView
    Friend WithEvents cmdSave As New Button
    Friend WithEvents cmdClose As New Button

    Public Sub New()
        Me.Text = "Gán phòng thực tế"
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(520, 400)
        grdViewPhongThi.Name = "grdViewPhongThi"
        grdViewPhongThi.SetBounds(8, 8, 504, 344)
        grdViewPhongThi.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        ' Only the three declared columns are shown, but the other fields in the view, such as
        ' ID_phong_thi and the four ID_giam_thi fields, are still read in cmdSave.
        grdViewPhongThi.AutoGenerateColumns = False
        grdViewPhongThi.AllowUserToAddRows = False
        grdViewPhongThi.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "Ten_phong", .DataPropertyName = "Ten_phong", .HeaderText = My.Resources.Ten_phong, .ReadOnly = True, .Width = 150})
        grdViewPhongThi.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "So_sv", .DataPropertyName = "So_sv", .HeaderText = My.Resources.So_sv, .ReadOnly = True, .Width = 70})
        grdViewPhongThi.Columns.Add(New DataGridViewComboBoxColumn With {.Name = "ID_phong", .DataPropertyName = "ID_phong", .HeaderText = "Phòng thực tế", .Width = 200})
        cmdSave.Name = "cmdSave" : cmdSave.Text = "Ghi" : cmdSave.SetBounds(340, 362, 80, 28)
        cmdClose.Name = "cmdClose" : cmdClose.Text = "Đóng" : cmdClose.SetBounds(430, 362, 80, 28)
        cmdSave.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        cmdClose.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        Me.Controls.AddRange(New Control() {grdViewPhongThi, cmdSave, cmdClose})
        Me.CancelButton = cmdClose
    End Sub

    ''' <summary>
    ''' Call this overload rather than the base ShowDialog, because it sets the business object and
    ''' both data sources before the window opens modally.
    ''' </summary>
    Public Overloads Sub ShowDialog(ByVal ID_thi As Integer, ByVal clsTCThi As TochucThi_BLL)
        mclsTCThi = clsTCThi
        mdtPhong = New DanhMuc_BLL().DanhMuc_Load("svPhongHoc", "ID_phong", "Ten_phong")
        ' A blank entry with ID 0 goes first in the list, so a row can show no real room and the
        ' user can clear a choice.
        Dim r As DataRow = mdtPhong.NewRow
        r("ID_phong") = 0 : r("Ten_phong") = ""
        mdtPhong.Rows.InsertAt(r, 0)
        With CType(grdViewPhongThi.Columns("ID_phong"), DataGridViewComboBoxColumn)
            .DataSource = mdtPhong
            .ValueMember = "ID_phong"
            .DisplayMember = "Ten_phong"
        End With
        grdViewPhongThi.DataSource = mclsTCThi.DanhSachPhongThi(ID_thi).DefaultView
        MyBase.ShowDialog()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSave.Click
        Try
            ' Commits a combo choice still being edited, so that its row reads as Modified below.
            grdViewPhongThi.EndEdit()
            Dim dv As DataView = grdViewPhongThi.DataSource
            For i As Integer = 0 To dv.Count - 1
                ' Only rows whose values changed are written.
                If dv(i).Row.RowState <> DataRowState.Modified Then Continue For
                Dim o As New ToChucThiPhong
                o.ID_phong_thi = dv(i)("ID_phong_thi")
                o.ID_phong = dv(i)("ID_phong")
                Dim p() As DataRow = mdtPhong.Select("ID_phong = " & o.ID_phong.ToString)
                ' The name comes from the room list when a real room is picked and found.
                ' Otherwise the row keeps its own Ten_phong; for example, picking the blank entry
                ' (ID 0) keeps the existing name.
                o.Ten_phong = If(o.ID_phong > 0 AndAlso p.Length > 0, p(0)("Ten_phong").ToString, dv(i)("Ten_phong").ToString)
                o.So_sv = dv(i)("So_sv")
                ' The supervisor IDs are copied from the row as they stand, so the update receives
                ' the whole room record.
                o.ID_giam_thi1 = dv(i)("ID_giam_thi1") : o.ID_giam_thi2 = dv(i)("ID_giam_thi2")
                o.ID_giam_thi3 = dv(i)("ID_giam_thi3") : o.ID_giam_thi4 = dv(i)("ID_giam_thi4")
                mclsTCThi.Update_ToChucThiPhong(o, o.ID_phong_thi)
            Next
            ' If an update throws partway, earlier rows are already stored and the table is not
            ' accepted, so pressing Ghi again resends those rows too.
            dv.Table.AcceptChanges()
            Thongbao("Đã cập nhật thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Me.Close()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class

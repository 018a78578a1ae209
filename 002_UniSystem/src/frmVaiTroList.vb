' Lists roles in a grid and, through modal dialogs, lets the user add, edit or delete a role,
' assign permissions to it, or see its users. Load_grd binds the grid to the DefaultView of the
' table that ClsUsers.Load_VaiTro returns for gobjUser. The add, edit and delete handlers call
' Load_grd again afterwards. Every handler that needs a selected role takes the grid's CurrentRow
' index as a position in that view, and shows a message instead when the view is empty. A role
' that already has permissions is not deleted.
Imports System.Data.DataTable
Imports GarviLin.Entity
Imports GarviLin.BLL.Business

Public Class frmVaiTroList
    Dim clsVaiTro As New VaiTro_BLL
    ''' <summary>
    ''' Built once, when the form is created, from gID_ph and the current user's name. Load_grd uses
    ''' it for every reload.
    ''' </summary>
    Dim ClsUsers As New Users_BLL(gID_ph, gobjUser.UserName, False)

    Private Sub frmVaiTroList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetUpDataGridView(grdViewVaiTro)
        SetQuyenTruyCap(Nothing, cmdAdd, cmdEdit, cmdDelete)
        SetQuyenTruyCap(Nothing, cmdGan_quyen, Nothing, Nothing)
        Load_grd()
    End Sub
    Private Sub frmVaiTroList_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim rect As Rectangle = New Rectangle(0, 0, Width, Height)
        ' The 90-degree angle makes the gradient run vertically from gBgColor1 to gBgColor2. Using
        ' disposes the brush after each paint.
        Using objBrush As Brush = New Drawing2D.LinearGradientBrush(rect, gBgColor1, gBgColor2, 90.0F)
            e.Graphics.FillRectangle(objBrush, 0, 0, Width, Height)
        End Using
    End Sub
#Region "Toolbar Handling"
    Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Dim f As New frmVaiTro
        ' Tag is 0 here and 1 in cmdEdit_Click, where the selected row's values are also passed.
        f.Tag = 0
        ' DataSource is the DataView set by Load_grd, so .Table hands the dialog the same table
        ' the grid shows.
        f.dtVaitro = grdViewVaiTro.DataSource.Table
        f.ShowDialog()
        ' The grid reloads after the dialog closes, whatever the dialog returned.
        Load_grd()
    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
    Private Sub cmdEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Dim f As New frmVaiTro, idx_vaitro As Integer, id_vaitro As Integer, dt As System.Data.DataTable
        Dim ten As String, mota As String
        dt = grdViewVaiTro.DataSource.Table
        If dt.Rows.Count > 0 Then
            ' The grid row index is used directly as the row position in the bound DataView.
            idx_vaitro = grdViewVaiTro.CurrentRow.Index
            id_vaitro = grdViewVaiTro.DataSource(idx_vaitro)("ID_vai_tro")
            ten = grdViewVaiTro.DataSource(idx_vaitro)("Ten_Vai_Tro")
            mota = grdViewVaiTro.DataSource(idx_vaitro)("Mo_ta")
            f.Tag = 1
            f.dtVaitro = dt
            f.ID_Vai_tro = id_vaitro
            f.Ten_Vai_tro = ten
            f.Mo_ta = mota
            f.idx_vaitro = idx_vaitro
            f.ShowDialog()
            Load_grd()
        Else
            Thongbao("Không có dữ liệu để sửa", vbOKOnly, "Thông báo", ContentAlignment.MiddleCenter)
        End If
    End Sub
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Dim idx_vaitro As Integer
        Dim dv As DataView = CType(grdViewVaiTro.DataSource, DataView)
        Dim strDescription As String = ""
        If dv.Count > 0 Then
            idx_vaitro = grdViewVaiTro.CurrentRow.Index
            If Thongbao("Bạn có muốn xóa vai trò " + dv(idx_vaitro)("Ten_Vai_Tro") + " không?", vbOKCancel, "Thông báo", ContentAlignment.MiddleCenter) = MsgBoxResult.Ok Then
                ' Checked before anything is deleted. Exit Sub leaves the role, the user's role
                ' list and the grid unchanged.
                If clsVaiTro.CheckExist_htVaiTroQuyen(dv(idx_vaitro)("id_Vai_Tro")) = True Then
                    Thongbao("Vai trò " & dv(idx_vaitro)("Ten_Vai_Tro") & " đã được gán quyền rồi, nên ko xóa được ", vbOKOnly, "Thông báo", ContentAlignment.MiddleCenter)
                    Exit Sub
                End If
                clsVaiTro.Delete_UsersVaitro(gobjUser.UserID, dv(idx_vaitro)("ID_Vai_Tro"))
                ' Uses the same grid index as the view row to remove the entry from
                ' gobjUser.VaiTro.
                gobjUser.VaiTro.Remove(idx_vaitro)
                ' The view still holds the old table until Load_grd runs, so the deleted role's
                ' name can be read for the log.
                strDescription = "Xóa vai trò " & dv(idx_vaitro)("Ten_vai_tro").ToString
                SaveLog(LoaiSuKien.Xoa, strDescription)
                Thongbao("Đã xóa thành công !", vbOKOnly, "Thông báo", ContentAlignment.MiddleCenter)
                Load_grd()
            End If
        Else
            Thongbao("Không có dữ liệu để xóa", vbOKOnly, "Thông báo", ContentAlignment.MiddleCenter)
        End If
    End Sub
    Private Sub cmdGan_quyen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdGan_quyen.Click
        Dim frmVaiTroQuyen As New frmVaiTroGanQuyen
        Dim rIndex As Integer
        Dim dv As DataView = CType(grdViewVaiTro.DataSource, DataView)
        If dv.Count > 0 Then
            rIndex = grdViewVaiTro.CurrentRow.Index
            frmVaiTroQuyen.ID_Vai_tro = dv(rIndex)("ID_Vai_Tro")
            ' No reload follows, since this dialog only receives the role id.
            frmVaiTroQuyen.ShowDialog()
        Else
            Thongbao("Không có vai trò nào để gán", vbOKOnly, "Thông báo", ContentAlignment.MiddleCenter)
        End If
    End Sub

    Private Sub cmdNguoidung_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNguoidung.Click
        Dim rIndex As Integer
        Dim VaiTroNguoidung As New frmVaiTroNguoidung
        Dim dv As DataView = CType(grdViewVaiTro.DataSource, DataView)
        If dv.Count > 0 Then
            rIndex = grdViewVaiTro.CurrentRow.Index
            Dim Vaitroid As Integer = dv(rIndex)("ID_Vai_Tro")
            ' The role id is passed as the ShowDialog argument rather than set as a property.
            VaiTroNguoidung.ShowDialog(Vaitroid)
        Else
            Thongbao("Không có vai trò nào để xem người dùng", vbOKOnly, "Thông báo", ContentAlignment.MiddleCenter)
        End If
    End Sub
#End Region
    Sub Load_grd()
        ' Always binds a DataView, which the delete, assign and user handlers cast DataSource back
        ' to.
        grdViewVaiTro.DataSource = ClsUsers.Load_VaiTro(gobjUser).DefaultView
    End Sub
End Class

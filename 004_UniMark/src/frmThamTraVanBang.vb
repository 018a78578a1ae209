' Saves a date and three text values into one svDanhSachTotNghiep row, keyed by ID_sv, through
' DanhMuc_BLL, then closes; callers check Thoat to tell cancel from save.
Imports GarviLin.BLL.Business

Public Class frmThamTraVanBang

    ''' <summary>
    ''' The caller must set this before saving, because it selects the row to update.
    ''' </summary>
    Public ID_sv As Integer



    Private mThoat As Boolean

    Private LoaderCombobox As Boolean = False

    Public Property Thoat() As Boolean
        Get
            Return mThoat
        End Get
        Set(ByVal Value As Boolean)
            mThoat = Value
        End Set
    End Property

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Dim model As New DanhMuc_BLL
        ' An unchecked date picker stores an empty string instead of a date.
        model.DanhMuc_Update("svDanhSachTotNghiep", "ID_sv", ID_sv, "Ngay_tham_tra", If(dtpNgayQD.Checked, CStr(dtpNgayQD.Value), ""), "So_QD_tham_tra", txtSoQD.Text, "Noi_dung_tham_tra", txtNoi_dung.Text, "Ket_qua_tham_tra", txtKetQua.Text, "", "", "", "", "", "", "", "", "", "", "", "")
        Thongbao("Đã cập nhật thành công !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Me.Close()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ' Only this path sets Thoat to True.
        Thoat = True
        Me.Close()
    End Sub

    Private Sub frmGiaoVien_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


    End Sub

End Class

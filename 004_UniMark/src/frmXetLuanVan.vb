' Part of a partial Windows Forms class that declares the form's constructor, its disposal and the
' fields the rest of the class works with. These fields are checkboxes, textboxes and labels, two
' business objects, a flag, a saved grid-cell event and a menu item. The business objects and the
' menu item are created along with each form instance, while the control fields stay Nothing until
' something assigns them.
Imports garvilin.BLL
Imports garviLin.Entity
Imports garviLin.MarkCore
Imports garvilin.BLL.Business

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmXetLuanVan
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent is the only step here, so any further setup belongs after it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only when disposing is True, which is an explicit Dispose call;
        ' the Nothing check covers a form that never created a container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in every case, so the form's own resources are released even when
        ' there are no components.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods attach to these controls with Handles clauses, and the controls are
    ''' Nothing until assigned.
    ''' </summary>
    Friend WithEvents chkKhong_no_khac_thi_tot_nghiep As System.Windows.Forms.CheckBox
    Friend WithEvents chkKhong_no_giay_to_thi_tot_nghiep As System.Windows.Forms.CheckBox
    Friend WithEvents chkKhong_no_hoc_phi_thi_tot_nghiep As System.Windows.Forms.CheckBox
    Friend WithEvents chkKhong_no_khac_do_an_khoa_luan As System.Windows.Forms.CheckBox
    Friend WithEvents chkKhong_no_giay_to_do_an_khoa_luan As System.Windows.Forms.CheckBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents chkKhong_no_hoc_phi_do_an_khoa_luan As System.Windows.Forms.CheckBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtTong_so_tin_chi_duoc_no_chuyen_nganh_do_an_khoa_luan As System.Windows.Forms.TextBox
    Friend WithEvents txtTong_so_tin_chi_duoc_no_do_an_khoa_luan As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents chkTinh_theo_sosv_du_dieu_kien As System.Windows.Forms.CheckBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtTong_so_tin_chi_duoc_no_chuyen_nganh_thi_tot_nghiep As System.Windows.Forms.TextBox
    Friend WithEvents txtTong_so_tin_chi_duoc_no_thi_tot_nghiep As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtTBCHT4_thi_tot_nghiep As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtTBCHT10_thi_tot_nghiep As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents chkKhong_vuot_thoi_gian_hoc_thi_tot_nghiep As System.Windows.Forms.CheckBox
    Friend WithEvents chkKhong_tinh_NoHP_khong_tinhTBC_do_an_khoa_luan As System.Windows.Forms.CheckBox
    Friend WithEvents chkKhong_tinh_NoHP_khong_tinhTBC_thi_tot_nghiep As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Each form instance gets its own pair of business objects, created as the form is
    ''' constructed.
    ''' </summary>
    Dim clsDiemCore As New GarviLin.MarkCore.Business.DiemHocVu
    Dim clsXetKLTN As New XetDoAnKhoaLuanVaThiTotNghiep_BLL
    Dim Loader As Boolean = False

    Private mouseLocation As System.Windows.Forms.DataGridViewCellEventArgs

    ''' <summary>
    ''' The menu item is created with New at declaration, unlike the controls above, so it exists as
    ''' soon as the form does.
    ''' </summary>
    Private WithEvents toolStripItem1 As New System.Windows.Forms.ToolStripMenuItem

End Class

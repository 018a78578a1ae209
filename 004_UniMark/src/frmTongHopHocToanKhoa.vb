' Declares the controls and private state of a Windows Forms form, along with its constructor and
' disposal logic. The constructor's only work is calling InitializeComponent. The form owns two
' DataTables, three business-logic objects and two string fields, all of which live as long as the
' form instance. Dispose releases the components container, then hands off to the base Form.
Imports C1.C1Excel
Imports GarviLin.Entity
Imports GarviLin.BLL.Business
Imports GarviLin.MarkCore.Business
Imports GarviLin.UniLibrary.Language
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmTongHopHocToanKhoa
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets other parts of the class attach handlers to these controls with Handles
    ''' clauses. Reassigning a field rewires those handlers to the new instance.
    ''' </summary>
    Friend WithEvents chkHien_thi_ten_mon As System.Windows.Forms.CheckBox
    Friend WithEvents lblSo_hoc_phan As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkHien_thi_mon_cc As System.Windows.Forms.CheckBox
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents cmdPrintA3_TN As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkNo_thi_tot_nghiep As System.Windows.Forms.CheckBox
    Friend WithEvents chkNo_tot_nghiep As System.Windows.Forms.CheckBox
    Friend WithEvents cmdLocDiemTongHop As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdViewBangDiem As System.Windows.Forms.ToolStripButton
    Friend WithEvents chkMonKhongTinhTBCHT As System.Windows.Forms.CheckBox
    Friend WithEvents txtMa_ho_ten As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cmbOrder As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmdThongKeXepLoai As System.Windows.Forms.ToolStripButton
    Friend WithEvents chkHien_thi_hp_khong_tinh_TBC As System.Windows.Forms.CheckBox
    Friend WithEvents chkHien_thi_cac_lan_diem As System.Windows.Forms.CheckBox
    Friend WithEvents cmbHienThiSinhVien As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbNam_hoc_TN As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblLan_cap As System.Windows.Forms.Label
    Friend WithEvents cmbDot As System.Windows.Forms.ComboBox
    Friend WithEvents cmdPrintA3To As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmdPrintA3To1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrintA3To2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrintA3To3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrintA3To4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbThang_diem As System.Windows.Forms.ComboBox
    Friend WithEvents cmdPrintA3To5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdPrintA3To6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbSo_to As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' Both tables are created empty when the form is constructed, so code reading them before any
    ''' load sees zero rows instead of Nothing.
    ''' </summary>
    Private mdtDanhSachSinhVien As DataTable = New DataTable
    Private mdtMon_chung_chi As DataTable = New DataTable
    ''' <summary>
    ''' Each form instance gets its own business-logic objects. They are not shared between open
    ''' forms.
    ''' </summary>
    Private clsDSXetTN As New DanhSachTotNghiep_BLL
    Private clsXetKLTN As New XetDoAnKhoaLuanVaThiTotNghiep_BLL
    ''' <summary>
    ''' Initialised to an empty string rather than Nothing, so string methods called on it before
    ''' assignment do not throw.
    ''' </summary>
    Private Don_vi_su_dung As String = ""
    ''' <summary>
    ''' Has no initialiser, so it stays Nothing until some code assigns it.
    ''' </summary>
    Private dsID_lop As String
    Private clsDiemCore As New DiemTongHop

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The components container is disposed only on an explicit Dispose call. On the finalizer
        ' path (disposing False), managed objects are left alone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base Form dispose runs in both cases, so the window handle and base resources are
        ' always released.
        MyBase.Dispose(disposing)
    End Sub

End Class

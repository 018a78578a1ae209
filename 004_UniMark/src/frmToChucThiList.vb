' Holds the designer half of the frmToChucThiList form. It releases the designer's component
' container when the form is disposed, declares grid columns and a menu item with WithEvents, and
' keeps form-level state fields that start at zero, empty or Nothing. The constructor builds the
' controls before anything else can use them.
Imports GarviLin.Client.CommonClass
Imports GarviLin.BLL
Imports GarviLin.BLL.Business
Imports Newtonsoft.Json
Imports GarviLin.Catalogue.clsSearch
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmToChucThiList
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are only disposed on an explicit Dispose call. During finalization, when
        ' disposing is False, managed objects must not be touched.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Base disposal runs last, after the form's own components are released.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handler methods attach to these columns with Handles clauses.
    ''' </summary>
    Friend WithEvents Chuyen_nganh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Hoc_ky_thi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nam_hoc_thi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_phong As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ky_hieu_thi As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Ghi_chu_thi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdTongHopTheoGiamThi As System.Windows.Forms.ToolStripMenuItem

#Region "Variables"
    Dim mHoc_ky As Integer = 0
    Dim mNam_hoc As String = ""
    Dim mID_mon As Integer = 0
    Dim mID_thi As Integer = 0
    Dim mKy_hieu As String = ""
    Dim mTen_mon As String = ""
    Dim mID_khoa As Integer = 0
    Dim mTen_khoa As String = ""
    Dim mPhong_thi As String = ""
    Dim mNgay_thi As String = ""
    Dim mLan_thi As Integer = 0
    Dim mDot_thi As Integer = 0
    Dim mID_phong_thi As Integer = 0
    Dim mID_phong As Integer = 0
    Dim mSo_sv_phong As Integer = 0
    Dim Loader As Boolean = False
    ''' <summary>
    ''' One business-layer instance is created per form instance.
    ''' </summary>
    Dim clsTCThi As New GarviLin.BLL.Business.TochucThi_BLL
    ''' <summary>
    ''' This field stays Nothing until assigned, unlike the table below, so readers must check for
    ''' Nothing first.
    ''' </summary>
    Dim mdtDiemKyHieu As DataTable
    Dim mdtDanhSachSinhVien As New DataTable
    Private mNode As System.Windows.Forms.TreeNode
#End Region

    ''' <summary>
    ''' InitializeComponent must run first, because the WithEvents fields are Nothing until it
    ''' creates them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class

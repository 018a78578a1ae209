'1. In ban toan khoa
'2. In giay chung nhan tot nghiep
'3. Lap so vao van bang
Imports System.Data.SqlClient

Imports C1.Win.C1FlexGrid


Imports GarviLin.MarkCore.Business
Imports GarviLin.Machine.Business
Imports GarviLin.Entity
Imports GarviLin.Common.Library
Imports Janus.Windows.UI

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmXetTotNghiep
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the form's designer components as an IContainer; every field below is declared Friend
    ''' WithEvents, so any code in the same assembly can reach it and methods can subscribe to its
    ''' events with Handles clauses.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' This menu item and the other ToolStripMenuItem fields raise Click, which a Handles clause
    ''' can attach to.
    ''' </summary>
    Friend WithEvents cmdLockDiemAll As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A DataGridViewCheckBoxColumn shows a check box in each row, so a row can be ticked
    ''' independently of the text columns that follow.
    ''' </summary>
    Friend WithEvents Chon1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Ma_sv1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ho_ten1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_sinh1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Gioi_tinh1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Chuyen_nganh1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_lop1 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' TBCHT_Tot_nghiep and TBCHT_Tot_nghiep101 are two separate text columns, so each row can show
    ''' two distinct values side by side.
    ''' </summary>
    Friend WithEvents TBCHT_Tot_nghiep As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TBCHT_Tot_nghiep101 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Xep_loai_tot_nghiep As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tong_so_tin_chi_no As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ly_do As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdPrintDSTongHopTotNghiep As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A second check box column with a generic designer name; it belongs to whichever grid adds
    ''' it, separate from Chon1.
    ''' </summary>
    Friend WithEvents DataGridViewCheckBoxColumn2 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents So_hieu_bang1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_hieu_bang_ban_sao As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_vao_so_ban_sao As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Generic designer-named text columns such as this one are reached only through their field
    ''' names.
    ''' </summary>
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nam_tot_nghiep As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn16 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' The columns ending in _en are ordinary text columns alongside the others, with no special
    ''' column type.
    ''' </summary>
    Friend WithEvents Ho_ten_en As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_sinh_en As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Phai_en As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_nganh_en As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Xep_loai_tot_nghiep_en As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' A two-state CheckBox whose Checked value other code can read before acting.
    ''' </summary>
    Friend WithEvents chkExportPDF As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' The dialog is a component field rather than a control, so it is not placed on any tab page.
    ''' </summary>
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    ''' <summary>
    ''' A ComboBox paired with the label on the next line; its selected item can be read through
    ''' SelectedItem or SelectedValue.
    ''' </summary>
    Friend WithEvents cmbID_tinh_dau_thau As System.Windows.Forms.ComboBox
    Friend WithEvents lblID_tinh_dau_thau As System.Windows.Forms.Label
    Friend WithEvents cmdDanhSachDangKyXetTN As System.Windows.Forms.ToolStripMenuItem


End Class

' Declares the controls and private state of a Windows Forms form as one part of a partial class.
' The DesignerGenerated attribute marks this part as owned by the Windows Forms designer. Every
' control and grid column is held in a Friend WithEvents field, so event handlers in any part of
' the class can attach through Handles clauses. The Param region adds private fields that start at
' their default values.
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmQuanlyNghiHuu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Container that the Windows Forms designer pattern uses to track non-control components, so
    ''' they can be disposed along with the form.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because the field is declared WithEvents, assigning a new control to it moves any
    ''' Handles-bound handlers onto the new instance.
    ''' </summary>
    Friend WithEvents txtNamDongBHXH As System.Windows.Forms.TextBox
    Friend WithEvents cmbThang_nghi_huu As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    ''' <summary>
    ''' An ErrorProvider shows an error icon and tooltip beside whichever control SetError is called
    ''' for.
    ''' </summary>
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    ''' <summary>
    ''' A column field holds no data by itself and appears only after it is added to a
    ''' DataGridView's Columns collection.
    ''' </summary>
    Friend WithEvents Chon As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Ma_can_bo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ho_ten As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_sinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tuoi_xet_nghi_huu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Gioi_tinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_phong_ban As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_chuc_vu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_nam_dong_bhxh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_nghi_huu_du_kien As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tuoi_xet_nghi_huu1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Chuc_vu_truoc_khi_xet_nghi_huu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_nam_dong_bhxh1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_du_kien_nghi_huu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ly_do_xet_nghi_huu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn2 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Chuc_vu_truoc_nghi_huu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_quyet_dinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_quyet_dinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Noi_dung_quyet_dinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ThongKeNamNu1 As ThongKeNamNu
    ''' <summary>
    ''' The picker's Value property returns a DateTime, including the time of day.
    ''' </summary>
    Friend WithEvents dtpDen_ngay_canh_bao As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label17 As System.Windows.Forms.Label

#Region "Param"
    ''' <summary>
    ''' At class level, Dim declares Private fields: Loader starts False, and the Integer fields
    ''' start at 0.
    ''' </summary>
    Dim Loader As Boolean
    Private mID_can_bo As Integer
    Dim mID_phong_ban_list As String
    Dim mID_phong_ban As Integer
    ''' <summary>
    ''' Stays Nothing until it is assigned, so any call through it before then throws a
    ''' NullReferenceException.
    ''' </summary>
    Dim clsDM As GarviLin.BLL.Business.DanhMuc_BLL

#End Region
End Class

' Declares the fields of a Windows Forms UserControl built from several data-entry panels, each
' made of date pickers, combo boxes, text boxes, labels, add and delete buttons and a
' DataGridView, along with a tab control whose pages include one hosting a FileUploadDocument.
' Each visual field is declared Friend WithEvents, so handlers can attach to its events through
' Handles clauses, and the Windows Form Designer creates and lays out the instances. The six
' private fields at the end hold integer identifiers, two integer values and a Boolean flag that
' the control's members share. As class fields, they hold 0 or False until something assigns them.
Imports GarviLin.UniLibrary
Imports GarviLin.hrUniLibrary
Imports GarviLin.Entity
Imports GarviLin.Catalogue
Imports GarviLin.BLL
Imports GarviLin.Client


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class LuongVaPhuCap
    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Like every WithEvents field below, this is Nothing until the designer initialization assigns
    ''' an instance. Reading it before that point throws a NullReferenceException, and assigning a
    ''' new instance moves Handles-based handlers over to the new object.
    ''' </summary>
    Friend WithEvents GroupLuongPhuCapHienTai As System.Windows.Forms.GroupBox
    Friend WithEvents dtpNgay_huong_luong As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpNgay_xet_luong_lan_sau As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtPhan_tram_huong_luong As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    ''' <summary>
    ''' A ToolStrip holds ToolStripItems rather than Controls, so the button below raises its Click
    ''' event on its own field and not through the strip's Controls collection.
    ''' </summary>
    Friend WithEvents LuongPhuCapHienTai As System.Windows.Forms.ToolStrip
    Friend WithEvents cmbSaveLuongPhuCapHienTai As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents cmbNgach_luong As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbBac_luong As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' As a WithEvents DataGridView, it can have handlers for events such as CellClick or
    ''' SelectionChanged bound directly to this field.
    ''' </summary>
    Friend WithEvents grdViewPhuCap As System.Windows.Forms.DataGridView
    Friend WithEvents txtTien_luong As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtLuong_co_ban As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtHe_so_luong As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    ''' <summary>
    ''' This GroupBox and the one below are containers only. Any child controls are added to their
    ''' Controls collections during designer initialization, not by these declarations.
    ''' </summary>
    Friend WithEvents GroupLuongQuaTrinh As System.Windows.Forms.GroupBox
    Friend WithEvents GroupPhuCapQuaTrinh As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbLoai_phu_cap As System.Windows.Forms.ComboBox
    Friend WithEvents txtHe_so_phu_cap As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnXoaPhuCap As System.Windows.Forms.Button
    Friend WithEvents btnThemPhuCap As System.Windows.Forms.Button
    Friend WithEvents txtPhan_tram_huong_phu_cap As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtTien_phu_cap As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents dtpNgay_huong_phu_cap As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtHe_so_luong_qua_trinh As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents cmbNgach_luong_qua_trinh As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cmbBac_luong_qua_trinh As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents dtpDen_ngay_luong_qua_trinh As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents btnXoaLuongQuaTrinh As System.Windows.Forms.Button
    Friend WithEvents btnThemLuongQuaTrinh As System.Windows.Forms.Button
    Friend WithEvents dtpTu_ngay_luong_qua_trinh As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents btnXoaPhuCapQuaTrinh As System.Windows.Forms.Button
    Friend WithEvents btnThemPhuCapQuaTrinh As System.Windows.Forms.Button
    Friend WithEvents txtThanh_tien_phu_cap_qua_trinh As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtPhan_tram_phu_cap_qua_trinh As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtHe_so_phu_cap_qua_trinh As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents cmbLoai_phu_cap_qua_trinh As System.Windows.Forms.ComboBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents dtpDen_ngay_phu_cap_qua_trinh As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents dtpTu_ngay_phu_cap_qua_trinh As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label20 As System.Windows.Forms.Label
    ''' <summary>
    ''' These two grids are declared separately from their column fields. Which grid owns a column
    ''' depends on the columns being added to that grid's Columns collection during initialization.
    ''' </summary>
    Friend WithEvents grdViewLuongQuaTrinh As System.Windows.Forms.DataGridView
    Friend WithEvents grdViewPhuCapQuaTrinh As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' An ErrorProvider shows an icon and tooltip message beside whichever control SetError is
    ''' called for. One provider can mark several input controls at once, and each mark is tracked
    ''' per control.
    ''' </summary>
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents txtSo_tien_luong_qua_trinh As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtPhan_tram_huong_luong_qua_trinh As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents lblThong_tin_nhan_su As System.Windows.Forms.Label
    Friend WithEvents txtGhi_chu_phu_cap_qua_trinh As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtGhi_chu_luong_qua_trinh As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    ''' <summary>
    ''' A check box column followed by text box columns. Declaring columns as fields lets code refer
    ''' to a column by its field instead of by an index or name string, and that reference stays
    ''' valid if the columns are reordered.
    ''' </summary>
    Friend WithEvents DataGridViewCheckBoxColumn3 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Tu_ngay_phu_cap_qua_trinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Den_ngay_phu_cap_qua_trinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_loai_phu_cap_qua_trinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents He_so_phu_cap_qua_trinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Phan_tram_huong_phu_cap_qua_trinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Thanh_tien_phu_cap_qua_trinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ghi_chu_phu_cap_qua_trinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtGhi_chu_luong_hien_tai As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    ''' <summary>
    ''' Another set made of a check box column and text box columns. Their declaration order here
    ''' does not fix their display order, which follows each column's DisplayIndex.
    ''' </summary>
    Friend WithEvents DataGridViewCheckBoxColumn1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Ngay_huong_phu_cap As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_phu_cap As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents He_so_phu_cap As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Phan_tram_huong_phu_cap As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_tien_phu_cap As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtPhan_tram_vuot_khung As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txtPhan_tram_vuot_khung_qua_trinh As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    ''' <summary>
    ''' The third set of a check box column and text box columns. These fields are Nothing until the
    ''' columns are created, in the same way as the controls above.
    ''' </summary>
    Friend WithEvents DataGridViewCheckBoxColumn2 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Tu_ngay_luong_qua_trinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Den_ngay_luong_qua_trinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_ngach_luong_qua_trinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Bac_luong_qua_trinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents He_so_luong_qua_trinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Phan_tram_vuot_khung_qua_trinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_tien_luong_qua_trinh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ghi_chu_luong_qua_trinh As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Toggling a CheckBox raises CheckedChanged. This happens both for user clicks and for
    ''' assignments to Checked made in code.
    ''' </summary>
    Friend WithEvents chkPhuCapUuDai As System.Windows.Forms.CheckBox
    Friend WithEvents txtHe_so_chenh_lech_luong As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    ''' <summary>
    ''' Controls on a TabPage that is not selected still exist and keep their values, so they can be
    ''' read or set no matter which tab is showing.
    ''' </summary>
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabLuong As System.Windows.Forms.TabPage
    Friend WithEvents TabFileDinhKem As System.Windows.Forms.TabPage
    ''' <summary>
    ''' The type is written with its full namespace, so this declaration does not rely on the
    ''' Imports statements at the top.
    ''' </summary>
    Friend WithEvents FileUploadDocument1 As GarviLin.hrUniLibrary.FileUploadDocument

    ''' <summary>
    ''' The three ID fields are Integer, so they start at 0. A 0 in one of them cannot be told apart
    ''' from a value that was never assigned by looking at the field alone.
    ''' </summary>
    Private mID_can_bo As Integer
    Private mID_luong_qua_trinh As Integer
    Private mID_phu_cap_qua_trinh As Integer
    ''' <summary>
    ''' A Boolean class field starts as False and stays False until some member assigns it.
    ''' </summary>
    Private Loader As Boolean
    ''' <summary>
    ''' Both of these Integer fields start at 0 when the control is constructed.
    ''' </summary>
    Private mBac_luong As Integer
    Private mBac_luong_qua_trinh As Integer

End Class

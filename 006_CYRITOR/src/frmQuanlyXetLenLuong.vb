Imports GarviLin.BLL.Business
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmQuanlyXetLenLuong
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each of these grid columns is declared WithEvents, so a handler method can attach to it with
    ''' a Handles clause, and Friend, so any code in the same assembly can reach it.
    ''' </summary>
    Friend WithEvents Phan_tram_vuot_khung_moi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents So_tien_luong As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_huong_luong As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_xet_luong_lan_sau As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' The trailing 1 here and in Ghi_chu_luong_hien_tai1 belongs to the identifier, so code
    ''' referring to these columns must use it exactly as written.
    ''' </summary>
    Friend WithEvents Ngay_huong_luong_moi1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ngay_xet_luong_moi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ghi_chu_luong_hien_tai1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ghi_chu_gian_doan As System.Windows.Forms.DataGridViewTextBoxColumn

End Class

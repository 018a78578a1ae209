Imports GarviLin.BO.tbl_LuongThang_Ex
Imports GarviLin.UniFrame
Imports GarviLin.UniFrame.Classes
Imports GarviLin.Controls.UI
Imports C1.Win.C1FlexGrid
Imports C1.C1Excel
Imports System.Data.SqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmQuanLyLuongThang
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend lets any code in the same assembly reach these grid column fields, and WithEvents
    ''' means any Sub whose Handles clause names a field is attached to whatever column object that
    ''' field holds. Each field is Nothing until a column is assigned to it, so touching a property
    ''' such as HeaderText or Width before then raises a NullReferenceException.
    ''' </summary>
    Friend WithEvents DataGridViewTextBoxColumn34 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn35 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn36 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn37 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn38 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn39 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn40 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn41 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn42 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn43 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn44 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn45 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn46 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn47 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' The numbered names run from 34 to 64 here and carry on from 65 to 73 below. Renaming one
    ''' means updating every Handles clause and every reference that uses the old name, or the build
    ''' fails.
    ''' </summary>
    Friend WithEvents DataGridViewTextBoxColumn48 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn49 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn50 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn51 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn52 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn53 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn54 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn55 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn56 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn57 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn58 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn59 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn60 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn61 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn62 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn63 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' In this field list, the two 1-suffixed fields below sit between number 64 and number 65. The
    ''' position of a field in this list has no effect on the order of the columns in a grid, which
    ''' follows the order they are added to its Columns collection and their DisplayIndex values.
    ''' </summary>
    Friend WithEvents DataGridViewTextBoxColumn64 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' The 1 suffix keeps this field distinct from So_ngay_cong_thuc_te above, since two fields
    ''' with one name in a class do not compile.
    ''' </summary>
    Friend WithEvents So_ngay_cong_thuc_te1 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Distinct from So_ngay_cong_thang for the same reason as the field above.
    ''' </summary>
    Friend WithEvents So_ngay_cong_thang1 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' The numbering picks up at 65 after the two 1-suffixed fields and runs on unbroken to 73.
    ''' </summary>
    Friend WithEvents DataGridViewTextBoxColumn65 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn66 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn67 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn68 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn69 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn70 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn71 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn72 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' VB treats a WithEvents field as a property whose setter moves Handles-bound handlers.
    ''' Assigning a new column to one of these fields detaches the handlers from the old column and
    ''' attaches them to the new one. Setting a field to Nothing leaves its handlers attached to no
    ''' column.
    ''' </summary>
    Friend WithEvents DataGridViewTextBoxColumn73 As System.Windows.Forms.DataGridViewTextBoxColumn

#Region "Khai báo biến"
    ''' <summary>
    ''' Dim at class level makes these fields Private to the form. Until assigned, the Integer
    ''' fields hold 0.
    ''' </summary>
    Dim mID_can_bo As Integer
    ''' <summary>
    ''' Until assigned this holds Nothing, not an empty string, so any read before assignment has to
    ''' allow for Nothing.
    ''' </summary>
    Dim mID_phong_ban_list As String
    ''' <summary>
    ''' This single department ID is kept apart from mID_phong_ban_list, the String field above it,
    ''' and assigning either one leaves the other unchanged. Code that needs both to describe the
    ''' same department has to set each of them itself.
    ''' </summary>
    Dim mID_phong_ban As Integer
    ''' <summary>
    ''' Starts as False until the form's code sets it.
    ''' </summary>
    Dim Loader As Boolean

#End Region

End Class

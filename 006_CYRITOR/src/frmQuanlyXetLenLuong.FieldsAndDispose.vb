' Holds the form's state (several ID fields, two data tables, a business-layer object, a loading
' flag) and builds its controls on construction. Dispose releases the component container, then
' the base form.
Partial Public Class frmQuanlyXetLenLuong
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Private mID_can_bo As Integer = 0, mID_can_bo1 As Integer = 0, mID_phong_ban_list As String = "0", mID_phong_ban As Integer = 0

    Private mdtXetLenLuong As New DataTable, mdtLuongDaXet As New DataTable
    Private clsDM As New GarviLin.BLL.Business.DanhMuc_BLL
    Private loader As Boolean = False, Don_vi_su_dung As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Managed components are released only on an explicit dispose, not from a finalizer,
            ' and only if the container exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' In Finally so the base form is still disposed if releasing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class

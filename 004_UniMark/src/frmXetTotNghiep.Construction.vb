' Constructs and disposes the form, and holds business objects created with each instance.
Imports GarviLin.BLL.Business
Imports GarviLin.Entity
Imports GarviLin.BLL
Imports GarviLin.UniLibrary
Imports GarviLin.Machine
Imports GarviLin.MarkCore.Business

Partial Public Class frmXetTotNghiep
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private clsDSXetTN As New DanhSachTotNghiep_BLL()
    Private clsDiemCore As New DiemHocVu
    Private flag As Boolean = False
    Private Ten_truong As String = ""
    Private Don_vi_su_dung As String = ""

    ''' <summary>
    ''' InitializeComponent builds the designer controls, so it must run before code touches them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing if the designer added none; managed cleanup runs only when
        ' disposing is True.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class

Option Explicit On

Imports System.Drawing.Drawing2D
Imports GarviLin.Entity
Imports GarviLin.BLL

Public Class frmHocKyDangKyCaiThien
    ''' <summary>
    ''' Both values keep these defaults unless the choice is confirmed.
    ''' </summary>
    Public mHoc_ky As Integer = 0
    Public mNam_hoc As String = ""
    Private loader As Boolean = False

    Private dv As DataView
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub
    Private Sub frmDanhSachLopHocLai_Load( _
      ByVal sender As Object, _
      ByVal e As System.EventArgs) _
      Handles MyBase.Load
        Try
            LoadComboBoxHocKyNamHoc()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Private Sub frmDanhSachLopHocLai_Paint( _
           ByVal sender As Object, _
           ByVal e As System.Windows.Forms.PaintEventArgs) _
           Handles MyBase.Paint
        Dim newBrush As Brush
        Dim mRectangle As New Rectangle(0, 0, Me.Width, Me.Height)
        ' An angle of 90 runs the gradient top to bottom, gBgColor1 to gBgColor2.
        newBrush = New LinearGradientBrush(mRectangle, gBgColor1, gBgColor2, 90)
        e.Graphics.FillRectangle(newBrush, 0, 0, Me.Width, Me.Height)
        newBrush.Dispose()
    End Sub
    Private Sub LoadComboBoxHocKyNamHoc()
        Try
            mdlCommon.Add_Hocky(cmbHoc_ky)
            mdlCommon.Add_Namhoc(cmbNam_hoc)
        Catch ex As System.Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            ' Tag is set to 1 only on confirm; closing with cmdClose leaves it unset, so the
            ' caller can tell acceptance from cancel.
            ' Non-numeric text makes CInt throw; the message is shown and the form stays open.
            mHoc_ky = CInt(cmbHoc_ky.Text())
            mNam_hoc = cmbNam_hoc.Text()
            Me.Tag = 1
            Me.Close()
        Catch ex As System.Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

End Class

''' <summary>Asks for a term and school year; Hoc_ky and Nam_hoc stay 0 and "" unless Chọn is pressed.</summary>
Public Class frmHocKyNamHoc
    Inherits Form
    ''' <summary>
    ''' Stays 0 when the dialog is closed without Chọn, which lets the caller tell a choice from a
    ''' cancel.
    ''' </summary>
    Public Hoc_ky As Integer = 0
    Public Nam_hoc As String = ""

    Friend WithEvents cmbHoc_ky As New ComboBox
    Friend WithEvents cmbNam_hoc As New ComboBox
    Friend WithEvents cmdChon As New Button
    Friend WithEvents cmdClose As New Button

    Public Sub New()
        Me.Text = "Chọn học kỳ, năm học"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(300, 110)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Dim l1 As New Label With {.Text = My.Resources.Hoc_ky}
        l1.SetBounds(10, 13, 80, 20)
        cmbHoc_ky.Name = "cmbHoc_ky" : cmbHoc_ky.SetBounds(95, 10, 190, 21) : cmbHoc_ky.DropDownStyle = ComboBoxStyle.DropDownList
        Dim l2 As New Label With {.Text = My.Resources.Nam_hoc}
        l2.SetBounds(10, 41, 80, 20)
        cmbNam_hoc.Name = "cmbNam_hoc" : cmbNam_hoc.SetBounds(95, 38, 190, 21) : cmbNam_hoc.DropDownStyle = ComboBoxStyle.DropDownList
        cmdChon.Name = "cmdChon" : cmdChon.Text = "Chọn" : cmdChon.SetBounds(115, 72, 80, 26)
        cmdClose.Name = "cmdClose" : cmdClose.Text = "Đóng" : cmdClose.SetBounds(205, 72, 80, 26)
        Me.Controls.AddRange(New Control() {l1, cmbHoc_ky, l2, cmbNam_hoc, cmdChon, cmdClose})
        ' Enter presses Chọn and Esc presses Đóng.
        Me.AcceptButton = cmdChon
        Me.CancelButton = cmdClose
        ' The lists are filled in the constructor, so they are ready before the dialog is shown.
        Add_Hocky(cmbHoc_ky)
        Add_Namhoc(cmbNam_hoc)
    End Sub

    Private Sub cmdChon_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdChon.Click
        ' Both a term and a year are required; otherwise the dialog stays open with nothing set.
        If cmbHoc_ky.SelectedValue Is Nothing Or cmbNam_hoc.Text = "" Then Exit Sub
        ' The chosen values are copied out only here, just before closing.
        Hoc_ky = CInt(cmbHoc_ky.SelectedValue)
        Nam_hoc = cmbNam_hoc.Text
        Me.Close()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class

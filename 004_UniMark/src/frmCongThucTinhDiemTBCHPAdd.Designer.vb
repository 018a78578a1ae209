<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCongThucTinhDiemTBCHPAdd
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCongThucTinhDiemTBCHPAdd))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.grdCong_thuc = New System.Windows.Forms.DataGridView
        Me.Ten_cong_thuc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.grdThanh_phan_diem = New System.Windows.Forms.DataGridView
        Me.Ky_hieu = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ten_thanh_phan = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Du_lieu_test = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtCong_thuc_tinh_diem_TBCHP = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblKet_qua_diem_TBCHP = New System.Windows.Forms.Label
        Me.btnTest_cong_thuc = New System.Windows.Forms.Button
        Me.lblResult_test_TBCHP = New System.Windows.Forms.Label
        Me.txtTen_cong_thuc = New System.Windows.Forms.TextBox
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.cmdAdd = New System.Windows.Forms.ToolStripButton
        Me.cmdEdit = New System.Windows.Forms.ToolStripButton
        Me.cmdDelete = New System.Windows.Forms.ToolStripButton
        Me.cmdClose = New System.Windows.Forms.ToolStripButton
        Me.cmdSave = New System.Windows.Forms.ToolStripButton
        Me.cmdCancel = New System.Windows.Forms.ToolStripButton
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.txtCong_thuc_tinh_diem_TBCBP = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblKet_qua_diem_TBCBP = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.lblResult_test_TBCBP = New System.Windows.Forms.Label
        CType(Me.grdCong_thuc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdThanh_phan_diem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grdCong_thuc
        '
        Me.grdCong_thuc.AllowUserToAddRows = False
        Me.grdCong_thuc.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdCong_thuc, "grdCong_thuc")
        Me.grdCong_thuc.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdCong_thuc.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdCong_thuc.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdCong_thuc.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Ten_cong_thuc})
        Me.grdCong_thuc.Name = "grdCong_thuc"
        Me.grdCong_thuc.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdCong_thuc.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        '
        'Ten_cong_thuc
        '
        Me.Ten_cong_thuc.DataPropertyName = "Ten_cong_thuc"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Ten_cong_thuc.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.Ten_cong_thuc, "Ten_cong_thuc")
        Me.Ten_cong_thuc.Name = "Ten_cong_thuc"
        Me.Ten_cong_thuc.ReadOnly = True
        '
        'grdThanh_phan_diem
        '
        Me.grdThanh_phan_diem.AllowUserToAddRows = False
        Me.grdThanh_phan_diem.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdThanh_phan_diem, "grdThanh_phan_diem")
        Me.grdThanh_phan_diem.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdThanh_phan_diem.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdThanh_phan_diem.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.grdThanh_phan_diem.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Ky_hieu, Me.Ten_thanh_phan, Me.Du_lieu_test})
        Me.grdThanh_phan_diem.Name = "grdThanh_phan_diem"
        Me.grdThanh_phan_diem.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdThanh_phan_diem.RowHeadersDefaultCellStyle = DataGridViewCellStyle10
        '
        'Ky_hieu
        '
        Me.Ky_hieu.DataPropertyName = "Ky_hieu"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Ky_hieu.DefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.Ky_hieu, "Ky_hieu")
        Me.Ky_hieu.Name = "Ky_hieu"
        '
        'Ten_thanh_phan
        '
        Me.Ten_thanh_phan.DataPropertyName = "Ten_thanh_phan"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Ten_thanh_phan.DefaultCellStyle = DataGridViewCellStyle12
        resources.ApplyResources(Me.Ten_thanh_phan, "Ten_thanh_phan")
        Me.Ten_thanh_phan.Name = "Ten_thanh_phan"
        Me.Ten_thanh_phan.ReadOnly = True
        '
        'Du_lieu_test
        '
        Me.Du_lieu_test.DataPropertyName = "Du_lieu_test"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Du_lieu_test.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.Du_lieu_test, "Du_lieu_test")
        Me.Du_lieu_test.Name = "Du_lieu_test"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Name = "Label1"
        '
        'txtCong_thuc_tinh_diem_TBCHP
        '
        resources.ApplyResources(Me.txtCong_thuc_tinh_diem_TBCHP, "txtCong_thuc_tinh_diem_TBCHP")
        Me.txtCong_thuc_tinh_diem_TBCHP.Name = "txtCong_thuc_tinh_diem_TBCHP"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Name = "Label2"
        '
        'lblKet_qua_diem_TBCHP
        '
        resources.ApplyResources(Me.lblKet_qua_diem_TBCHP, "lblKet_qua_diem_TBCHP")
        Me.lblKet_qua_diem_TBCHP.BackColor = System.Drawing.Color.Transparent
        Me.lblKet_qua_diem_TBCHP.Name = "lblKet_qua_diem_TBCHP"
        '
        'btnTest_cong_thuc
        '
        resources.ApplyResources(Me.btnTest_cong_thuc, "btnTest_cong_thuc")
        Me.btnTest_cong_thuc.Name = "btnTest_cong_thuc"
        Me.btnTest_cong_thuc.UseVisualStyleBackColor = True
        '
        'lblResult_test_TBCHP
        '
        resources.ApplyResources(Me.lblResult_test_TBCHP, "lblResult_test_TBCHP")
        Me.lblResult_test_TBCHP.BackColor = System.Drawing.Color.Transparent
        Me.lblResult_test_TBCHP.Name = "lblResult_test_TBCHP"
        '
        'txtTen_cong_thuc
        '
        resources.ApplyResources(Me.txtTen_cong_thuc, "txtTen_cong_thuc")
        Me.txtTen_cong_thuc.Name = "txtTen_cong_thuc"
        '
        'ToolStrip
        '
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdAdd, Me.cmdEdit, Me.cmdDelete, Me.cmdClose, Me.cmdSave, Me.cmdCancel})
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdAdd
        '
        Me.cmdAdd.Image = Global.UniMark.My.Resources.Resources.Add
        resources.ApplyResources(Me.cmdAdd, "cmdAdd")
        Me.cmdAdd.Name = "cmdAdd"
        '
        'cmdEdit
        '
        Me.cmdEdit.Image = Global.UniMark.My.Resources.Resources.Edit
        resources.ApplyResources(Me.cmdEdit, "cmdEdit")
        Me.cmdEdit.Name = "cmdEdit"
        '
        'cmdDelete
        '
        Me.cmdDelete.Image = Global.UniMark.My.Resources.Resources.Delete
        resources.ApplyResources(Me.cmdDelete, "cmdDelete")
        Me.cmdDelete.Name = "cmdDelete"
        '
        'cmdClose
        '
        Me.cmdClose.Image = Global.UniMark.My.Resources.Resources.Close
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'cmdSave
        '
        Me.cmdSave.Image = Global.UniMark.My.Resources.Resources.Save
        resources.ApplyResources(Me.cmdSave, "cmdSave")
        Me.cmdSave.Name = "cmdSave"
        '
        'cmdCancel
        '
        Me.cmdCancel.Image = Global.UniMark.My.Resources.Resources.Cancel
        resources.ApplyResources(Me.cmdCancel, "cmdCancel")
        Me.cmdCancel.Name = "cmdCancel"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'txtCong_thuc_tinh_diem_TBCBP
        '
        resources.ApplyResources(Me.txtCong_thuc_tinh_diem_TBCBP, "txtCong_thuc_tinh_diem_TBCBP")
        Me.txtCong_thuc_tinh_diem_TBCBP.Name = "txtCong_thuc_tinh_diem_TBCBP"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Name = "Label3"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Name = "Label4"
        '
        'lblKet_qua_diem_TBCBP
        '
        resources.ApplyResources(Me.lblKet_qua_diem_TBCBP, "lblKet_qua_diem_TBCBP")
        Me.lblKet_qua_diem_TBCBP.BackColor = System.Drawing.Color.Transparent
        Me.lblKet_qua_diem_TBCBP.Name = "lblKet_qua_diem_TBCBP"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Name = "Label6"
        '
        'lblResult_test_TBCBP
        '
        resources.ApplyResources(Me.lblResult_test_TBCBP, "lblResult_test_TBCBP")
        Me.lblResult_test_TBCBP.BackColor = System.Drawing.Color.Transparent
        Me.lblResult_test_TBCBP.Name = "lblResult_test_TBCBP"
        '
        'frmCongThucTinhDiemTBCHPAdd
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblResult_test_TBCBP)
        Me.Controls.Add(Me.lblKet_qua_diem_TBCBP)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtCong_thuc_tinh_diem_TBCBP)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.txtTen_cong_thuc)
        Me.Controls.Add(Me.lblResult_test_TBCHP)
        Me.Controls.Add(Me.btnTest_cong_thuc)
        Me.Controls.Add(Me.lblKet_qua_diem_TBCHP)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtCong_thuc_tinh_diem_TBCHP)
        Me.Controls.Add(Me.grdThanh_phan_diem)
        Me.Controls.Add(Me.grdCong_thuc)
        Me.Name = "frmCongThucTinhDiemTBCHPAdd"
        CType(Me.grdCong_thuc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdThanh_phan_diem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grdCong_thuc As System.Windows.Forms.DataGridView
    Friend WithEvents grdThanh_phan_diem As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCong_thuc_tinh_diem_TBCHP As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblKet_qua_diem_TBCHP As System.Windows.Forms.Label
    Friend WithEvents btnTest_cong_thuc As System.Windows.Forms.Button
    Friend WithEvents lblResult_test_TBCHP As System.Windows.Forms.Label
    Friend WithEvents txtTen_cong_thuc As System.Windows.Forms.TextBox
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents Ky_hieu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ten_thanh_phan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Du_lieu_test As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtCong_thuc_tinh_diem_TBCBP As System.Windows.Forms.TextBox
    Friend WithEvents lblResult_test_TBCBP As System.Windows.Forms.Label
    Friend WithEvents lblKet_qua_diem_TBCBP As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Ten_cong_thuc As System.Windows.Forms.DataGridViewTextBoxColumn
End Class

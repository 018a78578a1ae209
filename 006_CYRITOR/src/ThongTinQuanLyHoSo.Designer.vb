<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ThongTinQuanLyHoSo
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container()
        Me.cmdSave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.txtTen_kho = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtDia_chi_kho = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtThong_tin_luu_tru = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.FileUploadDocument1 = New ThienAn.hrUniLibrary.FileUploadDocument()
        Me.ToolStrip.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdSave
        '
        Me.cmdSave.Image = Global.CYRITOR.My.Resources.Resources.Save
        Me.cmdSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(53, 22)
        Me.cmdSave.Text = "&Lưu"
        '
        'ToolStrip
        '
        Me.ToolStrip.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.ToolStrip.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdSave})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip.Size = New System.Drawing.Size(1300, 25)
        Me.ToolStrip.TabIndex = 272
        Me.ToolStrip.Text = "ToolStrip1"
        '
        'txtTen_kho
        '
        Me.txtTen_kho.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTen_kho.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtTen_kho.Location = New System.Drawing.Point(176, 54)
        Me.txtTen_kho.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtTen_kho.MaxLength = 200
        Me.txtTen_kho.Name = "txtTen_kho"
        Me.txtTen_kho.Size = New System.Drawing.Size(947, 23)
        Me.txtTen_kho.TabIndex = 4
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(109, 57)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 16)
        Me.Label8.TabIndex = 340
        Me.Label8.Text = "Tên kho:"
        '
        'txtDia_chi_kho
        '
        Me.txtDia_chi_kho.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDia_chi_kho.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtDia_chi_kho.Location = New System.Drawing.Point(176, 85)
        Me.txtDia_chi_kho.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtDia_chi_kho.MaxLength = 200
        Me.txtDia_chi_kho.Name = "txtDia_chi_kho"
        Me.txtDia_chi_kho.Size = New System.Drawing.Size(947, 23)
        Me.txtDia_chi_kho.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(91, 88)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(82, 16)
        Me.Label2.TabIndex = 346
        Me.Label2.Text = "Địa chỉ kho:"
        '
        'txtThong_tin_luu_tru
        '
        Me.txtThong_tin_luu_tru.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtThong_tin_luu_tru.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtThong_tin_luu_tru.Location = New System.Drawing.Point(176, 116)
        Me.txtThong_tin_luu_tru.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtThong_tin_luu_tru.MaxLength = 200
        Me.txtThong_tin_luu_tru.Name = "txtThong_tin_luu_tru"
        Me.txtThong_tin_luu_tru.Size = New System.Drawing.Size(947, 23)
        Me.txtThong_tin_luu_tru.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(55, 119)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(118, 16)
        Me.Label3.TabIndex = 348
        Me.Label3.Text = "Thông tin lưu trữ:"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'FileUploadDocument1
        '
        Me.FileUploadDocument1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FileUploadDocument1.Location = New System.Drawing.Point(3, 147)
        Me.FileUploadDocument1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.FileUploadDocument1.Name = "FileUploadDocument1"
        Me.FileUploadDocument1.Size = New System.Drawing.Size(1294, 699)
        Me.FileUploadDocument1.TabIndex = 349
        '
        'ThongTinQuanLyHoSo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.FileUploadDocument1)
        Me.Controls.Add(Me.txtThong_tin_luu_tru)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtDia_chi_kho)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtTen_kho)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.ToolStrip)
        Me.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.Name = "ThongTinQuanLyHoSo"
        Me.Size = New System.Drawing.Size(1300, 850)
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents txtTen_kho As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtDia_chi_kho As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtThong_tin_luu_tru As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents FileUploadDocument1 As ThienAn.hrUniLibrary.FileUploadDocument

End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSearch
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSearch))
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.ComNhande = New System.Windows.Forms.ComboBox
        Me.ComNamXuatban = New System.Windows.Forms.ComboBox
        Me.ComTuKhoa = New System.Windows.Forms.ComboBox
        Me.ComNhaXuatban = New System.Windows.Forms.ComboBox
        Me.ComTacgia = New System.Windows.Forms.ComboBox
        Me.BtCancel = New System.Windows.Forms.Button
        Me.BtOk = New System.Windows.Forms.Button
        Me.CheckViet = New System.Windows.Forms.CheckBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ComTenTV = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolTip
        '
        Me.ToolTip.AutoPopDelay = 5000
        Me.ToolTip.InitialDelay = 700
        Me.ToolTip.ReshowDelay = 100
        '
        'ComNhande
        '
        Me.ComNhande.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComNhande.DropDownHeight = 114
        Me.ComNhande.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComNhande.FormattingEnabled = True
        Me.ComNhande.IntegralHeight = False
        Me.ComNhande.Location = New System.Drawing.Point(111, 17)
        Me.ComNhande.MaxLength = 100
        Me.ComNhande.Name = "ComNhande"
        Me.ComNhande.Size = New System.Drawing.Size(391, 24)
        Me.ComNhande.Sorted = True
        Me.ComNhande.TabIndex = 89
        Me.ToolTip.SetToolTip(Me.ComNhande, "Gõ ""Enter"" xem danh sách gợi ý...")
        '
        'ComNamXuatban
        '
        Me.ComNamXuatban.DropDownHeight = 114
        Me.ComNamXuatban.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComNamXuatban.FormattingEnabled = True
        Me.ComNamXuatban.IntegralHeight = False
        Me.ComNamXuatban.Location = New System.Drawing.Point(111, 95)
        Me.ComNamXuatban.MaxLength = 4
        Me.ComNamXuatban.Name = "ComNamXuatban"
        Me.ComNamXuatban.Size = New System.Drawing.Size(59, 24)
        Me.ComNamXuatban.Sorted = True
        Me.ComNamXuatban.TabIndex = 92
        Me.ToolTip.SetToolTip(Me.ComNamXuatban, "Gõ ""Enter"" xem danh sách gợi ý...")
        '
        'ComTuKhoa
        '
        Me.ComTuKhoa.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComTuKhoa.DropDownHeight = 114
        Me.ComTuKhoa.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComTuKhoa.FormattingEnabled = True
        Me.ComTuKhoa.IntegralHeight = False
        Me.ComTuKhoa.Location = New System.Drawing.Point(111, 121)
        Me.ComTuKhoa.MaxLength = 100
        Me.ComTuKhoa.Name = "ComTuKhoa"
        Me.ComTuKhoa.Size = New System.Drawing.Size(391, 24)
        Me.ComTuKhoa.Sorted = True
        Me.ComTuKhoa.TabIndex = 93
        Me.ToolTip.SetToolTip(Me.ComTuKhoa, "Gõ ""Enter"" xem danh sách gợi ý...")
        '
        'ComNhaXuatban
        '
        Me.ComNhaXuatban.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComNhaXuatban.DropDownHeight = 114
        Me.ComNhaXuatban.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComNhaXuatban.FormattingEnabled = True
        Me.ComNhaXuatban.IntegralHeight = False
        Me.ComNhaXuatban.Location = New System.Drawing.Point(111, 69)
        Me.ComNhaXuatban.MaxLength = 50
        Me.ComNhaXuatban.Name = "ComNhaXuatban"
        Me.ComNhaXuatban.Size = New System.Drawing.Size(348, 24)
        Me.ComNhaXuatban.Sorted = True
        Me.ComNhaXuatban.TabIndex = 91
        Me.ToolTip.SetToolTip(Me.ComNhaXuatban, "Gõ ""Enter"" xem danh sách gợi ý...")
        '
        'ComTacgia
        '
        Me.ComTacgia.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComTacgia.DropDownHeight = 114
        Me.ComTacgia.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComTacgia.FormattingEnabled = True
        Me.ComTacgia.IntegralHeight = False
        Me.ComTacgia.Location = New System.Drawing.Point(111, 43)
        Me.ComTacgia.MaxLength = 30
        Me.ComTacgia.Name = "ComTacgia"
        Me.ComTacgia.Size = New System.Drawing.Size(322, 24)
        Me.ComTacgia.Sorted = True
        Me.ComTacgia.TabIndex = 90
        Me.ToolTip.SetToolTip(Me.ComTacgia, "Gõ ""Enter"" xem danh sách gợi ý...")
        '
        'BtCancel
        '
        Me.BtCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtCancel.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtCancel.ForeColor = System.Drawing.Color.Red
        Me.BtCancel.Location = New System.Drawing.Point(422, 190)
        Me.BtCancel.Name = "BtCancel"
        Me.BtCancel.Size = New System.Drawing.Size(80, 26)
        Me.BtCancel.TabIndex = 98
        Me.BtCancel.Text = "Hủy bỏ"
        Me.ToolTip.SetToolTip(Me.BtCancel, "Quay lại màn hình chính")
        Me.BtCancel.UseVisualStyleBackColor = True
        '
        'BtOk
        '
        Me.BtOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtOk.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtOk.ForeColor = System.Drawing.SystemColors.WindowText
        Me.BtOk.Location = New System.Drawing.Point(342, 190)
        Me.BtOk.Name = "BtOk"
        Me.BtOk.Size = New System.Drawing.Size(80, 26)
        Me.BtOk.TabIndex = 97
        Me.BtOk.Text = "Thực hiện"
        Me.ToolTip.SetToolTip(Me.BtOk, "Thực hiện tìm kiếm")
        Me.BtOk.UseVisualStyleBackColor = True
        '
        'CheckViet
        '
        Me.CheckViet.AutoSize = True
        Me.CheckViet.Checked = True
        Me.CheckViet.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckViet.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckViet.ForeColor = System.Drawing.Color.Navy
        Me.CheckViet.Location = New System.Drawing.Point(111, 194)
        Me.CheckViet.Name = "CheckViet"
        Me.CheckViet.Size = New System.Drawing.Size(224, 21)
        Me.CheckViet.TabIndex = 95
        Me.CheckViet.TabStop = False
        Me.CheckViet.Text = "Nhập tiếng Việt có / không dấu?"
        Me.CheckViet.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(49, 125)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(59, 17)
        Me.Label6.TabIndex = 100
        Me.Label6.Text = "Từ khóa"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(13, 99)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(95, 17)
        Me.Label5.TabIndex = 99
        Me.Label5.Text = "Năm xuất bản"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(17, 73)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(91, 17)
        Me.Label4.TabIndex = 98
        Me.Label4.Text = "Nhà xuất bản"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(57, 47)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(51, 17)
        Me.Label3.TabIndex = 97
        Me.Label3.Text = "Tác giả"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(49, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 17)
        Me.Label2.TabIndex = 96
        Me.Label2.Text = "Nhan đề"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.CheckViet)
        Me.Panel1.Controls.Add(Me.ComTenTV)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.ComNhande)
        Me.Panel1.Controls.Add(Me.BtOk)
        Me.Panel1.Controls.Add(Me.ComNamXuatban)
        Me.Panel1.Controls.Add(Me.BtCancel)
        Me.Panel1.Controls.Add(Me.ComTuKhoa)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.ComNhaXuatban)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.ComTacgia)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(519, 236)
        Me.Panel1.TabIndex = 101
        '
        'ComTenTV
        '
        Me.ComTenTV.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComTenTV.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComTenTV.DropDownWidth = 114
        Me.ComTenTV.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.ComTenTV.FormattingEnabled = True
        Me.ComTenTV.Location = New System.Drawing.Point(111, 147)
        Me.ComTenTV.Name = "ComTenTV"
        Me.ComTenTV.Size = New System.Drawing.Size(287, 24)
        Me.ComTenTV.TabIndex = 94
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(18, 151)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 17)
        Me.Label1.TabIndex = 102
        Me.Label1.Text = "Nguồn tài liệu"
        '
        'FrmSearch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(519, 236)
        Me.Controls.Add(Me.Panel1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(800, 275)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(535, 275)
        Me.Name = "FrmSearch"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "EboookLib - Tìm kiếm dữ liệu"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents ComNhande As System.Windows.Forms.ComboBox
    Friend WithEvents ComNamXuatban As System.Windows.Forms.ComboBox
    Friend WithEvents ComTuKhoa As System.Windows.Forms.ComboBox
    Friend WithEvents ComNhaXuatban As System.Windows.Forms.ComboBox
    Friend WithEvents ComTacgia As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BtCancel As System.Windows.Forms.Button
    Friend WithEvents BtOk As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComTenTV As System.Windows.Forms.ComboBox
    Friend WithEvents CheckViet As System.Windows.Forms.CheckBox
End Class

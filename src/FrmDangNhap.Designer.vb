<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDangNhap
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmDangNhap))
        Me.TxtPassword = New System.Windows.Forms.TextBox
        Me.BtOk = New System.Windows.Forms.Button
        Me.TxtUsername = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.PictureBox = New System.Windows.Forms.PictureBox
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.LabMatma = New System.Windows.Forms.Label
        Me.ComCSDL = New System.Windows.Forms.ComboBox
        Me.TxtThongSo = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.PanelCSDL = New System.Windows.Forms.Panel
        Me.LabCSDL = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.LabThongSo = New System.Windows.Forms.Label
        CType(Me.PictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelCSDL.SuspendLayout()
        Me.SuspendLayout()
        '
        'TxtPassword
        '
        Me.TxtPassword.Font = New System.Drawing.Font("Arial", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPassword.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPassword.Location = New System.Drawing.Point(271, 133)
        Me.TxtPassword.MaxLength = 20
        Me.TxtPassword.Name = "TxtPassword"
        Me.TxtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(164)
        Me.TxtPassword.Size = New System.Drawing.Size(158, 24)
        Me.TxtPassword.TabIndex = 23
        Me.ToolTip.SetToolTip(Me.TxtPassword, "Nhập mật mã")
        '
        'BtOk
        '
        Me.BtOk.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtOk.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtOk.ForeColor = System.Drawing.Color.Navy
        Me.BtOk.Location = New System.Drawing.Point(318, 205)
        Me.BtOk.Name = "BtOk"
        Me.BtOk.Size = New System.Drawing.Size(111, 30)
        Me.BtOk.TabIndex = 25
        Me.BtOk.Text = "Đăng nhập"
        Me.ToolTip.SetToolTip(Me.BtOk, "Xin mời đăng nhập !")
        Me.BtOk.UseVisualStyleBackColor = True
        '
        'TxtUsername
        '
        Me.TxtUsername.Font = New System.Drawing.Font("Arial", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtUsername.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtUsername.Location = New System.Drawing.Point(271, 107)
        Me.TxtUsername.MaxLength = 20
        Me.TxtUsername.Name = "TxtUsername"
        Me.TxtUsername.Size = New System.Drawing.Size(158, 24)
        Me.TxtUsername.TabIndex = 21
        Me.ToolTip.SetToolTip(Me.TxtUsername, "Nhập tài khoản")
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Green
        Me.Label5.Location = New System.Drawing.Point(202, 109)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(67, 17)
        Me.Label5.TabIndex = 24
        Me.Label5.Text = "Tài khoản"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Times New Roman", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Maroon
        Me.Label2.Location = New System.Drawing.Point(234, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(171, 22)
        Me.Label2.TabIndex = 28
        Me.Label2.Text = "TÀI LIỆU SỐ HÓA"
        '
        'PictureBox
        '
        Me.PictureBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureBox.Image = CType(resources.GetObject("PictureBox.Image"), System.Drawing.Image)
        Me.PictureBox.Location = New System.Drawing.Point(16, 9)
        Me.PictureBox.Name = "PictureBox"
        Me.PictureBox.Size = New System.Drawing.Size(183, 200)
        Me.PictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox.TabIndex = 26
        Me.PictureBox.TabStop = False
        '
        'ToolTip
        '
        Me.ToolTip.AutoPopDelay = 5000
        Me.ToolTip.InitialDelay = 700
        Me.ToolTip.ReshowDelay = 100
        '
        'LabMatma
        '
        Me.LabMatma.AutoSize = True
        Me.LabMatma.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabMatma.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabMatma.ForeColor = System.Drawing.Color.Green
        Me.LabMatma.Location = New System.Drawing.Point(216, 135)
        Me.LabMatma.Name = "LabMatma"
        Me.LabMatma.Size = New System.Drawing.Size(53, 17)
        Me.LabMatma.TabIndex = 29
        Me.LabMatma.Text = "Mật mã"
        Me.ToolTip.SetToolTip(Me.LabMatma, "Tùy chọn ẩn / hiện mật mã")
        '
        'ComCSDL
        '
        Me.ComCSDL.BackColor = System.Drawing.SystemColors.Window
        Me.ComCSDL.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ComCSDL.DropDownHeight = 200
        Me.ComCSDL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComCSDL.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComCSDL.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComCSDL.ForeColor = System.Drawing.Color.Navy
        Me.ComCSDL.FormattingEnabled = True
        Me.ComCSDL.IntegralHeight = False
        Me.ComCSDL.Location = New System.Drawing.Point(1, 1)
        Me.ComCSDL.Name = "ComCSDL"
        Me.ComCSDL.Size = New System.Drawing.Size(181, 24)
        Me.ComCSDL.Sorted = True
        Me.ComCSDL.TabIndex = 34
        Me.ComCSDL.TabStop = False
        Me.ToolTip.SetToolTip(Me.ComCSDL, "Tùy chọn bộ cơ sở dữ liệu")
        '
        'TxtThongSo
        '
        Me.TxtThongSo.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtThongSo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtThongSo.Location = New System.Drawing.Point(271, 159)
        Me.TxtThongSo.MaxLength = 6
        Me.TxtThongSo.Name = "TxtThongSo"
        Me.TxtThongSo.Size = New System.Drawing.Size(58, 24)
        Me.TxtThongSo.TabIndex = 24
        Me.ToolTip.SetToolTip(Me.TxtThongSo, "Nhập chính xác dãy số bên trái")
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Times New Roman", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Maroon
        Me.Label4.Location = New System.Drawing.Point(201, 57)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(237, 22)
        Me.Label4.TabIndex = 32
        Me.Label4.Text = "TỆP PDF CÓ KIỂM SOÁT"
        '
        'PanelCSDL
        '
        Me.PanelCSDL.BackColor = System.Drawing.Color.Silver
        Me.PanelCSDL.Controls.Add(Me.ComCSDL)
        Me.PanelCSDL.Location = New System.Drawing.Point(16, 210)
        Me.PanelCSDL.Name = "PanelCSDL"
        Me.PanelCSDL.Size = New System.Drawing.Size(183, 26)
        Me.PanelCSDL.TabIndex = 35
        '
        'LabCSDL
        '
        Me.LabCSDL.AutoSize = True
        Me.LabCSDL.Font = New System.Drawing.Font("Tahoma", 9.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabCSDL.Location = New System.Drawing.Point(18, 238)
        Me.LabCSDL.Name = "LabCSDL"
        Me.LabCSDL.Size = New System.Drawing.Size(30, 16)
        Me.LabCSDL.TabIndex = 36
        Me.LabCSDL.Text = "Thơ"
        Me.LabCSDL.Visible = False
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DimGray
        Me.Label1.Location = New System.Drawing.Point(23, 255)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(416, 13)
        Me.Label1.TabIndex = 37
        Me.Label1.Text = "( Chân thành cám ơn các tác giả có tên trong bộ sưu tập tài liệu số hóa ! )"
        '
        'LabThongSo
        '
        Me.LabThongSo.AutoSize = True
        Me.LabThongSo.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabThongSo.ForeColor = System.Drawing.Color.Navy
        Me.LabThongSo.Location = New System.Drawing.Point(213, 162)
        Me.LabThongSo.Name = "LabThongSo"
        Me.LabThongSo.Size = New System.Drawing.Size(56, 18)
        Me.LabThongSo.TabIndex = 39
        Me.LabThongSo.Text = "000000"
        Me.LabThongSo.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'FrmDangNhap
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(464, 278)
        Me.Controls.Add(Me.TxtThongSo)
        Me.Controls.Add(Me.LabThongSo)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LabCSDL)
        Me.Controls.Add(Me.PanelCSDL)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.LabMatma)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.PictureBox)
        Me.Controls.Add(Me.TxtPassword)
        Me.Controls.Add(Me.BtOk)
        Me.Controls.Add(Me.TxtUsername)
        Me.Controls.Add(Me.Label5)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmDangNhap"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "EboookLib - Đăng nhập hệ thống"
        CType(Me.PictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelCSDL.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TxtPassword As System.Windows.Forms.TextBox
    Friend WithEvents BtOk As System.Windows.Forms.Button
    Friend WithEvents TxtUsername As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents PictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents LabMatma As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents PanelCSDL As System.Windows.Forms.Panel
    Friend WithEvents ComCSDL As System.Windows.Forms.ComboBox
    Friend WithEvents LabCSDL As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtThongSo As System.Windows.Forms.TextBox
    Friend WithEvents LabThongSo As System.Windows.Forms.Label
End Class

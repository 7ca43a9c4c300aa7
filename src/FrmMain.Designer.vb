<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMain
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMain))
        Me.TxtTrang = New System.Windows.Forms.TextBox()
        Me.BtEnd = New System.Windows.Forms.Button()
        Me.BtNext = New System.Windows.Forms.Button()
        Me.BtBack = New System.Windows.Forms.Button()
        Me.BtBegin = New System.Windows.Forms.Button()
        Me.BtSearch = New System.Windows.Forms.Button()
        Me.BtQuit = New System.Windows.Forms.Button()
        Me.ComSapxep = New System.Windows.Forms.ComboBox()
        Me.ComTangdan = New System.Windows.Forms.ComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.WB = New System.Windows.Forms.WebBrowser()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.BtHome = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TxtTrang
        '
        Me.TxtTrang.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TxtTrang.BackColor = System.Drawing.SystemColors.Window
        Me.TxtTrang.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.TxtTrang.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtTrang.Location = New System.Drawing.Point(75, 631)
        Me.TxtTrang.MaxLength = 0
        Me.TxtTrang.Name = "TxtTrang"
        Me.TxtTrang.Size = New System.Drawing.Size(131, 24)
        Me.TxtTrang.TabIndex = 14
        Me.TxtTrang.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip.SetToolTip(Me.TxtTrang, "Nhập số trang bất kỳ và gõ ""Enter""")
        '
        'BtEnd
        '
        Me.BtEnd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtEnd.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.BtEnd.ForeColor = System.Drawing.SystemColors.WindowText
        Me.BtEnd.Location = New System.Drawing.Point(239, 630)
        Me.BtEnd.Name = "BtEnd"
        Me.BtEnd.Size = New System.Drawing.Size(32, 26)
        Me.BtEnd.TabIndex = 16
        Me.BtEnd.Text = "»|"
        Me.ToolTip.SetToolTip(Me.BtEnd, "Trang cuối")
        Me.BtEnd.UseVisualStyleBackColor = True
        '
        'BtNext
        '
        Me.BtNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtNext.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.BtNext.ForeColor = System.Drawing.SystemColors.WindowText
        Me.BtNext.Location = New System.Drawing.Point(207, 630)
        Me.BtNext.Name = "BtNext"
        Me.BtNext.Size = New System.Drawing.Size(32, 26)
        Me.BtNext.TabIndex = 15
        Me.BtNext.Text = "»"
        Me.ToolTip.SetToolTip(Me.BtNext, "Trang sau")
        Me.BtNext.UseVisualStyleBackColor = True
        '
        'BtBack
        '
        Me.BtBack.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtBack.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.BtBack.ForeColor = System.Drawing.SystemColors.WindowText
        Me.BtBack.Location = New System.Drawing.Point(42, 630)
        Me.BtBack.Name = "BtBack"
        Me.BtBack.Size = New System.Drawing.Size(32, 26)
        Me.BtBack.TabIndex = 22
        Me.BtBack.Text = "«"
        Me.ToolTip.SetToolTip(Me.BtBack, "Trang trước")
        Me.BtBack.UseVisualStyleBackColor = True
        '
        'BtBegin
        '
        Me.BtBegin.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtBegin.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.BtBegin.ForeColor = System.Drawing.SystemColors.WindowText
        Me.BtBegin.Location = New System.Drawing.Point(10, 630)
        Me.BtBegin.Name = "BtBegin"
        Me.BtBegin.Size = New System.Drawing.Size(32, 26)
        Me.BtBegin.TabIndex = 21
        Me.BtBegin.Text = "|«"
        Me.ToolTip.SetToolTip(Me.BtBegin, "Trang đầu")
        Me.BtBegin.UseVisualStyleBackColor = True
        '
        'BtSearch
        '
        Me.BtSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtSearch.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtSearch.ForeColor = System.Drawing.SystemColors.WindowText
        Me.BtSearch.Location = New System.Drawing.Point(799, 630)
        Me.BtSearch.Name = "BtSearch"
        Me.BtSearch.Size = New System.Drawing.Size(80, 26)
        Me.BtSearch.TabIndex = 20
        Me.BtSearch.Text = "Tìm kiếm"
        Me.ToolTip.SetToolTip(Me.BtSearch, "Biểu thức tìm kiếm")
        Me.BtSearch.UseVisualStyleBackColor = True
        '
        'BtQuit
        '
        Me.BtQuit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtQuit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtQuit.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtQuit.ForeColor = System.Drawing.Color.Red
        Me.BtQuit.Location = New System.Drawing.Point(879, 630)
        Me.BtQuit.Name = "BtQuit"
        Me.BtQuit.Size = New System.Drawing.Size(94, 26)
        Me.BtQuit.TabIndex = 21
        Me.BtQuit.Text = "THOÁT RA"
        Me.ToolTip.SetToolTip(Me.BtQuit, "Thoát khỏi phần mềm EbookLib")
        Me.BtQuit.UseVisualStyleBackColor = True
        '
        'ComSapxep
        '
        Me.ComSapxep.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ComSapxep.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComSapxep.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.ComSapxep.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComSapxep.FormattingEnabled = True
        Me.ComSapxep.Items.AddRange(New Object() {"Nhan đề", "Tác giả", "Nhà xuất bản", "Năm xuất bản"})
        Me.ComSapxep.Location = New System.Drawing.Point(272, 631)
        Me.ComSapxep.Name = "ComSapxep"
        Me.ComSapxep.Size = New System.Drawing.Size(104, 24)
        Me.ComSapxep.TabIndex = 17
        Me.ToolTip.SetToolTip(Me.ComSapxep, "Tùy chọn nội dung sắp xếp")
        '
        'ComTangdan
        '
        Me.ComTangdan.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ComTangdan.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComTangdan.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.ComTangdan.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComTangdan.FormattingEnabled = True
        Me.ComTangdan.Items.AddRange(New Object() {"Tăng dần", "Giảm dần"})
        Me.ComTangdan.Location = New System.Drawing.Point(378, 631)
        Me.ComTangdan.Name = "ComTangdan"
        Me.ComTangdan.Size = New System.Drawing.Size(79, 24)
        Me.ComTangdan.TabIndex = 18
        Me.ToolTip.SetToolTip(Me.ComTangdan, "Tùy chọn cách sắp xếp")
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.WB)
        Me.GroupBox1.Location = New System.Drawing.Point(11, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(962, 611)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'WB
        '
        Me.WB.AllowWebBrowserDrop = False
        Me.WB.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.WB.IsWebBrowserContextMenuEnabled = False
        Me.WB.Location = New System.Drawing.Point(1, 7)
        Me.WB.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WB.Name = "WB"
        Me.WB.ScrollBarsEnabled = False
        Me.WB.Size = New System.Drawing.Size(960, 602)
        Me.WB.TabIndex = 1
        Me.WB.WebBrowserShortcutsEnabled = False
        '
        'ToolTip
        '
        Me.ToolTip.AutoPopDelay = 5000
        Me.ToolTip.InitialDelay = 700
        Me.ToolTip.ReshowDelay = 100
        '
        'BtHome
        '
        Me.BtHome.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtHome.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtHome.ForeColor = System.Drawing.SystemColors.WindowText
        Me.BtHome.Location = New System.Drawing.Point(719, 630)
        Me.BtHome.Name = "BtHome"
        Me.BtHome.Size = New System.Drawing.Size(80, 26)
        Me.BtHome.TabIndex = 19
        Me.BtHome.Text = "Khởi tạo"
        Me.ToolTip.SetToolTip(Me.BtHome, "Danh mục ban đầu")
        Me.BtHome.UseVisualStyleBackColor = True
        '
        'FrmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(984, 670)
        Me.Controls.Add(Me.BtHome)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ComTangdan)
        Me.Controls.Add(Me.ComSapxep)
        Me.Controls.Add(Me.TxtTrang)
        Me.Controls.Add(Me.BtEnd)
        Me.Controls.Add(Me.BtNext)
        Me.Controls.Add(Me.BtBack)
        Me.Controls.Add(Me.BtBegin)
        Me.Controls.Add(Me.BtSearch)
        Me.Controls.Add(Me.BtQuit)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimumSize = New System.Drawing.Size(1000, 229)
        Me.Name = "FrmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "EBOOKLIB ©OBMEZA 29-06-2022 - PHẦN MỀM HỖ TRỢ ĐỌC TÀI LIỆU DẠNG TỆP PDF CÓ KIỂM S" & _
            "OÁT"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TxtTrang As System.Windows.Forms.TextBox
    Friend WithEvents BtEnd As System.Windows.Forms.Button
    Friend WithEvents BtNext As System.Windows.Forms.Button
    Friend WithEvents BtBack As System.Windows.Forms.Button
    Friend WithEvents BtBegin As System.Windows.Forms.Button
    Friend WithEvents BtSearch As System.Windows.Forms.Button
    Friend WithEvents BtQuit As System.Windows.Forms.Button
    Friend WithEvents ComSapxep As System.Windows.Forms.ComboBox
    Friend WithEvents ComTangdan As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents WB As System.Windows.Forms.WebBrowser
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents BtHome As System.Windows.Forms.Button
End Class

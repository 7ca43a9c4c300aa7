<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmView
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmView))
        Me.BtCancel = New System.Windows.Forms.Button()
        Me.WB = New System.Windows.Forms.WebBrowser()
        Me.PicBiaSach = New System.Windows.Forms.PictureBox()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        CType(Me.PicBiaSach, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'BtCancel
        '
        Me.BtCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtCancel.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtCancel.ForeColor = System.Drawing.Color.Red
        Me.BtCancel.Location = New System.Drawing.Point(784, 297)
        Me.BtCancel.Name = "BtCancel"
        Me.BtCancel.Size = New System.Drawing.Size(86, 27)
        Me.BtCancel.TabIndex = 27
        Me.BtCancel.TabStop = False
        Me.BtCancel.Text = "Đóng lại"
        Me.ToolTip.SetToolTip(Me.BtCancel, "Quay lại màn hình chính")
        Me.BtCancel.UseVisualStyleBackColor = True
        '
        'WB
        '
        Me.WB.AllowWebBrowserDrop = False
        Me.WB.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.WB.IsWebBrowserContextMenuEnabled = False
        Me.WB.Location = New System.Drawing.Point(171, 14)
        Me.WB.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WB.Name = "WB"
        Me.WB.ScrollBarsEnabled = False
        Me.WB.Size = New System.Drawing.Size(699, 266)
        Me.WB.TabIndex = 0
        Me.WB.Url = New System.Uri("", System.UriKind.Relative)
        Me.WB.WebBrowserShortcutsEnabled = False
        '
        'PicBiaSach
        '
        Me.PicBiaSach.BackColor = System.Drawing.SystemColors.ControlLight
        Me.PicBiaSach.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBiaSach.Location = New System.Drawing.Point(2, 2)
        Me.PicBiaSach.Name = "PicBiaSach"
        Me.PicBiaSach.Size = New System.Drawing.Size(145, 216)
        Me.PicBiaSach.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicBiaSach.TabIndex = 31
        Me.PicBiaSach.TabStop = False
        Me.ToolTip.SetToolTip(Me.PicBiaSach, "Nháy vào để xem nội dung !")
        Me.ToolTip.AutoPopDelay = 5000
        Me.ToolTip.InitialDelay = 700
        Me.ToolTip.ReshowDelay = 100
        '
        'Label
        '
        Me.Label.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label.AutoSize = True
        Me.Label.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label.ForeColor = System.Drawing.Color.Red
        Me.Label.Location = New System.Drawing.Point(14, 303)
        Me.Label.Name = "Label"
        Me.Label.Size = New System.Drawing.Size(466, 14)
        Me.Label.TabIndex = 0
        Me.Label.Text = "Lượt đọc đầu tiên có thể mất nhiều thời gian để tải dữ liệu. Xin vui lòng chờ đợi " & _
            "!..."
        Me.Label.Visible = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Panel1)
        Me.Panel2.Controls.Add(Me.BtCancel)
        Me.Panel2.Controls.Add(Me.Button1)
        Me.Panel2.Controls.Add(Me.WB)
        Me.Panel2.Controls.Add(Me.Label)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(884, 341)
        Me.Panel2.TabIndex = 32
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Panel1.Controls.Add(Me.PicBiaSach)
        Me.Panel1.Location = New System.Drawing.Point(14, 14)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(149, 220)
        Me.Panel1.TabIndex = 33
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.Location = New System.Drawing.Point(801, 304)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(30, 13)
        Me.Button1.TabIndex = 0
        Me.Button1.UseVisualStyleBackColor = True
        '
        'FrmView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(884, 341)
        Me.Controls.Add(Me.Panel2)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(800, 350)
        Me.Name = "FrmView"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "EboookLib - Trình bày dữ liệu"
        CType(Me.PicBiaSach, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BtCancel As System.Windows.Forms.Button
    Friend WithEvents WB As System.Windows.Forms.WebBrowser
    Friend WithEvents PicBiaSach As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents Label As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel

End Class

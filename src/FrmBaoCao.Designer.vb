<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmBaoCao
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmBaoCao))
        Me.BtCancel = New System.Windows.Forms.Button
        Me.BtOk = New System.Windows.Forms.Button
        Me.LabelMess = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'BtCancel
        '
        Me.BtCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtCancel.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtCancel.ForeColor = System.Drawing.Color.Red
        Me.BtCancel.Location = New System.Drawing.Point(97, 106)
        Me.BtCancel.Name = "BtCancel"
        Me.BtCancel.Size = New System.Drawing.Size(85, 26)
        Me.BtCancel.TabIndex = 4
        Me.BtCancel.Text = "Hủy bỏ"
        Me.BtCancel.UseVisualStyleBackColor = True
        '
        'BtOk
        '
        Me.BtOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtOk.Cursor = System.Windows.Forms.Cursors.Default
        Me.BtOk.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtOk.ForeColor = System.Drawing.SystemColors.WindowText
        Me.BtOk.Location = New System.Drawing.Point(12, 106)
        Me.BtOk.Name = "BtOk"
        Me.BtOk.Size = New System.Drawing.Size(85, 26)
        Me.BtOk.TabIndex = 5
        Me.BtOk.Text = "Thực hiện"
        Me.BtOk.UseVisualStyleBackColor = True
        '
        'LabelMess
        '
        Me.LabelMess.AutoSize = True
        Me.LabelMess.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMess.ForeColor = System.Drawing.Color.Navy
        Me.LabelMess.Location = New System.Drawing.Point(10, 20)
        Me.LabelMess.Name = "LabelMess"
        Me.LabelMess.Size = New System.Drawing.Size(35, 14)
        Me.LabelMess.TabIndex = 7
        Me.LabelMess.Text = "Label"
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.Location = New System.Drawing.Point(152, 112)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(19, 14)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'FrmBaoCao
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(194, 144)
        Me.Controls.Add(Me.BtCancel)
        Me.Controls.Add(Me.LabelMess)
        Me.Controls.Add(Me.BtOk)
        Me.Controls.Add(Me.Button1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmBaoCao"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Thông báo"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BtCancel As System.Windows.Forms.Button
    Friend WithEvents BtOk As System.Windows.Forms.Button
    Friend WithEvents LabelMess As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class

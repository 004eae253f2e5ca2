<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AddStartup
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
        Me.Lb = New System.Windows.Forms.Label
        Me.TB = New System.Windows.Forms.TextBox
        Me.Butsl = New System.Windows.Forms.Button
        Me.GB = New System.Windows.Forms.GroupBox
        Me.RB1 = New System.Windows.Forms.RadioButton
        Me.RB2 = New System.Windows.Forms.RadioButton
        Me.RB3 = New System.Windows.Forms.RadioButton
        Me.RB4 = New System.Windows.Forms.RadioButton
        Me.Butok = New System.Windows.Forms.Button
        Me.OFD = New System.Windows.Forms.OpenFileDialog
        Me.GB.SuspendLayout()
        Me.SuspendLayout()
        '
        'Lb
        '
        Me.Lb.AutoSize = True
        Me.Lb.Location = New System.Drawing.Point(12, 15)
        Me.Lb.Name = "Lb"
        Me.Lb.Size = New System.Drawing.Size(60, 13)
        Me.Lb.TabIndex = 0
        Me.Lb.Text = "Đường dẫn:"
        '
        'TB
        '
        Me.TB.Location = New System.Drawing.Point(84, 12)
        Me.TB.Name = "TB"
        Me.TB.Size = New System.Drawing.Size(206, 20)
        Me.TB.TabIndex = 1
        '
        'Butsl
        '
        Me.Butsl.Location = New System.Drawing.Point(296, 10)
        Me.Butsl.Name = "Butsl"
        Me.Butsl.Size = New System.Drawing.Size(75, 23)
        Me.Butsl.TabIndex = 2
        Me.Butsl.Text = "Duyệt"
        Me.Butsl.UseVisualStyleBackColor = True
        '
        'GB
        '
        Me.GB.Controls.Add(Me.RB1)
        Me.GB.Controls.Add(Me.RB2)
        Me.GB.Controls.Add(Me.RB3)
        Me.GB.Controls.Add(Me.RB4)
        Me.GB.Location = New System.Drawing.Point(12, 42)
        Me.GB.Name = "GB"
        Me.GB.Size = New System.Drawing.Size(359, 116)
        Me.GB.TabIndex = 3
        Me.GB.TabStop = False
        Me.GB.Text = "Kiểu khởi động"
        '
        'RB1
        '
        Me.RB1.AutoSize = True
        Me.RB1.Checked = True
        Me.RB1.Location = New System.Drawing.Point(12, 19)
        Me.RB1.Name = "RB1"
        Me.RB1.Size = New System.Drawing.Size(200, 17)
        Me.RB1.TabIndex = 0
        Me.RB1.TabStop = True
        Me.RB1.Text = "Thư mục khởi động\Tất cả người dùng"
        Me.RB1.UseVisualStyleBackColor = True
        '
        'RB2
        '
        Me.RB2.AutoSize = True
        Me.RB2.Location = New System.Drawing.Point(12, 42)
        Me.RB2.Name = "RB2"
        Me.RB2.Size = New System.Drawing.Size(200, 17)
        Me.RB2.TabIndex = 1
        Me.RB2.Text = "Thư mục khởi động\Của riêng bạn"
        Me.RB2.UseVisualStyleBackColor = True
        '
        'RB3
        '
        Me.RB3.AutoSize = True
        Me.RB3.Location = New System.Drawing.Point(12, 65)
        Me.RB3.Name = "RB3"
        Me.RB3.Size = New System.Drawing.Size(200, 17)
        Me.RB3.TabIndex = 2
        Me.RB3.Text = "Registry\Tất cả người dùng\Run"
        Me.RB3.UseVisualStyleBackColor = True
        '
        'RB4
        '
        Me.RB4.AutoSize = True
        Me.RB4.Location = New System.Drawing.Point(12, 88)
        Me.RB4.Name = "RB4"
        Me.RB4.Size = New System.Drawing.Size(200, 17)
        Me.RB4.TabIndex = 3
        Me.RB4.Text = "Registry\Của riêng bạn\Run"
        Me.RB4.UseVisualStyleBackColor = True
        '
        'Butok
        '
        Me.Butok.Location = New System.Drawing.Point(296, 166)
        Me.Butok.Name = "Butok"
        Me.Butok.Size = New System.Drawing.Size(75, 23)
        Me.Butok.TabIndex = 4
        Me.Butok.Text = "OK"
        Me.Butok.UseVisualStyleBackColor = True
        '
        'OFD
        '
        Me.OFD.Filter = "Chương trình|*.exe|Tất cả tệp|*.*"
        '
        'AddStartup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(383, 201)
        Me.Controls.Add(Me.Butok)
        Me.Controls.Add(Me.GB)
        Me.Controls.Add(Me.Butsl)
        Me.Controls.Add(Me.TB)
        Me.Controls.Add(Me.Lb)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AddStartup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Thêm khởi động"
        Me.GB.ResumeLayout(False)
        Me.GB.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Lb As System.Windows.Forms.Label
    Friend WithEvents TB As System.Windows.Forms.TextBox
    Friend WithEvents Butsl As System.Windows.Forms.Button
    Friend WithEvents GB As System.Windows.Forms.GroupBox
    Friend WithEvents RB1 As System.Windows.Forms.RadioButton
    Friend WithEvents RB2 As System.Windows.Forms.RadioButton
    Friend WithEvents RB3 As System.Windows.Forms.RadioButton
    Friend WithEvents RB4 As System.Windows.Forms.RadioButton
    Friend WithEvents Butok As System.Windows.Forms.Button
    Friend WithEvents OFD As System.Windows.Forms.OpenFileDialog

End Class

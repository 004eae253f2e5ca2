<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StartUp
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
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Tất cả người dùng")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Của riêng bạn")
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Thư mục khởi động", New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2})
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Run")
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Run Once")
        Dim TreeNode6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("AppInit_DLLs")
        Dim TreeNode7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Tất cả người dùng", New System.Windows.Forms.TreeNode() {TreeNode4, TreeNode5, TreeNode6})
        Dim TreeNode8 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Run")
        Dim TreeNode9 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Run Once")
        Dim TreeNode10 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Của riêng bạn", New System.Windows.Forms.TreeNode() {TreeNode8, TreeNode9})
        Dim TreeNode11 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Registry", New System.Windows.Forms.TreeNode() {TreeNode7, TreeNode10})
        Dim TreeNode12 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Tất cả", New System.Windows.Forms.TreeNode() {TreeNode3, TreeNode11})
        Me.LV = New System.Windows.Forms.ListView
        Me.CHname = New System.Windows.Forms.ColumnHeader
        Me.CHpath = New System.Windows.Forms.ColumnHeader
        Me.CH3 = New System.Windows.Forms.ColumnHeader
        Me.IL = New System.Windows.Forms.ImageList(Me.components)
        Me.TV = New System.Windows.Forms.TreeView
        Me.SC = New System.Windows.Forms.SplitContainer
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.PB = New System.Windows.Forms.PictureBox
        Me.TB = New System.Windows.Forms.TextBox
        Me.Butdel = New System.Windows.Forms.Button
        Me.Butrun = New System.Windows.Forms.Button
        Me.Butadd = New System.Windows.Forms.Button
        Me.Butrefresh = New System.Windows.Forms.Button
        Me.Butopendir = New System.Windows.Forms.Button
        Me.SC.Panel1.SuspendLayout()
        Me.SC.Panel2.SuspendLayout()
        Me.SC.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.PB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LV
        '
        Me.LV.CheckBoxes = True
        Me.LV.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHname, Me.CHpath, Me.CH3})
        Me.LV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LV.FullRowSelect = True
        Me.LV.GridLines = True
        Me.LV.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.LV.HideSelection = False
        Me.LV.Location = New System.Drawing.Point(0, 0)
        Me.LV.MultiSelect = False
        Me.LV.Name = "LV"
        Me.LV.Size = New System.Drawing.Size(413, 288)
        Me.LV.SmallImageList = Me.IL
        Me.LV.TabIndex = 0
        Me.LV.UseCompatibleStateImageBehavior = False
        Me.LV.View = System.Windows.Forms.View.Details
        '
        'CHname
        '
        Me.CHname.Text = "Tên"
        Me.CHname.Width = 101
        '
        'CHpath
        '
        Me.CHpath.Text = "Đường dẫn"
        Me.CHpath.Width = 300
        '
        'CH3
        '
        Me.CH3.Text = "Kiểu khởi động"
        '
        'IL
        '
        Me.IL.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.IL.ImageSize = New System.Drawing.Size(16, 16)
        Me.IL.TransparentColor = System.Drawing.Color.Transparent
        '
        'TV
        '
        Me.TV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TV.HideSelection = False
        Me.TV.Location = New System.Drawing.Point(0, 0)
        Me.TV.Name = "TV"
        TreeNode1.Name = "alluser"
        TreeNode1.Text = "Tất cả người dùng"
        TreeNode2.Name = "user"
        TreeNode2.Text = "Của riêng bạn"
        TreeNode3.Name = "startupfolder"
        TreeNode3.Text = "Thư mục khởi động"
        TreeNode4.Name = "Run"
        TreeNode4.Text = "Run"
        TreeNode5.Name = "runonce"
        TreeNode5.Text = "Run Once"
        TreeNode6.Name = "AppInit_DLLs"
        TreeNode6.Text = "AppInit_DLLs"
        TreeNode7.Name = "alluser"
        TreeNode7.Text = "Tất cả người dùng"
        TreeNode8.Name = "Run"
        TreeNode8.Text = "Run"
        TreeNode9.Name = "runonce"
        TreeNode9.Text = "Run Once"
        TreeNode10.Name = "user"
        TreeNode10.Text = "Của riêng bạn"
        TreeNode11.Name = "registry"
        TreeNode11.Text = "Registry"
        TreeNode12.Name = "all"
        TreeNode12.Text = "Tất cả"
        Me.TV.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode12})
        Me.TV.Size = New System.Drawing.Size(177, 384)
        Me.TV.TabIndex = 1
        '
        'SC
        '
        Me.SC.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SC.Location = New System.Drawing.Point(0, 0)
        Me.SC.Name = "SC"
        '
        'SC.Panel1
        '
        Me.SC.Panel1.Controls.Add(Me.TV)
        '
        'SC.Panel2
        '
        Me.SC.Panel2.Controls.Add(Me.SplitContainer1)
        Me.SC.Size = New System.Drawing.Size(594, 384)
        Me.SC.SplitterDistance = 177
        Me.SC.TabIndex = 2
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.LV)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.PB)
        Me.SplitContainer1.Panel2.Controls.Add(Me.TB)
        Me.SplitContainer1.Size = New System.Drawing.Size(413, 384)
        Me.SplitContainer1.SplitterDistance = 288
        Me.SplitContainer1.TabIndex = 0
        '
        'PB
        '
        Me.PB.Location = New System.Drawing.Point(3, 2)
        Me.PB.Name = "PB"
        Me.PB.Size = New System.Drawing.Size(32, 32)
        Me.PB.TabIndex = 1
        Me.PB.TabStop = False
        '
        'TB
        '
        Me.TB.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TB.Location = New System.Drawing.Point(41, 0)
        Me.TB.Multiline = True
        Me.TB.Name = "TB"
        Me.TB.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TB.Size = New System.Drawing.Size(372, 92)
        Me.TB.TabIndex = 0
        '
        'Butdel
        '
        Me.Butdel.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Butdel.Location = New System.Drawing.Point(422, 390)
        Me.Butdel.Name = "Butdel"
        Me.Butdel.Size = New System.Drawing.Size(75, 23)
        Me.Butdel.TabIndex = 3
        Me.Butdel.Text = "Xóa"
        Me.Butdel.UseVisualStyleBackColor = True
        '
        'Butrun
        '
        Me.Butrun.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Butrun.Location = New System.Drawing.Point(340, 390)
        Me.Butrun.Name = "Butrun"
        Me.Butrun.Size = New System.Drawing.Size(75, 23)
        Me.Butrun.TabIndex = 4
        Me.Butrun.Text = "Chạy"
        Me.Butrun.UseVisualStyleBackColor = True
        '
        'Butadd
        '
        Me.Butadd.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Butadd.Location = New System.Drawing.Point(178, 390)
        Me.Butadd.Name = "Butadd"
        Me.Butadd.Size = New System.Drawing.Size(75, 23)
        Me.Butadd.TabIndex = 5
        Me.Butadd.Text = "Thêm"
        Me.Butadd.UseVisualStyleBackColor = True
        '
        'Butrefresh
        '
        Me.Butrefresh.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Butrefresh.Location = New System.Drawing.Point(97, 390)
        Me.Butrefresh.Name = "Butrefresh"
        Me.Butrefresh.Size = New System.Drawing.Size(75, 23)
        Me.Butrefresh.TabIndex = 6
        Me.Butrefresh.Text = "Làm tươi"
        Me.Butrefresh.UseVisualStyleBackColor = True
        '
        'Butopendir
        '
        Me.Butopendir.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Butopendir.Location = New System.Drawing.Point(259, 390)
        Me.Butopendir.Name = "Butopendir"
        Me.Butopendir.Size = New System.Drawing.Size(75, 23)
        Me.Butopendir.TabIndex = 7
        Me.Butopendir.Text = "Duyệt"
        Me.Butopendir.UseVisualStyleBackColor = True
        '
        'StartUp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(594, 425)
        Me.Controls.Add(Me.Butopendir)
        Me.Controls.Add(Me.Butrefresh)
        Me.Controls.Add(Me.Butadd)
        Me.Controls.Add(Me.Butrun)
        Me.Controls.Add(Me.Butdel)
        Me.Controls.Add(Me.SC)
        Me.DoubleBuffered = True
        Me.Name = "StartUp"
        Me.Text = "RegToy - StartUp Manager"
        Me.SC.Panel1.ResumeLayout(False)
        Me.SC.Panel2.ResumeLayout(False)
        Me.SC.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.PB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LV As System.Windows.Forms.ListView
    Friend WithEvents CHname As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHpath As System.Windows.Forms.ColumnHeader
    Friend WithEvents TV As System.Windows.Forms.TreeView
    Friend WithEvents SC As System.Windows.Forms.SplitContainer
    Friend WithEvents Butdel As System.Windows.Forms.Button
    Friend WithEvents Butrun As System.Windows.Forms.Button
    Friend WithEvents Butadd As System.Windows.Forms.Button
    Friend WithEvents Butrefresh As System.Windows.Forms.Button
    Friend WithEvents Butopendir As System.Windows.Forms.Button
    Friend WithEvents CH3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents TB As System.Windows.Forms.TextBox
    Friend WithEvents PB As System.Windows.Forms.PictureBox
    Friend WithEvents IL As System.Windows.Forms.ImageList

End Class

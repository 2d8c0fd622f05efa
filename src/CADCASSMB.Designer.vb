<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CADCASSMB
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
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

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CADCASSMB))
        Me.TreeView1 = New System.Windows.Forms.TreeView
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.全部展开ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.全部折叠ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.退出ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.颜色配置ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.黑色经典ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.红粉佳人ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.紫气东来ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.蓝色妖姬ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.自选背景ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.自选文字ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TreeView1
        '
        Me.TreeView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.TreeView1.BackColor = System.Drawing.Color.Black
        Me.TreeView1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.TreeView1.ForeColor = System.Drawing.Color.Lime
        Me.TreeView1.ItemHeight = 18
        Me.TreeView1.Location = New System.Drawing.Point(0, 18)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.Size = New System.Drawing.Size(200, 276)
        Me.TreeView1.TabIndex = 0
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.全部展开ToolStripMenuItem, Me.全部折叠ToolStripMenuItem, Me.颜色配置ToolStripMenuItem, Me.退出ToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(153, 114)
        '
        '全部展开ToolStripMenuItem
        '
        Me.全部展开ToolStripMenuItem.Name = "全部展开ToolStripMenuItem"
        Me.全部展开ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.全部展开ToolStripMenuItem.Text = "全部展开"
        '
        '全部折叠ToolStripMenuItem
        '
        Me.全部折叠ToolStripMenuItem.Name = "全部折叠ToolStripMenuItem"
        Me.全部折叠ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.全部折叠ToolStripMenuItem.Text = "全部折叠"
        '
        '退出ToolStripMenuItem
        '
        Me.退出ToolStripMenuItem.Name = "退出ToolStripMenuItem"
        Me.退出ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.退出ToolStripMenuItem.Text = "退出"
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'Timer2
        '
        Me.Timer2.Interval = 1000
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Lime
        Me.Label1.Location = New System.Drawing.Point(-2, 297)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(190, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "示例工作室制作【QQ10000】"
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Lime
        Me.Label2.Location = New System.Drawing.Point(0, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(200, 15)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "CAD2006快捷命令【V1.1】"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "select.png")
        Me.ImageList1.Images.SetKeyName(1, "选择移动1.png")
        '
        '颜色配置ToolStripMenuItem
        '
        Me.颜色配置ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.黑色经典ToolStripMenuItem, Me.红粉佳人ToolStripMenuItem, Me.紫气东来ToolStripMenuItem, Me.蓝色妖姬ToolStripMenuItem, Me.自选背景ToolStripMenuItem, Me.自选文字ToolStripMenuItem})
        Me.颜色配置ToolStripMenuItem.Name = "颜色配置ToolStripMenuItem"
        Me.颜色配置ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.颜色配置ToolStripMenuItem.Text = "颜色配置"
        '
        '黑色经典ToolStripMenuItem
        '
        Me.黑色经典ToolStripMenuItem.Name = "黑色经典ToolStripMenuItem"
        Me.黑色经典ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.黑色经典ToolStripMenuItem.Text = "黑色经典"
        '
        '红粉佳人ToolStripMenuItem
        '
        Me.红粉佳人ToolStripMenuItem.Name = "红粉佳人ToolStripMenuItem"
        Me.红粉佳人ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.红粉佳人ToolStripMenuItem.Text = "红粉佳人"
        '
        '紫气东来ToolStripMenuItem
        '
        Me.紫气东来ToolStripMenuItem.Name = "紫气东来ToolStripMenuItem"
        Me.紫气东来ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.紫气东来ToolStripMenuItem.Text = "紫气东来"
        '
        '蓝色妖姬ToolStripMenuItem
        '
        Me.蓝色妖姬ToolStripMenuItem.Name = "蓝色妖姬ToolStripMenuItem"
        Me.蓝色妖姬ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.蓝色妖姬ToolStripMenuItem.Text = "蓝色妖姬"
        '
        '自选背景ToolStripMenuItem
        '
        Me.自选背景ToolStripMenuItem.Name = "自选背景ToolStripMenuItem"
        Me.自选背景ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.自选背景ToolStripMenuItem.Text = "自选背景"
        '
        '自选文字ToolStripMenuItem
        '
        Me.自选文字ToolStripMenuItem.Name = "自选文字ToolStripMenuItem"
        Me.自选文字ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.自选文字ToolStripMenuItem.Text = "自选文字"
        '
        'CADCASSMB
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(200, 315)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TreeView1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CADCASSMB"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CAD工具面板"
        Me.TopMost = True
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 全部展开ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 全部折叠ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 退出ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents 颜色配置ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 黑色经典ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 红粉佳人ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 紫气东来ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 蓝色妖姬ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 自选背景ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 自选文字ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
End Class

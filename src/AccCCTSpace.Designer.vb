<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AccCCTSpace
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
        Dim TreeNode10 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("新增")
        Dim TreeNode11 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("管理")
        Dim TreeNode12 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("客户", New System.Windows.Forms.TreeNode() {TreeNode10, TreeNode11})
        Dim TreeNode13 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("新增")
        Dim TreeNode14 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("管理")
        Dim TreeNode15 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("收支账户", New System.Windows.Forms.TreeNode() {TreeNode13, TreeNode14})
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.TreeViewWorkNavi = New System.Windows.Forms.TreeView()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.TreeViewWorkNavi)
        Me.SplitContainer1.Size = New System.Drawing.Size(872, 509)
        Me.SplitContainer1.SplitterDistance = 135
        Me.SplitContainer1.TabIndex = 0
        '
        'TreeViewWorkNavi
        '
        Me.TreeViewWorkNavi.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeViewWorkNavi.ItemHeight = 22
        Me.TreeViewWorkNavi.Location = New System.Drawing.Point(0, 0)
        Me.TreeViewWorkNavi.Name = "TreeViewWorkNavi"
        TreeNode10.Name = "UserAdd"
        TreeNode10.Text = "新增"
        TreeNode11.Name = "UserManage"
        TreeNode11.Text = "管理"
        TreeNode12.Name = "User"
        TreeNode12.Text = "客户"
        TreeNode13.Name = "BankAdd"
        TreeNode13.Text = "新增"
        TreeNode14.Name = "BankManage"
        TreeNode14.Text = "管理"
        TreeNode15.Name = "Bank"
        TreeNode15.Text = "收支账户"
        Me.TreeViewWorkNavi.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode12, TreeNode15})
        Me.TreeViewWorkNavi.Size = New System.Drawing.Size(135, 509)
        Me.TreeViewWorkNavi.TabIndex = 1
        '
        'AccCCTSpace
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(872, 509)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Name = "AccCCTSpace"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AccCCTSpace"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TreeViewWorkNavi As System.Windows.Forms.TreeView
    Public WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
End Class

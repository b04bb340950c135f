<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class AccTypeSpace
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("新增")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("管理")
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("收入科目", New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2})
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("新增")
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("管理")
        Dim TreeNode6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("支出科目", New System.Windows.Forms.TreeNode() {TreeNode4, TreeNode5})
        Dim TreeNode7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("新增")
        Dim TreeNode8 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("管理")
        Dim TreeNode9 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("经手人", New System.Windows.Forms.TreeNode() {TreeNode7, TreeNode8})
        Dim TreeNode10 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("新增")
        Dim TreeNode11 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("管理")
        Dim TreeNode12 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("支付方式", New System.Windows.Forms.TreeNode() {TreeNode10, TreeNode11})
        Dim TreeNode13 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("新增")
        Dim TreeNode14 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("管理")
        Dim TreeNode15 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("凭证", New System.Windows.Forms.TreeNode() {TreeNode13, TreeNode14})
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
        Me.SplitContainer1.Size = New System.Drawing.Size(935, 552)
        Me.SplitContainer1.SplitterDistance = 138
        Me.SplitContainer1.TabIndex = 0
        Me.SplitContainer1.TabStop = False
        '
        'TreeViewWorkNavi
        '
        Me.TreeViewWorkNavi.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeViewWorkNavi.ItemHeight = 22
        Me.TreeViewWorkNavi.Location = New System.Drawing.Point(0, 0)
        Me.TreeViewWorkNavi.Name = "TreeViewWorkNavi"
        TreeNode1.Name = "InCAdd"
        TreeNode1.Text = "新增"
        TreeNode2.Name = "InCManage"
        TreeNode2.Text = "管理"
        TreeNode3.Name = "InC"
        TreeNode3.Text = "收入科目"
        TreeNode4.Name = "OutCAdd"
        TreeNode4.Text = "新增"
        TreeNode5.Name = "OutCManage"
        TreeNode5.Text = "管理"
        TreeNode6.Name = "OutC"
        TreeNode6.Text = "支出科目"
        TreeNode7.Name = "HandlerAdd"
        TreeNode7.Text = "新增"
        TreeNode8.Name = "HandlerManage"
        TreeNode8.Text = "管理"
        TreeNode9.Name = "Handler"
        TreeNode9.Text = "经手人"
        TreeNode10.Name = "payTypeAdd"
        TreeNode10.Text = "新增"
        TreeNode11.Name = "payTypeManage"
        TreeNode11.Text = "管理"
        TreeNode12.Name = "payType"
        TreeNode12.Text = "支付方式"
        TreeNode13.Name = "VoucherAdd"
        TreeNode13.Text = "新增"
        TreeNode14.Name = "VoucherManage"
        TreeNode14.Text = "管理"
        TreeNode15.Name = "Voucher"
        TreeNode15.Text = "凭证"
        Me.TreeViewWorkNavi.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode3, TreeNode6, TreeNode9, TreeNode12, TreeNode15})
        Me.TreeViewWorkNavi.Size = New System.Drawing.Size(138, 552)
        Me.TreeViewWorkNavi.TabIndex = 0
        '
        'AccTypeSpace
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(935, 552)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Name = "AccTypeSpace"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "基础信息管理"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TreeViewWorkNavi As System.Windows.Forms.TreeView
    Public WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
End Class

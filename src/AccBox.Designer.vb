<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AccBox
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
        Dim TreeNode14 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("账套分析")
        Dim TreeNode15 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("账套信息")
        Dim TreeNode16 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("客户账务")
        Dim TreeNode17 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("新增")
        Dim TreeNode18 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("明细")
        Dim TreeNode19 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("账务", New System.Windows.Forms.TreeNode() {TreeNode17, TreeNode18})
        Dim TreeNode20 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("新增")
        Dim TreeNode21 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("管理")
        Dim TreeNode22 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("账本", 5, 5, New System.Windows.Forms.TreeNode() {TreeNode20, TreeNode21})
        Dim TreeNode23 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("新增")
        Dim TreeNode24 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("管理")
        Dim TreeNode25 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("频道", 3, 3, New System.Windows.Forms.TreeNode() {TreeNode23, TreeNode24})
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.TreeViewWorkNavi = New System.Windows.Forms.TreeView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtBankKey = New System.Windows.Forms.ComboBox()
        Me.txtcueKey = New System.Windows.Forms.ComboBox()
        Me.txtCnlKey = New System.Windows.Forms.ComboBox()
        Me.txtsubjectKeyIn = New System.Windows.Forms.ComboBox()
        Me.txtsubjectKeyOut = New System.Windows.Forms.ComboBox()
        Me.txtpayTypeKey = New System.Windows.Forms.ComboBox()
        Me.txthandlerKey = New System.Windows.Forms.ComboBox()
        Me.txtvoucherKey = New System.Windows.Forms.ComboBox()
        Me.txtBookKey = New System.Windows.Forms.ComboBox()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.AutoScroll = True
        Me.SplitContainer1.Panel1.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.SplitContainer1.Panel1.Controls.Add(Me.TreeViewWorkNavi)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel1)
        Me.SplitContainer1.Size = New System.Drawing.Size(897, 584)
        Me.SplitContainer1.SplitterDistance = 137
        Me.SplitContainer1.TabIndex = 0
        '
        'TreeViewWorkNavi
        '
        Me.TreeViewWorkNavi.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TreeViewWorkNavi.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeViewWorkNavi.FullRowSelect = True
        Me.TreeViewWorkNavi.ItemHeight = 22
        Me.TreeViewWorkNavi.Location = New System.Drawing.Point(0, 0)
        Me.TreeViewWorkNavi.Name = "TreeViewWorkNavi"
        TreeNode14.Name = "AccBoxAnalyse"
        TreeNode14.Text = "账套分析"
        TreeNode15.Name = "AccBoxUpd"
        TreeNode15.Text = "账套信息"
        TreeNode16.Name = "AccAccManage"
        TreeNode16.Text = "客户账务"
        TreeNode17.Name = "AccAccAdd"
        TreeNode17.Text = "新增"
        TreeNode18.Name = "AccAccRecord"
        TreeNode18.Text = "明细"
        TreeNode19.Name = "AccAcc"
        TreeNode19.Text = "账务"
        TreeNode20.Name = "AccBookBookAdd"
        TreeNode20.Text = "新增"
        TreeNode21.Name = "AccBookBookManage"
        TreeNode21.Text = "管理"
        TreeNode22.ImageIndex = 5
        TreeNode22.Name = "AccBookBook"
        TreeNode22.SelectedImageIndex = 5
        TreeNode22.Text = "账本"
        TreeNode23.Name = "AccBookChnnlAdd"
        TreeNode23.Text = "新增"
        TreeNode24.Name = "AccBookChnnlManage"
        TreeNode24.Text = "管理"
        TreeNode25.ImageIndex = 3
        TreeNode25.Name = "AccBookChnnl"
        TreeNode25.SelectedImageIndex = 3
        TreeNode25.Text = "频道"
        Me.TreeViewWorkNavi.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode14, TreeNode15, TreeNode16, TreeNode19, TreeNode22, TreeNode25})
        Me.TreeViewWorkNavi.Size = New System.Drawing.Size(137, 584)
        Me.TreeViewWorkNavi.TabIndex = 12
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.txtBankKey)
        Me.Panel1.Controls.Add(Me.txtcueKey)
        Me.Panel1.Controls.Add(Me.txtCnlKey)
        Me.Panel1.Controls.Add(Me.txtsubjectKeyIn)
        Me.Panel1.Controls.Add(Me.txtsubjectKeyOut)
        Me.Panel1.Controls.Add(Me.txtpayTypeKey)
        Me.Panel1.Controls.Add(Me.txthandlerKey)
        Me.Panel1.Controls.Add(Me.txtvoucherKey)
        Me.Panel1.Controls.Add(Me.txtBookKey)
        Me.Panel1.Location = New System.Drawing.Point(64, 60)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(433, 228)
        Me.Panel1.TabIndex = 0
        Me.Panel1.Visible = False
        '
        'txtBankKey
        '
        Me.txtBankKey.FormattingEnabled = True
        Me.txtBankKey.Location = New System.Drawing.Point(19, 188)
        Me.txtBankKey.Name = "txtBankKey"
        Me.txtBankKey.Size = New System.Drawing.Size(121, 20)
        Me.txtBankKey.TabIndex = 8
        '
        'txtcueKey
        '
        Me.txtcueKey.FormattingEnabled = True
        Me.txtcueKey.Location = New System.Drawing.Point(19, 61)
        Me.txtcueKey.Name = "txtcueKey"
        Me.txtcueKey.Size = New System.Drawing.Size(121, 20)
        Me.txtcueKey.TabIndex = 7
        '
        'txtCnlKey
        '
        Me.txtCnlKey.FormattingEnabled = True
        Me.txtCnlKey.Location = New System.Drawing.Point(158, 23)
        Me.txtCnlKey.Name = "txtCnlKey"
        Me.txtCnlKey.Size = New System.Drawing.Size(121, 20)
        Me.txtCnlKey.TabIndex = 6
        '
        'txtsubjectKeyIn
        '
        Me.txtsubjectKeyIn.FormattingEnabled = True
        Me.txtsubjectKeyIn.Location = New System.Drawing.Point(19, 102)
        Me.txtsubjectKeyIn.Name = "txtsubjectKeyIn"
        Me.txtsubjectKeyIn.Size = New System.Drawing.Size(121, 20)
        Me.txtsubjectKeyIn.TabIndex = 5
        '
        'txtsubjectKeyOut
        '
        Me.txtsubjectKeyOut.FormattingEnabled = True
        Me.txtsubjectKeyOut.Location = New System.Drawing.Point(158, 102)
        Me.txtsubjectKeyOut.Name = "txtsubjectKeyOut"
        Me.txtsubjectKeyOut.Size = New System.Drawing.Size(121, 20)
        Me.txtsubjectKeyOut.TabIndex = 4
        '
        'txtpayTypeKey
        '
        Me.txtpayTypeKey.FormattingEnabled = True
        Me.txtpayTypeKey.Location = New System.Drawing.Point(158, 146)
        Me.txtpayTypeKey.Name = "txtpayTypeKey"
        Me.txtpayTypeKey.Size = New System.Drawing.Size(121, 20)
        Me.txtpayTypeKey.TabIndex = 3
        '
        'txthandlerKey
        '
        Me.txthandlerKey.FormattingEnabled = True
        Me.txthandlerKey.Location = New System.Drawing.Point(19, 146)
        Me.txthandlerKey.Name = "txthandlerKey"
        Me.txthandlerKey.Size = New System.Drawing.Size(121, 20)
        Me.txthandlerKey.TabIndex = 2
        '
        'txtvoucherKey
        '
        Me.txtvoucherKey.FormattingEnabled = True
        Me.txtvoucherKey.Location = New System.Drawing.Point(297, 146)
        Me.txtvoucherKey.Name = "txtvoucherKey"
        Me.txtvoucherKey.Size = New System.Drawing.Size(121, 20)
        Me.txtvoucherKey.TabIndex = 1
        '
        'txtBookKey
        '
        Me.txtBookKey.FormattingEnabled = True
        Me.txtBookKey.Location = New System.Drawing.Point(19, 23)
        Me.txtBookKey.Name = "txtBookKey"
        Me.txtBookKey.Size = New System.Drawing.Size(121, 20)
        Me.txtBookKey.TabIndex = 0
        '
        'AccBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(897, 584)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Name = "AccBox"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "账套"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TreeViewWorkNavi As System.Windows.Forms.TreeView
    Public WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Public WithEvents txtCnlKey As System.Windows.Forms.ComboBox
    Public WithEvents txtsubjectKeyIn As System.Windows.Forms.ComboBox
    Public WithEvents txtsubjectKeyOut As System.Windows.Forms.ComboBox
    Public WithEvents txtpayTypeKey As System.Windows.Forms.ComboBox
    Public WithEvents txthandlerKey As System.Windows.Forms.ComboBox
    Public WithEvents txtvoucherKey As System.Windows.Forms.ComboBox
    Public WithEvents txtBookKey As System.Windows.Forms.ComboBox
    Public WithEvents txtcueKey As System.Windows.Forms.ComboBox
    Public WithEvents txtBankKey As System.Windows.Forms.ComboBox
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AccTypeAdd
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
        Me.resetExit = New System.Windows.Forms.Button()
        Me.GroupBoxAes = New System.Windows.Forms.GroupBox()
        Me.txtsseColumn = New System.Windows.Forms.TextBox()
        Me.LabelsseColumn = New System.Windows.Forms.Label()
        Me.GroupBoxBase = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtRemark = New System.Windows.Forms.TextBox()
        Me.LabelRemark = New System.Windows.Forms.Label()
        Me.txtTitle = New System.Windows.Forms.TextBox()
        Me.LabelTitle = New System.Windows.Forms.Label()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusTitle = New System.Windows.Forms.ToolStripStatusLabel()
        Me.GroupBoxAes.SuspendLayout
        Me.GroupBoxBase.SuspendLayout
        Me.StatusStrip1.SuspendLayout
        Me.SuspendLayout
        '
        'resetExit
        '
        Me.resetExit.Location = New System.Drawing.Point(259, 336)
        Me.resetExit.Name = "resetExit"
        Me.resetExit.Size = New System.Drawing.Size(93, 28)
        Me.resetExit.TabIndex = 17
        Me.resetExit.Text = "重 置"
        Me.resetExit.UseVisualStyleBackColor = true
        '
        'GroupBoxAes
        '
        Me.GroupBoxAes.Controls.Add(Me.txtsseColumn)
        Me.GroupBoxAes.Controls.Add(Me.LabelsseColumn)
        Me.GroupBoxAes.Location = New System.Drawing.Point(33, 187)
        Me.GroupBoxAes.Name = "GroupBoxAes"
        Me.GroupBoxAes.Size = New System.Drawing.Size(404, 125)
        Me.GroupBoxAes.TabIndex = 16
        Me.GroupBoxAes.TabStop = false
        Me.GroupBoxAes.Text = "数据强加密："
        '
        'txtsseColumn
        '
        Me.txtsseColumn.Location = New System.Drawing.Point(99, 24)
        Me.txtsseColumn.Multiline = true
        Me.txtsseColumn.Name = "txtsseColumn"
        Me.txtsseColumn.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtsseColumn.Size = New System.Drawing.Size(244, 87)
        Me.txtsseColumn.TabIndex = 9
        '
        'LabelsseColumn
        '
        Me.LabelsseColumn.Location = New System.Drawing.Point(4, 26)
        Me.LabelsseColumn.Name = "LabelsseColumn"
        Me.LabelsseColumn.Size = New System.Drawing.Size(92, 18)
        Me.LabelsseColumn.TabIndex = 8
        Me.LabelsseColumn.Text = "加密内容："
        Me.LabelsseColumn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBoxBase
        '
        Me.GroupBoxBase.Controls.Add(Me.Label4)
        Me.GroupBoxBase.Controls.Add(Me.txtRemark)
        Me.GroupBoxBase.Controls.Add(Me.LabelRemark)
        Me.GroupBoxBase.Controls.Add(Me.txtTitle)
        Me.GroupBoxBase.Controls.Add(Me.LabelTitle)
        Me.GroupBoxBase.Location = New System.Drawing.Point(33, 45)
        Me.GroupBoxBase.Name = "GroupBoxBase"
        Me.GroupBoxBase.Size = New System.Drawing.Size(404, 136)
        Me.GroupBoxBase.TabIndex = 15
        Me.GroupBoxBase.TabStop = false
        Me.GroupBoxBase.Text = "基本信息："
        '
        'Label4
        '
        Me.Label4.AutoSize = true
        Me.Label4.ForeColor = System.Drawing.Color.Red
        Me.Label4.Location = New System.Drawing.Point(350, 36)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(11, 12)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "*"
        '
        'txtRemark
        '
        Me.txtRemark.Location = New System.Drawing.Point(99, 67)
        Me.txtRemark.Multiline = true
        Me.txtRemark.Name = "txtRemark"
        Me.txtRemark.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtRemark.Size = New System.Drawing.Size(244, 53)
        Me.txtRemark.TabIndex = 7
        '
        'LabelRemark
        '
        Me.LabelRemark.Location = New System.Drawing.Point(4, 69)
        Me.LabelRemark.Name = "LabelRemark"
        Me.LabelRemark.Size = New System.Drawing.Size(92, 18)
        Me.LabelRemark.TabIndex = 6
        Me.LabelRemark.Text = "简介："
        Me.LabelRemark.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTitle
        '
        Me.txtTitle.Location = New System.Drawing.Point(99, 31)
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(244, 21)
        Me.txtTitle.TabIndex = 3
        '
        'LabelTitle
        '
        Me.LabelTitle.Location = New System.Drawing.Point(2, 33)
        Me.LabelTitle.Name = "LabelTitle"
        Me.LabelTitle.Size = New System.Drawing.Size(94, 17)
        Me.LabelTitle.TabIndex = 2
        Me.LabelTitle.Text = "名称："
        Me.LabelTitle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnSave
        '
        Me.btnSave.Font = New System.Drawing.Font("宋体", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134,Byte))
        Me.btnSave.Location = New System.Drawing.Point(132, 336)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(98, 29)
        Me.btnSave.TabIndex = 14
        Me.btnSave.Text = "保 存"
        Me.btnSave.UseVisualStyleBackColor = true
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Dock = System.Windows.Forms.DockStyle.Top
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusTitle})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 0)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.StatusStrip1.Size = New System.Drawing.Size(475, 22)
        Me.StatusStrip1.TabIndex = 18
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusTitle
        '
        Me.ToolStripStatusTitle.Font = New System.Drawing.Font("宋体", 9!, System.Drawing.FontStyle.Bold)
        Me.ToolStripStatusTitle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ToolStripStatusTitle.Name = "ToolStripStatusTitle"
        Me.ToolStripStatusTitle.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.ToolStripStatusTitle.Size = New System.Drawing.Size(50, 17)
        Me.ToolStripStatusTitle.Text = "Title"
        '
        'AccTypeAdd
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 12!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(475, 412)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.resetExit)
        Me.Controls.Add(Me.GroupBoxAes)
        Me.Controls.Add(Me.GroupBoxBase)
        Me.Controls.Add(Me.btnSave)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "AccTypeAdd"
        Me.Text = "新增基础信息"
        Me.GroupBoxAes.ResumeLayout(false)
        Me.GroupBoxAes.PerformLayout
        Me.GroupBoxBase.ResumeLayout(false)
        Me.GroupBoxBase.PerformLayout
        Me.StatusStrip1.ResumeLayout(false)
        Me.StatusStrip1.PerformLayout
        Me.ResumeLayout(false)
        Me.PerformLayout

    End Sub
    Friend WithEvents resetExit As System.Windows.Forms.Button
    Friend WithEvents GroupBoxAes As System.Windows.Forms.GroupBox
    Friend WithEvents txtsseColumn As System.Windows.Forms.TextBox
    Friend WithEvents LabelsseColumn As System.Windows.Forms.Label
    Friend WithEvents GroupBoxBase As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtRemark As System.Windows.Forms.TextBox
    Friend WithEvents LabelRemark As System.Windows.Forms.Label
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents LabelTitle As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusTitle As System.Windows.Forms.ToolStripStatusLabel
End Class

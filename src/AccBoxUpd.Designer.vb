<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AccBoxUpd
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

    '注意:  以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBoxAes = New System.Windows.Forms.GroupBox()
        Me.txtsseColumn = New System.Windows.Forms.TextBox()
        Me.LabelsseColumn = New System.Windows.Forms.Label()
        Me.GroupBoxBase = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtTitle = New System.Windows.Forms.TextBox()
        Me.LabelTitle = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtRemark = New System.Windows.Forms.TextBox()
        Me.LabelRemark = New System.Windows.Forms.Label()
        Me.txtAccBoxKey = New System.Windows.Forms.TextBox()
        Me.LabelKey = New System.Windows.Forms.Label()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusAddTime = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusUpdTime = New System.Windows.Forms.ToolStripStatusLabel()
        Me.GroupBoxAes.SuspendLayout()
        Me.GroupBoxBase.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBoxAes
        '
        Me.GroupBoxAes.Controls.Add(Me.txtsseColumn)
        Me.GroupBoxAes.Controls.Add(Me.LabelsseColumn)
        Me.GroupBoxAes.Location = New System.Drawing.Point(70, 216)
        Me.GroupBoxAes.Name = "GroupBoxAes"
        Me.GroupBoxAes.Size = New System.Drawing.Size(404, 125)
        Me.GroupBoxAes.TabIndex = 10
        Me.GroupBoxAes.TabStop = False
        Me.GroupBoxAes.Text = "强加密存储："
        '
        'txtsseColumn
        '
        Me.txtsseColumn.Location = New System.Drawing.Point(99, 24)
        Me.txtsseColumn.Multiline = True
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
        Me.GroupBoxBase.Controls.Add(Me.Label6)
        Me.GroupBoxBase.Controls.Add(Me.txtTitle)
        Me.GroupBoxBase.Controls.Add(Me.LabelTitle)
        Me.GroupBoxBase.Controls.Add(Me.Label4)
        Me.GroupBoxBase.Controls.Add(Me.txtRemark)
        Me.GroupBoxBase.Controls.Add(Me.LabelRemark)
        Me.GroupBoxBase.Controls.Add(Me.txtAccBoxKey)
        Me.GroupBoxBase.Controls.Add(Me.LabelKey)
        Me.GroupBoxBase.Location = New System.Drawing.Point(70, 31)
        Me.GroupBoxBase.Name = "GroupBoxBase"
        Me.GroupBoxBase.Size = New System.Drawing.Size(404, 169)
        Me.GroupBoxBase.TabIndex = 9
        Me.GroupBoxBase.TabStop = False
        Me.GroupBoxBase.Text = "基本信息："
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Red
        Me.Label6.Location = New System.Drawing.Point(350, 72)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(11, 12)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "*"
        '
        'txtTitle
        '
        Me.txtTitle.Location = New System.Drawing.Point(99, 68)
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(244, 21)
        Me.txtTitle.TabIndex = 10
        '
        'LabelTitle
        '
        Me.LabelTitle.Location = New System.Drawing.Point(2, 70)
        Me.LabelTitle.Name = "LabelTitle"
        Me.LabelTitle.Size = New System.Drawing.Size(94, 17)
        Me.LabelTitle.TabIndex = 9
        Me.LabelTitle.Text = "名称："
        Me.LabelTitle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Red
        Me.Label4.Location = New System.Drawing.Point(350, 36)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(11, 12)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "*"
        '
        'txtRemark
        '
        Me.txtRemark.Location = New System.Drawing.Point(99, 105)
        Me.txtRemark.Multiline = True
        Me.txtRemark.Name = "txtRemark"
        Me.txtRemark.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtRemark.Size = New System.Drawing.Size(244, 53)
        Me.txtRemark.TabIndex = 7
        '
        'LabelRemark
        '
        Me.LabelRemark.Location = New System.Drawing.Point(4, 107)
        Me.LabelRemark.Name = "LabelRemark"
        Me.LabelRemark.Size = New System.Drawing.Size(92, 18)
        Me.LabelRemark.TabIndex = 6
        Me.LabelRemark.Text = "简介："
        Me.LabelRemark.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAccBoxKey
        '
        Me.txtAccBoxKey.Location = New System.Drawing.Point(99, 31)
        Me.txtAccBoxKey.Name = "txtAccBoxKey"
        Me.txtAccBoxKey.ReadOnly = True
        Me.txtAccBoxKey.Size = New System.Drawing.Size(244, 21)
        Me.txtAccBoxKey.TabIndex = 3
        '
        'LabelKey
        '
        Me.LabelKey.Location = New System.Drawing.Point(2, 33)
        Me.LabelKey.Name = "LabelKey"
        Me.LabelKey.Size = New System.Drawing.Size(94, 17)
        Me.LabelKey.TabIndex = 2
        Me.LabelKey.Text = "Key："
        Me.LabelKey.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(296, 364)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(93, 28)
        Me.btnExit.TabIndex = 12
        Me.btnExit.Text = "取 消"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnSave.Location = New System.Drawing.Point(169, 364)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(98, 29)
        Me.btnSave.TabIndex = 11
        Me.btnSave.Text = "保 存"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusAddTime, Me.ToolStripStatusUpdTime})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 414)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(547, 22)
        Me.StatusStrip1.TabIndex = 13
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusAddTime
        '
        Me.ToolStripStatusAddTime.Name = "ToolStripStatusAddTime"
        Me.ToolStripStatusAddTime.Size = New System.Drawing.Size(53, 17)
        Me.ToolStripStatusAddTime.Text = "新增时间"
        '
        'ToolStripStatusUpdTime
        '
        Me.ToolStripStatusUpdTime.Name = "ToolStripStatusUpdTime"
        Me.ToolStripStatusUpdTime.Size = New System.Drawing.Size(479, 17)
        Me.ToolStripStatusUpdTime.Spring = True
        Me.ToolStripStatusUpdTime.Text = "更新时间"
        Me.ToolStripStatusUpdTime.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'AccBoxUpd
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(547, 436)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.GroupBoxAes)
        Me.Controls.Add(Me.GroupBoxBase)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "AccBoxUpd"
        Me.Text = "账套信息"
        Me.GroupBoxAes.ResumeLayout(False)
        Me.GroupBoxAes.PerformLayout()
        Me.GroupBoxBase.ResumeLayout(False)
        Me.GroupBoxBase.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBoxAes As System.Windows.Forms.GroupBox
    Friend WithEvents txtsseColumn As System.Windows.Forms.TextBox
    Friend WithEvents LabelsseColumn As System.Windows.Forms.Label
    Friend WithEvents GroupBoxBase As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtRemark As System.Windows.Forms.TextBox
    Friend WithEvents LabelRemark As System.Windows.Forms.Label
    Friend WithEvents txtAccBoxKey As System.Windows.Forms.TextBox
    Friend WithEvents LabelKey As System.Windows.Forms.Label
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents LabelTitle As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusAddTime As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusUpdTime As System.Windows.Forms.ToolStripStatusLabel
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AccAccRowUpd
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
        Me.LabelAccDay = New System.Windows.Forms.Label()
        Me.txtAccDay = New System.Windows.Forms.DateTimePicker()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.LinkLabelCnlKey = New System.Windows.Forms.LinkLabel()
        Me.txtCnlKey = New System.Windows.Forms.ComboBox()
        Me.LinkLabelBookKey = New System.Windows.Forms.LinkLabel()
        Me.txtBookKey = New System.Windows.Forms.ComboBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.txtsubjectKey = New System.Windows.Forms.ComboBox()
        Me.LinkLabelhandlerKey = New System.Windows.Forms.LinkLabel()
        Me.txthandlerKey = New System.Windows.Forms.ComboBox()
        Me.LinkLabelsubjectKey = New System.Windows.Forms.LinkLabel()
        Me.LinkLabelcueKey = New System.Windows.Forms.LinkLabel()
        Me.txtcueKey = New System.Windows.Forms.ComboBox()
        Me.PanelPayType = New System.Windows.Forms.Panel()
        Me.LinkLabelvoucherKey = New System.Windows.Forms.LinkLabel()
        Me.txtvoucherKey = New System.Windows.Forms.ComboBox()
        Me.txtpayTypeKey = New System.Windows.Forms.ComboBox()
        Me.LinkLabelpayTypeKey = New System.Windows.Forms.LinkLabel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.txtExplain = New System.Windows.Forms.TextBox()
        Me.LabelExplain = New System.Windows.Forms.Label()
        Me.txtTitle = New System.Windows.Forms.TextBox()
        Me.LabelTitle = New System.Windows.Forms.Label()
        Me.PanelExt = New System.Windows.Forms.Panel()
        Me.txtExp3 = New System.Windows.Forms.TextBox()
        Me.txtExp2 = New System.Windows.Forms.TextBox()
        Me.txtExp1 = New System.Windows.Forms.TextBox()
        Me.LabelExplainEx = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.resetExit = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusAddTime = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusUpdTime = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.PanelPayType.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.PanelExt.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'LabelAccDay
        '
        Me.LabelAccDay.Location = New System.Drawing.Point(6, 11)
        Me.LabelAccDay.Name = "LabelAccDay"
        Me.LabelAccDay.Size = New System.Drawing.Size(94, 23)
        Me.LabelAccDay.TabIndex = 0
        Me.LabelAccDay.Text = "账务日期："
        Me.LabelAccDay.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAccDay
        '
        Me.txtAccDay.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.txtAccDay.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txtAccDay.Location = New System.Drawing.Point(106, 11)
        Me.txtAccDay.Name = "txtAccDay"
        Me.txtAccDay.Size = New System.Drawing.Size(155, 21)
        Me.txtAccDay.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.txtAccDay)
        Me.Panel1.Controls.Add(Me.LabelAccDay)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(643, 40)
        Me.Panel1.TabIndex = 44
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.LinkLabelCnlKey)
        Me.Panel2.Controls.Add(Me.txtCnlKey)
        Me.Panel2.Controls.Add(Me.LinkLabelBookKey)
        Me.Panel2.Controls.Add(Me.txtBookKey)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 40)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(643, 36)
        Me.Panel2.TabIndex = 53
        '
        'LinkLabelCnlKey
        '
        Me.LinkLabelCnlKey.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LinkLabelCnlKey.LinkColor = System.Drawing.SystemColors.ControlText
        Me.LinkLabelCnlKey.Location = New System.Drawing.Point(267, 9)
        Me.LinkLabelCnlKey.Name = "LinkLabelCnlKey"
        Me.LinkLabelCnlKey.Size = New System.Drawing.Size(98, 23)
        Me.LinkLabelCnlKey.TabIndex = 3
        Me.LinkLabelCnlKey.TabStop = True
        Me.LinkLabelCnlKey.Text = "频道："
        Me.LinkLabelCnlKey.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCnlKey
        '
        Me.txtCnlKey.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtCnlKey.FormattingEnabled = True
        Me.txtCnlKey.Location = New System.Drawing.Point(371, 8)
        Me.txtCnlKey.MaxDropDownItems = 15
        Me.txtCnlKey.Name = "txtCnlKey"
        Me.txtCnlKey.Size = New System.Drawing.Size(155, 21)
        Me.txtCnlKey.TabIndex = 1
        '
        'LinkLabelBookKey
        '
        Me.LinkLabelBookKey.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LinkLabelBookKey.LinkColor = System.Drawing.SystemColors.ControlText
        Me.LinkLabelBookKey.Location = New System.Drawing.Point(8, 9)
        Me.LinkLabelBookKey.Name = "LinkLabelBookKey"
        Me.LinkLabelBookKey.Size = New System.Drawing.Size(92, 23)
        Me.LinkLabelBookKey.TabIndex = 2
        Me.LinkLabelBookKey.TabStop = True
        Me.LinkLabelBookKey.Text = "账本："
        Me.LinkLabelBookKey.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtBookKey
        '
        Me.txtBookKey.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtBookKey.FormattingEnabled = True
        Me.txtBookKey.Location = New System.Drawing.Point(106, 8)
        Me.txtBookKey.MaxDropDownItems = 15
        Me.txtBookKey.Name = "txtBookKey"
        Me.txtBookKey.Size = New System.Drawing.Size(155, 21)
        Me.txtBookKey.TabIndex = 0
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.txtsubjectKey)
        Me.Panel3.Controls.Add(Me.LinkLabelhandlerKey)
        Me.Panel3.Controls.Add(Me.txthandlerKey)
        Me.Panel3.Controls.Add(Me.LinkLabelsubjectKey)
        Me.Panel3.Controls.Add(Me.LinkLabelcueKey)
        Me.Panel3.Controls.Add(Me.txtcueKey)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 76)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(643, 69)
        Me.Panel3.TabIndex = 54
        '
        'txtsubjectKey
        '
        Me.txtsubjectKey.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtsubjectKey.FormattingEnabled = True
        Me.txtsubjectKey.Location = New System.Drawing.Point(106, 6)
        Me.txtsubjectKey.MaxDropDownItems = 15
        Me.txtsubjectKey.Name = "txtsubjectKey"
        Me.txtsubjectKey.Size = New System.Drawing.Size(155, 21)
        Me.txtsubjectKey.TabIndex = 5
        '
        'LinkLabelhandlerKey
        '
        Me.LinkLabelhandlerKey.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LinkLabelhandlerKey.LinkColor = System.Drawing.SystemColors.ControlText
        Me.LinkLabelhandlerKey.Location = New System.Drawing.Point(8, 40)
        Me.LinkLabelhandlerKey.Name = "LinkLabelhandlerKey"
        Me.LinkLabelhandlerKey.Size = New System.Drawing.Size(92, 23)
        Me.LinkLabelhandlerKey.TabIndex = 8
        Me.LinkLabelhandlerKey.TabStop = True
        Me.LinkLabelhandlerKey.Text = "经手人："
        Me.LinkLabelhandlerKey.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txthandlerKey
        '
        Me.txthandlerKey.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txthandlerKey.FormattingEnabled = True
        Me.txthandlerKey.Location = New System.Drawing.Point(106, 40)
        Me.txthandlerKey.MaxDropDownItems = 15
        Me.txthandlerKey.Name = "txthandlerKey"
        Me.txthandlerKey.Size = New System.Drawing.Size(155, 21)
        Me.txthandlerKey.TabIndex = 7
        '
        'LinkLabelsubjectKey
        '
        Me.LinkLabelsubjectKey.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LinkLabelsubjectKey.LinkColor = System.Drawing.SystemColors.ControlText
        Me.LinkLabelsubjectKey.Location = New System.Drawing.Point(0, 6)
        Me.LinkLabelsubjectKey.Name = "LinkLabelsubjectKey"
        Me.LinkLabelsubjectKey.Size = New System.Drawing.Size(100, 23)
        Me.LinkLabelsubjectKey.TabIndex = 6
        Me.LinkLabelsubjectKey.TabStop = True
        Me.LinkLabelsubjectKey.Text = "{$AccRowType}科目："
        Me.LinkLabelsubjectKey.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkLabelcueKey
        '
        Me.LinkLabelcueKey.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LinkLabelcueKey.LinkColor = System.Drawing.SystemColors.ControlText
        Me.LinkLabelcueKey.Location = New System.Drawing.Point(273, 7)
        Me.LinkLabelcueKey.Name = "LinkLabelcueKey"
        Me.LinkLabelcueKey.Size = New System.Drawing.Size(92, 23)
        Me.LinkLabelcueKey.TabIndex = 4
        Me.LinkLabelcueKey.TabStop = True
        Me.LinkLabelcueKey.Text = "项目："
        Me.LinkLabelcueKey.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtcueKey
        '
        Me.txtcueKey.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtcueKey.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtcueKey.FormattingEnabled = True
        Me.txtcueKey.Location = New System.Drawing.Point(371, 6)
        Me.txtcueKey.MaxDropDownItems = 15
        Me.txtcueKey.Name = "txtcueKey"
        Me.txtcueKey.Size = New System.Drawing.Size(155, 21)
        Me.txtcueKey.TabIndex = 3
        '
        'PanelPayType
        '
        Me.PanelPayType.Controls.Add(Me.LinkLabelvoucherKey)
        Me.PanelPayType.Controls.Add(Me.txtvoucherKey)
        Me.PanelPayType.Controls.Add(Me.txtpayTypeKey)
        Me.PanelPayType.Controls.Add(Me.LinkLabelpayTypeKey)
        Me.PanelPayType.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelPayType.Location = New System.Drawing.Point(0, 145)
        Me.PanelPayType.Name = "PanelPayType"
        Me.PanelPayType.Size = New System.Drawing.Size(643, 68)
        Me.PanelPayType.TabIndex = 55
        '
        'LinkLabelvoucherKey
        '
        Me.LinkLabelvoucherKey.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LinkLabelvoucherKey.LinkColor = System.Drawing.SystemColors.ControlText
        Me.LinkLabelvoucherKey.Location = New System.Drawing.Point(8, 40)
        Me.LinkLabelvoucherKey.Name = "LinkLabelvoucherKey"
        Me.LinkLabelvoucherKey.Size = New System.Drawing.Size(92, 23)
        Me.LinkLabelvoucherKey.TabIndex = 16
        Me.LinkLabelvoucherKey.TabStop = True
        Me.LinkLabelvoucherKey.Text = "凭证："
        Me.LinkLabelvoucherKey.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtvoucherKey
        '
        Me.txtvoucherKey.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtvoucherKey.FormattingEnabled = True
        Me.txtvoucherKey.Location = New System.Drawing.Point(106, 41)
        Me.txtvoucherKey.MaxDropDownItems = 15
        Me.txtvoucherKey.Name = "txtvoucherKey"
        Me.txtvoucherKey.Size = New System.Drawing.Size(155, 21)
        Me.txtvoucherKey.TabIndex = 15
        '
        'txtpayTypeKey
        '
        Me.txtpayTypeKey.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtpayTypeKey.FormattingEnabled = True
        Me.txtpayTypeKey.Location = New System.Drawing.Point(106, 6)
        Me.txtpayTypeKey.MaxDropDownItems = 15
        Me.txtpayTypeKey.Name = "txtpayTypeKey"
        Me.txtpayTypeKey.Size = New System.Drawing.Size(155, 21)
        Me.txtpayTypeKey.TabIndex = 13
        '
        'LinkLabelpayTypeKey
        '
        Me.LinkLabelpayTypeKey.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LinkLabelpayTypeKey.LinkColor = System.Drawing.SystemColors.ControlText
        Me.LinkLabelpayTypeKey.Location = New System.Drawing.Point(5, 6)
        Me.LinkLabelpayTypeKey.Name = "LinkLabelpayTypeKey"
        Me.LinkLabelpayTypeKey.Size = New System.Drawing.Size(95, 23)
        Me.LinkLabelpayTypeKey.TabIndex = 14
        Me.LinkLabelpayTypeKey.TabStop = True
        Me.LinkLabelpayTypeKey.Text = "支付方式："
        Me.LinkLabelpayTypeKey.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.txtExplain)
        Me.Panel4.Controls.Add(Me.LabelExplain)
        Me.Panel4.Controls.Add(Me.txtTitle)
        Me.Panel4.Controls.Add(Me.LabelTitle)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(0, 213)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(643, 98)
        Me.Panel4.TabIndex = 56
        '
        'txtExplain
        '
        Me.txtExplain.Location = New System.Drawing.Point(106, 43)
        Me.txtExplain.Multiline = True
        Me.txtExplain.Name = "txtExplain"
        Me.txtExplain.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtExplain.Size = New System.Drawing.Size(419, 51)
        Me.txtExplain.TabIndex = 4
        '
        'LabelExplain
        '
        Me.LabelExplain.Location = New System.Drawing.Point(2, 43)
        Me.LabelExplain.Name = "LabelExplain"
        Me.LabelExplain.Size = New System.Drawing.Size(97, 23)
        Me.LabelExplain.TabIndex = 3
        Me.LabelExplain.Text = "详细说明："
        Me.LabelExplain.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTitle
        '
        Me.txtTitle.Location = New System.Drawing.Point(106, 8)
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(419, 21)
        Me.txtTitle.TabIndex = 2
        '
        'LabelTitle
        '
        Me.LabelTitle.Location = New System.Drawing.Point(3, 8)
        Me.LabelTitle.Name = "LabelTitle"
        Me.LabelTitle.Size = New System.Drawing.Size(97, 23)
        Me.LabelTitle.TabIndex = 1
        Me.LabelTitle.Text = "标 题："
        Me.LabelTitle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PanelExt
        '
        Me.PanelExt.Controls.Add(Me.txtExp3)
        Me.PanelExt.Controls.Add(Me.txtExp2)
        Me.PanelExt.Controls.Add(Me.txtExp1)
        Me.PanelExt.Controls.Add(Me.LabelExplainEx)
        Me.PanelExt.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelExt.Location = New System.Drawing.Point(0, 311)
        Me.PanelExt.Name = "PanelExt"
        Me.PanelExt.Size = New System.Drawing.Size(643, 32)
        Me.PanelExt.TabIndex = 57
        '
        'txtExp3
        '
        Me.txtExp3.Location = New System.Drawing.Point(404, 9)
        Me.txtExp3.Name = "txtExp3"
        Me.txtExp3.Size = New System.Drawing.Size(121, 21)
        Me.txtExp3.TabIndex = 6
        '
        'txtExp2
        '
        Me.txtExp2.Location = New System.Drawing.Point(252, 9)
        Me.txtExp2.Name = "txtExp2"
        Me.txtExp2.Size = New System.Drawing.Size(137, 21)
        Me.txtExp2.TabIndex = 5
        '
        'txtExp1
        '
        Me.txtExp1.Location = New System.Drawing.Point(106, 9)
        Me.txtExp1.Name = "txtExp1"
        Me.txtExp1.Size = New System.Drawing.Size(131, 21)
        Me.txtExp1.TabIndex = 4
        '
        'LabelExplainEx
        '
        Me.LabelExplainEx.Location = New System.Drawing.Point(6, 7)
        Me.LabelExplainEx.Name = "LabelExplainEx"
        Me.LabelExplainEx.Size = New System.Drawing.Size(97, 23)
        Me.LabelExplainEx.TabIndex = 3
        Me.LabelExplainEx.Text = "扩展备注："
        Me.LabelExplainEx.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.resetExit)
        Me.Panel8.Controls.Add(Me.btnSave)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel8.Location = New System.Drawing.Point(0, 343)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(643, 91)
        Me.Panel8.TabIndex = 58
        '
        'resetExit
        '
        Me.resetExit.Location = New System.Drawing.Point(233, 37)
        Me.resetExit.Name = "resetExit"
        Me.resetExit.Size = New System.Drawing.Size(93, 28)
        Me.resetExit.TabIndex = 17
        Me.resetExit.Text = "取 消"
        Me.resetExit.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnSave.Location = New System.Drawing.Point(106, 36)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(98, 29)
        Me.btnSave.TabIndex = 16
        Me.btnSave.Text = "保 存"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusAddTime, Me.ToolStripStatusUpdTime})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 508)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(643, 22)
        Me.StatusStrip1.TabIndex = 59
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
        Me.ToolStripStatusUpdTime.Size = New System.Drawing.Size(575, 17)
        Me.ToolStripStatusUpdTime.Spring = True
        Me.ToolStripStatusUpdTime.Text = "更新时间"
        Me.ToolStripStatusUpdTime.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'AccAccRowUpd
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(643, 530)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.PanelExt)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.PanelPayType)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "AccAccRowUpd"
        Me.Text = "AccAccRowUpd"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.PanelPayType.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.PanelExt.ResumeLayout(False)
        Me.PanelExt.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelAccDay As System.Windows.Forms.Label
    Friend WithEvents txtAccDay As System.Windows.Forms.DateTimePicker
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents LinkLabelCnlKey As System.Windows.Forms.LinkLabel
    Friend WithEvents txtCnlKey As System.Windows.Forms.ComboBox
    Friend WithEvents LinkLabelBookKey As System.Windows.Forms.LinkLabel
    Friend WithEvents txtBookKey As System.Windows.Forms.ComboBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents txtsubjectKey As System.Windows.Forms.ComboBox
    Friend WithEvents LinkLabelhandlerKey As System.Windows.Forms.LinkLabel
    Friend WithEvents txthandlerKey As System.Windows.Forms.ComboBox
    Friend WithEvents LinkLabelsubjectKey As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabelcueKey As System.Windows.Forms.LinkLabel
    Friend WithEvents txtcueKey As System.Windows.Forms.ComboBox
    Friend WithEvents PanelPayType As System.Windows.Forms.Panel
    Friend WithEvents LinkLabelvoucherKey As System.Windows.Forms.LinkLabel
    Friend WithEvents txtvoucherKey As System.Windows.Forms.ComboBox
    Friend WithEvents txtpayTypeKey As System.Windows.Forms.ComboBox
    Friend WithEvents LinkLabelpayTypeKey As System.Windows.Forms.LinkLabel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents txtExplain As System.Windows.Forms.TextBox
    Friend WithEvents LabelExplain As System.Windows.Forms.Label
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents LabelTitle As System.Windows.Forms.Label
    Friend WithEvents PanelExt As System.Windows.Forms.Panel
    Friend WithEvents txtExp3 As System.Windows.Forms.TextBox
    Friend WithEvents txtExp2 As System.Windows.Forms.TextBox
    Friend WithEvents txtExp1 As System.Windows.Forms.TextBox
    Friend WithEvents LabelExplainEx As System.Windows.Forms.Label
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents resetExit As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusAddTime As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusUpdTime As System.Windows.Forms.ToolStripStatusLabel
End Class

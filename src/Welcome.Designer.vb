<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Welcome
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
    Friend WithEvents frmPanel As System.Windows.Forms.Panel

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Welcome))
        Me.frmPanel = New System.Windows.Forms.Panel
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.LabelAccBoxChnl = New System.Windows.Forms.Label
        Me.LabelAccBoxBook = New System.Windows.Forms.Label
        Me.LabelAccTypeVoucherTip = New System.Windows.Forms.Label
        Me.LabelAccTypeVoucher = New System.Windows.Forms.LinkLabel
        Me.LabelAccTypepayTypeTip = New System.Windows.Forms.Label
        Me.LabelAccTypepayType = New System.Windows.Forms.LinkLabel
        Me.LabelAccTypeHandlerTip = New System.Windows.Forms.Label
        Me.LabelAccTypeHandler = New System.Windows.Forms.LinkLabel
        Me.LabelAccTypeOutCTip = New System.Windows.Forms.Label
        Me.LabelAccTypeOutC = New System.Windows.Forms.LinkLabel
        Me.LabelAccTypeInCTip = New System.Windows.Forms.Label
        Me.LabelAccTypeInC = New System.Windows.Forms.LinkLabel
        Me.LabelAccCourseTip = New System.Windows.Forms.Label
        Me.LabelAccCourse = New System.Windows.Forms.LinkLabel
        Me.LabelBankTip = New System.Windows.Forms.Label
        Me.LabelBank = New System.Windows.Forms.LinkLabel
        Me.LabelUserTip = New System.Windows.Forms.Label
        Me.LabelUser = New System.Windows.Forms.LinkLabel
        Me.LabelAccBoxBookChnlTip = New System.Windows.Forms.Label
        Me.LabelStep4Tip = New System.Windows.Forms.Label
        Me.LabelStep4 = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.LabelShowAccRowTip = New System.Windows.Forms.Label
        Me.LabelShowAccRow = New System.Windows.Forms.LinkLabel
        Me.LabelStep3 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.LabelAddAccRowTip = New System.Windows.Forms.Label
        Me.LabelAddAccRow = New System.Windows.Forms.LinkLabel
        Me.LabelStep2 = New System.Windows.Forms.Label
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.LabelAddAccBoxT = New System.Windows.Forms.Label
        Me.LabelAddAccBoxTip = New System.Windows.Forms.Label
        Me.LabelAddAccBox = New System.Windows.Forms.LinkLabel
        Me.LabelStep1 = New System.Windows.Forms.Label
        Me.frmPanel.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.SuspendLayout()
        '
        'frmPanel
        '
        Me.frmPanel.AutoScroll = True
        Me.frmPanel.AutoSize = True
        Me.frmPanel.BackColor = System.Drawing.Color.Transparent
        Me.frmPanel.Controls.Add(Me.Panel4)
        Me.frmPanel.Controls.Add(Me.Panel3)
        Me.frmPanel.Controls.Add(Me.Panel1)
        Me.frmPanel.Controls.Add(Me.Panel2)
        Me.frmPanel.Controls.Add(Me.Panel5)
        Me.frmPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.frmPanel.Location = New System.Drawing.Point(0, 0)
        Me.frmPanel.Name = "frmPanel"
        Me.frmPanel.Size = New System.Drawing.Size(850, 583)
        Me.frmPanel.TabIndex = 0
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Transparent
        Me.Panel4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel4.Controls.Add(Me.LabelAccBoxChnl)
        Me.Panel4.Controls.Add(Me.LabelAccBoxBook)
        Me.Panel4.Controls.Add(Me.LabelAccTypeVoucherTip)
        Me.Panel4.Controls.Add(Me.LabelAccTypeVoucher)
        Me.Panel4.Controls.Add(Me.LabelAccTypepayTypeTip)
        Me.Panel4.Controls.Add(Me.LabelAccTypepayType)
        Me.Panel4.Controls.Add(Me.LabelAccTypeHandlerTip)
        Me.Panel4.Controls.Add(Me.LabelAccTypeHandler)
        Me.Panel4.Controls.Add(Me.LabelAccTypeOutCTip)
        Me.Panel4.Controls.Add(Me.LabelAccTypeOutC)
        Me.Panel4.Controls.Add(Me.LabelAccTypeInCTip)
        Me.Panel4.Controls.Add(Me.LabelAccTypeInC)
        Me.Panel4.Controls.Add(Me.LabelAccCourseTip)
        Me.Panel4.Controls.Add(Me.LabelAccCourse)
        Me.Panel4.Controls.Add(Me.LabelBankTip)
        Me.Panel4.Controls.Add(Me.LabelBank)
        Me.Panel4.Controls.Add(Me.LabelUserTip)
        Me.Panel4.Controls.Add(Me.LabelUser)
        Me.Panel4.Controls.Add(Me.LabelAccBoxBookChnlTip)
        Me.Panel4.Controls.Add(Me.LabelStep4Tip)
        Me.Panel4.Controls.Add(Me.LabelStep4)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(0, 282)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(833, 619)
        Me.Panel4.TabIndex = 10
        '
        'LabelAccBoxChnl
        '
        Me.LabelAccBoxChnl.AutoSize = True
        Me.LabelAccBoxChnl.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelAccBoxChnl.ForeColor = System.Drawing.Color.Green
        Me.LabelAccBoxChnl.Location = New System.Drawing.Point(218, 70)
        Me.LabelAccBoxChnl.Name = "LabelAccBoxChnl"
        Me.LabelAccBoxChnl.Size = New System.Drawing.Size(35, 14)
        Me.LabelAccBoxChnl.TabIndex = 31
        Me.LabelAccBoxChnl.Text = "频道"
        '
        'LabelAccBoxBook
        '
        Me.LabelAccBoxBook.AutoSize = True
        Me.LabelAccBoxBook.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelAccBoxBook.ForeColor = System.Drawing.Color.Green
        Me.LabelAccBoxBook.Location = New System.Drawing.Point(162, 71)
        Me.LabelAccBoxBook.Name = "LabelAccBoxBook"
        Me.LabelAccBoxBook.Size = New System.Drawing.Size(35, 14)
        Me.LabelAccBoxBook.TabIndex = 30
        Me.LabelAccBoxBook.Text = "账本"
        '
        'LabelAccTypeVoucherTip
        '
        Me.LabelAccTypeVoucherTip.AutoSize = True
        Me.LabelAccTypeVoucherTip.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.LabelAccTypeVoucherTip.Location = New System.Drawing.Point(162, 541)
        Me.LabelAccTypeVoucherTip.Name = "LabelAccTypeVoucherTip"
        Me.LabelAccTypeVoucherTip.Size = New System.Drawing.Size(281, 12)
        Me.LabelAccTypeVoucherTip.TabIndex = 29
        Me.LabelAccTypeVoucherTip.Text = "例：收据、发票、支付证明、汇款凭证、转账凭证。"
        '
        'LabelAccTypeVoucher
        '
        Me.LabelAccTypeVoucher.AutoSize = True
        Me.LabelAccTypeVoucher.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelAccTypeVoucher.Location = New System.Drawing.Point(162, 521)
        Me.LabelAccTypeVoucher.Name = "LabelAccTypeVoucher"
        Me.LabelAccTypeVoucher.Size = New System.Drawing.Size(35, 14)
        Me.LabelAccTypeVoucher.TabIndex = 28
        Me.LabelAccTypeVoucher.TabStop = True
        Me.LabelAccTypeVoucher.Text = "凭证"
        '
        'LabelAccTypepayTypeTip
        '
        Me.LabelAccTypepayTypeTip.AutoSize = True
        Me.LabelAccTypepayTypeTip.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.LabelAccTypepayTypeTip.Location = New System.Drawing.Point(162, 487)
        Me.LabelAccTypepayTypeTip.Name = "LabelAccTypepayTypeTip"
        Me.LabelAccTypepayTypeTip.Size = New System.Drawing.Size(401, 12)
        Me.LabelAccTypepayTypeTip.TabIndex = 27
        Me.LabelAccTypepayTypeTip.Text = "例：陷阱、银行转账、支付宝转账、财付通转账、银行汇款、刷卡、支票。"
        '
        'LabelAccTypepayType
        '
        Me.LabelAccTypepayType.AutoSize = True
        Me.LabelAccTypepayType.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelAccTypepayType.Location = New System.Drawing.Point(162, 467)
        Me.LabelAccTypepayType.Name = "LabelAccTypepayType"
        Me.LabelAccTypepayType.Size = New System.Drawing.Size(63, 14)
        Me.LabelAccTypepayType.TabIndex = 26
        Me.LabelAccTypepayType.TabStop = True
        Me.LabelAccTypepayType.Text = "支付方式"
        '
        'LabelAccTypeHandlerTip
        '
        Me.LabelAccTypeHandlerTip.AutoSize = True
        Me.LabelAccTypeHandlerTip.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.LabelAccTypeHandlerTip.Location = New System.Drawing.Point(162, 432)
        Me.LabelAccTypeHandlerTip.Name = "LabelAccTypeHandlerTip"
        Me.LabelAccTypeHandlerTip.Size = New System.Drawing.Size(209, 12)
        Me.LabelAccTypeHandlerTip.TabIndex = 25
        Me.LabelAccTypeHandlerTip.Text = "账务经手人，例：张三、王五、李四。"
        '
        'LabelAccTypeHandler
        '
        Me.LabelAccTypeHandler.AutoSize = True
        Me.LabelAccTypeHandler.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelAccTypeHandler.Location = New System.Drawing.Point(162, 412)
        Me.LabelAccTypeHandler.Name = "LabelAccTypeHandler"
        Me.LabelAccTypeHandler.Size = New System.Drawing.Size(49, 14)
        Me.LabelAccTypeHandler.TabIndex = 24
        Me.LabelAccTypeHandler.TabStop = True
        Me.LabelAccTypeHandler.Text = "经手人"
        '
        'LabelAccTypeOutCTip
        '
        Me.LabelAccTypeOutCTip.AutoSize = True
        Me.LabelAccTypeOutCTip.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.LabelAccTypeOutCTip.Location = New System.Drawing.Point(162, 378)
        Me.LabelAccTypeOutCTip.Name = "LabelAccTypeOutCTip"
        Me.LabelAccTypeOutCTip.Size = New System.Drawing.Size(293, 12)
        Me.LabelAccTypeOutCTip.TabIndex = 23
        Me.LabelAccTypeOutCTip.Text = "例：公关费、赠送、办公用品、消费、运费、差旅费。"
        '
        'LabelAccTypeOutC
        '
        Me.LabelAccTypeOutC.AutoSize = True
        Me.LabelAccTypeOutC.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelAccTypeOutC.Location = New System.Drawing.Point(162, 358)
        Me.LabelAccTypeOutC.Name = "LabelAccTypeOutC"
        Me.LabelAccTypeOutC.Size = New System.Drawing.Size(63, 14)
        Me.LabelAccTypeOutC.TabIndex = 22
        Me.LabelAccTypeOutC.TabStop = True
        Me.LabelAccTypeOutC.Text = "支出科目"
        '
        'LabelAccTypeInCTip
        '
        Me.LabelAccTypeInCTip.AutoSize = True
        Me.LabelAccTypeInCTip.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.LabelAccTypeInCTip.Location = New System.Drawing.Point(162, 326)
        Me.LabelAccTypeInCTip.Name = "LabelAccTypeInCTip"
        Me.LabelAccTypeInCTip.Size = New System.Drawing.Size(245, 12)
        Me.LabelAccTypeInCTip.TabIndex = 21
        Me.LabelAccTypeInCTip.Text = "例：工资、产品销售、客户回款、投资盈利。"
        '
        'LabelAccTypeInC
        '
        Me.LabelAccTypeInC.AutoSize = True
        Me.LabelAccTypeInC.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelAccTypeInC.Location = New System.Drawing.Point(162, 306)
        Me.LabelAccTypeInC.Name = "LabelAccTypeInC"
        Me.LabelAccTypeInC.Size = New System.Drawing.Size(63, 14)
        Me.LabelAccTypeInC.TabIndex = 20
        Me.LabelAccTypeInC.TabStop = True
        Me.LabelAccTypeInC.Text = "收入科目"
        '
        'LabelAccCourseTip
        '
        Me.LabelAccCourseTip.AutoSize = True
        Me.LabelAccCourseTip.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.LabelAccCourseTip.Location = New System.Drawing.Point(162, 274)
        Me.LabelAccCourseTip.Name = "LabelAccCourseTip"
        Me.LabelAccCourseTip.Size = New System.Drawing.Size(245, 12)
        Me.LabelAccCourseTip.TabIndex = 19
        Me.LabelAccCourseTip.Text = "以树杈形式存在的分类，方便分类管理账务。"
        '
        'LabelAccCourse
        '
        Me.LabelAccCourse.AutoSize = True
        Me.LabelAccCourse.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelAccCourse.Location = New System.Drawing.Point(162, 254)
        Me.LabelAccCourse.Name = "LabelAccCourse"
        Me.LabelAccCourse.Size = New System.Drawing.Size(63, 14)
        Me.LabelAccCourse.TabIndex = 18
        Me.LabelAccCourse.TabStop = True
        Me.LabelAccCourse.Text = "树形目录"
        '
        'LabelBankTip
        '
        Me.LabelBankTip.AutoSize = True
        Me.LabelBankTip.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.LabelBankTip.Location = New System.Drawing.Point(162, 222)
        Me.LabelBankTip.Name = "LabelBankTip"
        Me.LabelBankTip.Size = New System.Drawing.Size(263, 12)
        Me.LabelBankTip.TabIndex = 17
        Me.LabelBankTip.Text = "例：现金账户、工行001、农行067、支付宝008。"
        '
        'LabelBank
        '
        Me.LabelBank.AutoSize = True
        Me.LabelBank.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelBank.Location = New System.Drawing.Point(162, 202)
        Me.LabelBank.Name = "LabelBank"
        Me.LabelBank.Size = New System.Drawing.Size(63, 14)
        Me.LabelBank.TabIndex = 16
        Me.LabelBank.TabStop = True
        Me.LabelBank.Text = "收支账户"
        '
        'LabelUserTip
        '
        Me.LabelUserTip.AutoSize = True
        Me.LabelUserTip.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.LabelUserTip.Location = New System.Drawing.Point(162, 171)
        Me.LabelUserTip.Name = "LabelUserTip"
        Me.LabelUserTip.Size = New System.Drawing.Size(233, 12)
        Me.LabelUserTip.TabIndex = 15
        Me.LabelUserTip.Text = "每个客户对应收支账务，方便对账、查账。"
        '
        'LabelUser
        '
        Me.LabelUser.AutoSize = True
        Me.LabelUser.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelUser.Location = New System.Drawing.Point(162, 151)
        Me.LabelUser.Name = "LabelUser"
        Me.LabelUser.Size = New System.Drawing.Size(35, 14)
        Me.LabelUser.TabIndex = 14
        Me.LabelUser.TabStop = True
        Me.LabelUser.Text = "客户"
        '
        'LabelAccBoxBookChnlTip
        '
        Me.LabelAccBoxBookChnlTip.AutoSize = True
        Me.LabelAccBoxBookChnlTip.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelAccBoxBookChnlTip.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.LabelAccBoxBookChnlTip.Location = New System.Drawing.Point(163, 92)
        Me.LabelAccBoxBookChnlTip.Name = "LabelAccBoxBookChnlTip"
        Me.LabelAccBoxBookChnlTip.Size = New System.Drawing.Size(389, 36)
        Me.LabelAccBoxBookChnlTip.TabIndex = 12
        Me.LabelAccBoxBookChnlTip.Text = "账本和频道隶属于账套，用来细分账套内账务明细，需要进入账套建立。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "账本：2005年账、2006年账、2007" & _
            "年账、2008年账。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "频道：折旧账、增值账、公关账。"
        '
        'LabelStep4Tip
        '
        Me.LabelStep4Tip.AutoSize = True
        Me.LabelStep4Tip.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelStep4Tip.ForeColor = System.Drawing.SystemColors.InfoText
        Me.LabelStep4Tip.Location = New System.Drawing.Point(161, 24)
        Me.LabelStep4Tip.Name = "LabelStep4Tip"
        Me.LabelStep4Tip.Size = New System.Drawing.Size(567, 14)
        Me.LabelStep4Tip.TabIndex = 7
        Me.LabelStep4Tip.Text = "高级进阶里的项都不是必须的，但如果合理使用这些项，会使得账务分析非常灵活、完美。"
        '
        'LabelStep4
        '
        Me.LabelStep4.Font = New System.Drawing.Font("宋体", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelStep4.Location = New System.Drawing.Point(4, 10)
        Me.LabelStep4.Name = "LabelStep4"
        Me.LabelStep4.Size = New System.Drawing.Size(152, 42)
        Me.LabelStep4.TabIndex = 3
        Me.LabelStep4.Text = "高级进阶："
        Me.LabelStep4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.BackgroundImage = CType(resources.GetObject("Panel3.BackgroundImage"), System.Drawing.Image)
        Me.Panel3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 244)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(833, 38)
        Me.Panel3.TabIndex = 9
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.LabelShowAccRowTip)
        Me.Panel1.Controls.Add(Me.LabelShowAccRow)
        Me.Panel1.Controls.Add(Me.LabelStep3)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 162)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(833, 82)
        Me.Panel1.TabIndex = 7
        '
        'LabelShowAccRowTip
        '
        Me.LabelShowAccRowTip.AutoSize = True
        Me.LabelShowAccRowTip.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.LabelShowAccRowTip.Location = New System.Drawing.Point(162, 48)
        Me.LabelShowAccRowTip.Name = "LabelShowAccRowTip"
        Me.LabelShowAccRowTip.Size = New System.Drawing.Size(473, 12)
        Me.LabelShowAccRowTip.TabIndex = 8
        Me.LabelShowAccRowTip.Text = "无处不在的账务分析，您只需要右键点击想要分析的项，在菜单中选择[账务分析]即可。"
        '
        'LabelShowAccRow
        '
        Me.LabelShowAccRow.AutoSize = True
        Me.LabelShowAccRow.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelShowAccRow.Location = New System.Drawing.Point(162, 28)
        Me.LabelShowAccRow.Name = "LabelShowAccRow"
        Me.LabelShowAccRow.Size = New System.Drawing.Size(91, 14)
        Me.LabelShowAccRow.TabIndex = 7
        Me.LabelShowAccRow.TabStop = True
        Me.LabelShowAccRow.Text = "查询分析账务"
        '
        'LabelStep3
        '
        Me.LabelStep3.Font = New System.Drawing.Font("宋体", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelStep3.Location = New System.Drawing.Point(4, 25)
        Me.LabelStep3.Name = "LabelStep3"
        Me.LabelStep3.Size = New System.Drawing.Size(152, 33)
        Me.LabelStep3.TabIndex = 6
        Me.LabelStep3.Text = "第三步："
        Me.LabelStep3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.LabelAddAccRowTip)
        Me.Panel2.Controls.Add(Me.LabelAddAccRow)
        Me.Panel2.Controls.Add(Me.LabelStep2)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 84)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(833, 78)
        Me.Panel2.TabIndex = 6
        '
        'LabelAddAccRowTip
        '
        Me.LabelAddAccRowTip.AutoSize = True
        Me.LabelAddAccRowTip.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.LabelAddAccRowTip.Location = New System.Drawing.Point(162, 46)
        Me.LabelAddAccRowTip.Name = "LabelAddAccRowTip"
        Me.LabelAddAccRowTip.Size = New System.Drawing.Size(389, 12)
        Me.LabelAddAccRowTip.TabIndex = 5
        Me.LabelAddAccRowTip.Text = "记录收入、支出、应收、应支明细；如果做错明细，可以使用红冲抵消。"
        '
        'LabelAddAccRow
        '
        Me.LabelAddAccRow.AutoSize = True
        Me.LabelAddAccRow.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelAddAccRow.Location = New System.Drawing.Point(162, 26)
        Me.LabelAddAccRow.Name = "LabelAddAccRow"
        Me.LabelAddAccRow.Size = New System.Drawing.Size(91, 14)
        Me.LabelAddAccRow.TabIndex = 4
        Me.LabelAddAccRow.TabStop = True
        Me.LabelAddAccRow.Text = "记录账务明细"
        '
        'LabelStep2
        '
        Me.LabelStep2.Font = New System.Drawing.Font("宋体", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelStep2.Location = New System.Drawing.Point(4, 23)
        Me.LabelStep2.Name = "LabelStep2"
        Me.LabelStep2.Size = New System.Drawing.Size(152, 33)
        Me.LabelStep2.TabIndex = 3
        Me.LabelStep2.Text = "第二步："
        Me.LabelStep2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Transparent
        Me.Panel5.Controls.Add(Me.LabelAddAccBoxT)
        Me.Panel5.Controls.Add(Me.LabelAddAccBoxTip)
        Me.Panel5.Controls.Add(Me.LabelAddAccBox)
        Me.Panel5.Controls.Add(Me.LabelStep1)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(833, 84)
        Me.Panel5.TabIndex = 5
        '
        'LabelAddAccBoxT
        '
        Me.LabelAddAccBoxT.AutoSize = True
        Me.LabelAddAccBoxT.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.LabelAddAccBoxT.Location = New System.Drawing.Point(246, 32)
        Me.LabelAddAccBoxT.Name = "LabelAddAccBoxT"
        Me.LabelAddAccBoxT.Size = New System.Drawing.Size(149, 12)
        Me.LabelAddAccBoxT.TabIndex = 18
        Me.LabelAddAccBoxT.Text = "（如果已建立，请略过。）"
        '
        'LabelAddAccBoxTip
        '
        Me.LabelAddAccBoxTip.AutoSize = True
        Me.LabelAddAccBoxTip.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.LabelAddAccBoxTip.Location = New System.Drawing.Point(162, 51)
        Me.LabelAddAccBoxTip.Name = "LabelAddAccBoxTip"
        Me.LabelAddAccBoxTip.Size = New System.Drawing.Size(341, 24)
        Me.LabelAddAccBoxTip.TabIndex = 2
        Me.LabelAddAccBoxTip.Text = "某项目的账务明细合集（好比盛装同一项目所有账务的盒子）；" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "例：生活、淘宝经营、薪水、项目一、项目二、项目三；"
        '
        'LabelAddAccBox
        '
        Me.LabelAddAccBox.AutoSize = True
        Me.LabelAddAccBox.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelAddAccBox.Location = New System.Drawing.Point(162, 30)
        Me.LabelAddAccBox.Name = "LabelAddAccBox"
        Me.LabelAddAccBox.Size = New System.Drawing.Size(63, 14)
        Me.LabelAddAccBox.TabIndex = 1
        Me.LabelAddAccBox.TabStop = True
        Me.LabelAddAccBox.Text = "建立账套"
        '
        'LabelStep1
        '
        Me.LabelStep1.Font = New System.Drawing.Font("宋体", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelStep1.Location = New System.Drawing.Point(3, 23)
        Me.LabelStep1.Name = "LabelStep1"
        Me.LabelStep1.Size = New System.Drawing.Size(153, 43)
        Me.LabelStep1.TabIndex = 0
        Me.LabelStep1.Text = "第一步："
        Me.LabelStep1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Welcome
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(850, 583)
        Me.Controls.Add(Me.frmPanel)
        Me.DoubleBuffered = True
        Me.Name = "Welcome"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "Frm_Welcome"
        Me.Text = "Welcome"
        Me.frmPanel.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents LabelAddAccRowTip As System.Windows.Forms.Label
    Friend WithEvents LabelAddAccRow As System.Windows.Forms.LinkLabel
    Friend WithEvents LabelStep2 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents LabelAddAccBoxT As System.Windows.Forms.Label
    Friend WithEvents LabelAddAccBoxTip As System.Windows.Forms.Label
    Friend WithEvents LabelAddAccBox As System.Windows.Forms.LinkLabel
    Friend WithEvents LabelStep1 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents LabelAccBoxChnl As System.Windows.Forms.Label
    Friend WithEvents LabelAccBoxBook As System.Windows.Forms.Label
    Friend WithEvents LabelAccTypeVoucherTip As System.Windows.Forms.Label
    Friend WithEvents LabelAccTypeVoucher As System.Windows.Forms.LinkLabel
    Friend WithEvents LabelAccTypepayTypeTip As System.Windows.Forms.Label
    Friend WithEvents LabelAccTypepayType As System.Windows.Forms.LinkLabel
    Friend WithEvents LabelAccTypeHandlerTip As System.Windows.Forms.Label
    Friend WithEvents LabelAccTypeHandler As System.Windows.Forms.LinkLabel
    Friend WithEvents LabelAccTypeOutCTip As System.Windows.Forms.Label
    Friend WithEvents LabelAccTypeOutC As System.Windows.Forms.LinkLabel
    Friend WithEvents LabelAccTypeInCTip As System.Windows.Forms.Label
    Friend WithEvents LabelAccTypeInC As System.Windows.Forms.LinkLabel
    Friend WithEvents LabelAccCourseTip As System.Windows.Forms.Label
    Friend WithEvents LabelAccCourse As System.Windows.Forms.LinkLabel
    Friend WithEvents LabelBankTip As System.Windows.Forms.Label
    Friend WithEvents LabelBank As System.Windows.Forms.LinkLabel
    Friend WithEvents LabelUserTip As System.Windows.Forms.Label
    Friend WithEvents LabelUser As System.Windows.Forms.LinkLabel
    Friend WithEvents LabelAccBoxBookChnlTip As System.Windows.Forms.Label
    Friend WithEvents LabelStep4Tip As System.Windows.Forms.Label
    Friend WithEvents LabelStep4 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents LabelShowAccRowTip As System.Windows.Forms.Label
    Friend WithEvents LabelShowAccRow As System.Windows.Forms.LinkLabel
    Friend WithEvents LabelStep3 As System.Windows.Forms.Label
End Class

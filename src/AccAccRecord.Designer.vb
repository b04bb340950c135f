Partial Class AccAccRecord
    Inherits System.Windows.Forms.Form

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AccAccRecord))
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.PanelPage = New System.Windows.Forms.Panel()
        Me.txtPageSize = New System.Windows.Forms.TextBox()
        Me.LabelPageSize = New System.Windows.Forms.Label()
        Me.PicLoadData = New System.Windows.Forms.PictureBox()
        Me.txtPage = New System.Windows.Forms.TextBox()
        Me.LinkLabelPageN = New System.Windows.Forms.LinkLabel()
        Me.LinkLabelPageP = New System.Windows.Forms.LinkLabel()
        Me.PicBoxPageP = New System.Windows.Forms.PictureBox()
        Me.PicBoxPageN = New System.Windows.Forms.PictureBox()
        Me.PicBoxPageLast = New System.Windows.Forms.PictureBox()
        Me.PicBoxPageFirst = New System.Windows.Forms.PictureBox()
        Me.SchFormBox = New System.Windows.Forms.Panel()
        Me.btnSearch = New gwSplitButton.Controls.gwSplitButton()
        Me.MenuBtn = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuBtnReport = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PictureExt = New System.Windows.Forms.PictureBox()
        Me.DateTimeEnd = New System.Windows.Forms.DateTimePicker()
        Me.DateTimeBegin = New System.Windows.Forms.DateTimePicker()
        Me.txtSchType = New System.Windows.Forms.ComboBox()
        Me.LabelSchType = New System.Windows.Forms.Label()
        Me.txtKeyWords = New System.Windows.Forms.TextBox()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.SchFormExt = New System.Windows.Forms.GroupBox()
        Me.picBoxCloseExLayer = New System.Windows.Forms.PictureBox()
        Me.txtsubjectKey = New System.Windows.Forms.ComboBox()
        Me.txtvoucherKey = New System.Windows.Forms.ComboBox()
        Me.txtpayTypeKey = New System.Windows.Forms.ComboBox()
        Me.txthandlerKey = New System.Windows.Forms.ComboBox()
        Me.txtBankKey = New System.Windows.Forms.ComboBox()
        Me.txtcueKey = New System.Windows.Forms.ComboBox()
        Me.txtBoxKey = New System.Windows.Forms.ComboBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtTimeAccDay = New System.Windows.Forms.RadioButton()
        Me.txtTimeAddTime = New System.Windows.Forms.RadioButton()
        Me.LabelSchTimeType = New System.Windows.Forms.Label()
        Me.LabelpayType = New System.Windows.Forms.Label()
        Me.Labelhandler = New System.Windows.Forms.Label()
        Me.Labelvoucher = New System.Windows.Forms.Label()
        Me.Labelsubject = New System.Windows.Forms.Label()
        Me.LabelBankKey = New System.Windows.Forms.Label()
        Me.LabelcueKey = New System.Windows.Forms.Label()
        Me.LabelBoxKey = New System.Windows.Forms.Label()
        Me.MultiColHeaderDgv1 = New gwMultiColHeaderDgv.myMultiColHeaderDgv.MultiColHeaderDgv()
        Me.MenuWork = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.WorkMenuItemS = New System.Windows.Forms.ToolStripMenuItem()
        Me.WorkMenuItemSYS = New System.Windows.Forms.ToolStripMenuItem()
        Me.WorkMenuItemSYZ = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator()
        Me.WorkMenuItemSS = New System.Windows.Forms.ToolStripMenuItem()
        Me.WorkMenuItemSZ = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.WorkMenuItemCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.WorkMenuItemCopyCell = New System.Windows.Forms.ToolStripMenuItem()
        Me.WorkMenuItemCopyRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.WorkMenuPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.WorkMenuPrintPage = New System.Windows.Forms.ToolStripMenuItem()
        Me.WorkMenuPrintSlt = New System.Windows.Forms.ToolStripMenuItem()
        Me.WorkMenuPrintAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.WorkMenuPrintRowDetails = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.WorkMenuPrintSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.WorkMenuExcel = New System.Windows.Forms.ToolStripMenuItem()
        Me.WorkMenuExcelPage = New System.Windows.Forms.ToolStripMenuItem()
        Me.WorkMenuExcelSlt = New System.Windows.Forms.ToolStripMenuItem()
        Me.WorkMenuExcelAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.WorkMenuRowInfo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator()
        Me.WorkMenuPageConfig = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel2.SuspendLayout()
        Me.PanelPage.SuspendLayout()
        CType(Me.PicLoadData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBoxPageP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBoxPageN, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBoxPageLast, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBoxPageFirst, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SchFormBox.SuspendLayout()
        Me.MenuBtn.SuspendLayout()
        CType(Me.PictureExt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SchFormExt.SuspendLayout()
        CType(Me.picBoxCloseExLayer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.MultiColHeaderDgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuWork.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.PanelPage)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 513)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(820, 36)
        Me.Panel2.TabIndex = 5
        '
        'PanelPage
        '
        Me.PanelPage.Controls.Add(Me.txtPageSize)
        Me.PanelPage.Controls.Add(Me.LabelPageSize)
        Me.PanelPage.Controls.Add(Me.PicLoadData)
        Me.PanelPage.Controls.Add(Me.txtPage)
        Me.PanelPage.Controls.Add(Me.LinkLabelPageN)
        Me.PanelPage.Controls.Add(Me.LinkLabelPageP)
        Me.PanelPage.Controls.Add(Me.PicBoxPageP)
        Me.PanelPage.Controls.Add(Me.PicBoxPageN)
        Me.PanelPage.Controls.Add(Me.PicBoxPageLast)
        Me.PanelPage.Controls.Add(Me.PicBoxPageFirst)
        Me.PanelPage.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelPage.Location = New System.Drawing.Point(441, 0)
        Me.PanelPage.Name = "PanelPage"
        Me.PanelPage.Size = New System.Drawing.Size(379, 36)
        Me.PanelPage.TabIndex = 1
        '
        'txtPageSize
        '
        Me.txtPageSize.Location = New System.Drawing.Point(97, 7)
        Me.txtPageSize.Name = "txtPageSize"
        Me.txtPageSize.Size = New System.Drawing.Size(39, 21)
        Me.txtPageSize.TabIndex = 8
        Me.txtPageSize.Text = "20"
        '
        'LabelPageSize
        '
        Me.LabelPageSize.Location = New System.Drawing.Point(0, 12)
        Me.LabelPageSize.Name = "LabelPageSize"
        Me.LabelPageSize.Size = New System.Drawing.Size(102, 15)
        Me.LabelPageSize.TabIndex = 9
        Me.LabelPageSize.Text = "分页大小："
        Me.LabelPageSize.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PicLoadData
        '
        Me.PicLoadData.Location = New System.Drawing.Point(358, 9)
        Me.PicLoadData.Name = "PicLoadData"
        Me.PicLoadData.Size = New System.Drawing.Size(16, 16)
        Me.PicLoadData.TabIndex = 7
        Me.PicLoadData.TabStop = False
        '
        'txtPage
        '
        Me.txtPage.Location = New System.Drawing.Point(289, 7)
        Me.txtPage.Name = "txtPage"
        Me.txtPage.Size = New System.Drawing.Size(41, 21)
        Me.txtPage.TabIndex = 6
        Me.txtPage.Text = "1"
        '
        'LinkLabelPageN
        '
        Me.LinkLabelPageN.AutoSize = True
        Me.LinkLabelPageN.Location = New System.Drawing.Point(230, 12)
        Me.LinkLabelPageN.Name = "LinkLabelPageN"
        Me.LinkLabelPageN.Size = New System.Drawing.Size(41, 12)
        Me.LinkLabelPageN.TabIndex = 5
        Me.LinkLabelPageN.TabStop = True
        Me.LinkLabelPageN.Text = "下一页"
        '
        'LinkLabelPageP
        '
        Me.LinkLabelPageP.AutoSize = True
        Me.LinkLabelPageP.Location = New System.Drawing.Point(178, 12)
        Me.LinkLabelPageP.Name = "LinkLabelPageP"
        Me.LinkLabelPageP.Size = New System.Drawing.Size(41, 12)
        Me.LinkLabelPageP.TabIndex = 4
        Me.LinkLabelPageP.TabStop = True
        Me.LinkLabelPageP.Text = "上一页"
        '
        'PicBoxPageP
        '
        Me.PicBoxPageP.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBoxPageP.Image = CType(resources.GetObject("PicBoxPageP.Image"), System.Drawing.Image)
        Me.PicBoxPageP.Location = New System.Drawing.Point(172, 7)
        Me.PicBoxPageP.Name = "PicBoxPageP"
        Me.PicBoxPageP.Size = New System.Drawing.Size(6, 24)
        Me.PicBoxPageP.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicBoxPageP.TabIndex = 3
        Me.PicBoxPageP.TabStop = False
        '
        'PicBoxPageN
        '
        Me.PicBoxPageN.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBoxPageN.Image = CType(resources.GetObject("PicBoxPageN.Image"), System.Drawing.Image)
        Me.PicBoxPageN.Location = New System.Drawing.Point(271, 7)
        Me.PicBoxPageN.Name = "PicBoxPageN"
        Me.PicBoxPageN.Size = New System.Drawing.Size(6, 24)
        Me.PicBoxPageN.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicBoxPageN.TabIndex = 2
        Me.PicBoxPageN.TabStop = False
        '
        'PicBoxPageLast
        '
        Me.PicBoxPageLast.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBoxPageLast.Image = CType(resources.GetObject("PicBoxPageLast.Image"), System.Drawing.Image)
        Me.PicBoxPageLast.Location = New System.Drawing.Point(336, 12)
        Me.PicBoxPageLast.Name = "PicBoxPageLast"
        Me.PicBoxPageLast.Size = New System.Drawing.Size(17, 12)
        Me.PicBoxPageLast.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicBoxPageLast.TabIndex = 1
        Me.PicBoxPageLast.TabStop = False
        '
        'PicBoxPageFirst
        '
        Me.PicBoxPageFirst.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBoxPageFirst.Image = CType(resources.GetObject("PicBoxPageFirst.Image"), System.Drawing.Image)
        Me.PicBoxPageFirst.Location = New System.Drawing.Point(150, 7)
        Me.PicBoxPageFirst.Name = "PicBoxPageFirst"
        Me.PicBoxPageFirst.Size = New System.Drawing.Size(8, 24)
        Me.PicBoxPageFirst.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicBoxPageFirst.TabIndex = 0
        Me.PicBoxPageFirst.TabStop = False
        '
        'SchFormBox
        '
        Me.SchFormBox.Controls.Add(Me.btnSearch)
        Me.SchFormBox.Controls.Add(Me.Label2)
        Me.SchFormBox.Controls.Add(Me.PictureExt)
        Me.SchFormBox.Controls.Add(Me.DateTimeEnd)
        Me.SchFormBox.Controls.Add(Me.DateTimeBegin)
        Me.SchFormBox.Controls.Add(Me.txtSchType)
        Me.SchFormBox.Controls.Add(Me.LabelSchType)
        Me.SchFormBox.Controls.Add(Me.txtKeyWords)
        Me.SchFormBox.Dock = System.Windows.Forms.DockStyle.Top
        Me.SchFormBox.Location = New System.Drawing.Point(0, 0)
        Me.SchFormBox.Name = "SchFormBox"
        Me.SchFormBox.Size = New System.Drawing.Size(820, 40)
        Me.SchFormBox.TabIndex = 3
        '
        'btnSearch
        '
        Me.btnSearch.HighLightColor = System.Drawing.Color.Blue
        Me.btnSearch.Location = New System.Drawing.Point(667, 6)
        Me.btnSearch.MustSplitDown = False
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.btnSearch.Size = New System.Drawing.Size(67, 23)
        Me.btnSearch.SplitMenu = Me.MenuBtn
        Me.btnSearch.TabIndex = 17
        Me.btnSearch.Text = "搜索"
        Me.btnSearch.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSearch.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'MenuBtn
        '
        Me.MenuBtn.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuBtnReport})
        Me.MenuBtn.Name = "MenuBtn"
        Me.MenuBtn.Size = New System.Drawing.Size(119, 26)
        '
        'MenuBtnReport
        '
        Me.MenuBtnReport.Name = "MenuBtnReport"
        Me.MenuBtnReport.Size = New System.Drawing.Size(118, 22)
        Me.MenuBtnReport.Text = "生成报表"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(504, 14)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(11, 12)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "-"
        '
        'PictureExt
        '
        Me.PictureExt.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureExt.Location = New System.Drawing.Point(748, 12)
        Me.PictureExt.Name = "PictureExt"
        Me.PictureExt.Size = New System.Drawing.Size(12, 12)
        Me.PictureExt.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureExt.TabIndex = 6
        Me.PictureExt.TabStop = False
        '
        'DateTimeEnd
        '
        Me.DateTimeEnd.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.DateTimeEnd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimeEnd.Location = New System.Drawing.Point(516, 8)
        Me.DateTimeEnd.Name = "DateTimeEnd"
        Me.DateTimeEnd.Size = New System.Drawing.Size(145, 21)
        Me.DateTimeEnd.TabIndex = 15
        '
        'DateTimeBegin
        '
        Me.DateTimeBegin.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.DateTimeBegin.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimeBegin.Location = New System.Drawing.Point(356, 8)
        Me.DateTimeBegin.Name = "DateTimeBegin"
        Me.DateTimeBegin.Size = New System.Drawing.Size(145, 21)
        Me.DateTimeBegin.TabIndex = 14
        Me.DateTimeBegin.Value = New Date(1753, 1, 1, 0, 1, 0, 0)
        '
        'txtSchType
        '
        Me.txtSchType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtSchType.FormattingEnabled = True
        Me.txtSchType.Location = New System.Drawing.Point(81, 9)
        Me.txtSchType.Name = "txtSchType"
        Me.txtSchType.Size = New System.Drawing.Size(75, 20)
        Me.txtSchType.TabIndex = 12
        '
        'LabelSchType
        '
        Me.LabelSchType.Location = New System.Drawing.Point(7, 9)
        Me.LabelSchType.Name = "LabelSchType"
        Me.LabelSchType.Size = New System.Drawing.Size(75, 23)
        Me.LabelSchType.TabIndex = 13
        Me.LabelSchType.Text = "搜索类型："
        Me.LabelSchType.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtKeyWords
        '
        Me.txtKeyWords.Location = New System.Drawing.Point(162, 8)
        Me.txtKeyWords.Name = "txtKeyWords"
        Me.txtKeyWords.Size = New System.Drawing.Size(184, 21)
        Me.txtKeyWords.TabIndex = 11
        '
        'TreeView1
        '
        Me.TreeView1.Location = New System.Drawing.Point(29, 65)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.Size = New System.Drawing.Size(140, 160)
        Me.TreeView1.TabIndex = 7
        Me.TreeView1.Visible = False
        '
        'SchFormExt
        '
        Me.SchFormExt.Controls.Add(Me.picBoxCloseExLayer)
        Me.SchFormExt.Controls.Add(Me.txtsubjectKey)
        Me.SchFormExt.Controls.Add(Me.txtvoucherKey)
        Me.SchFormExt.Controls.Add(Me.txtpayTypeKey)
        Me.SchFormExt.Controls.Add(Me.txthandlerKey)
        Me.SchFormExt.Controls.Add(Me.txtBankKey)
        Me.SchFormExt.Controls.Add(Me.txtcueKey)
        Me.SchFormExt.Controls.Add(Me.txtBoxKey)
        Me.SchFormExt.Controls.Add(Me.Panel1)
        Me.SchFormExt.Controls.Add(Me.LabelSchTimeType)
        Me.SchFormExt.Controls.Add(Me.LabelpayType)
        Me.SchFormExt.Controls.Add(Me.Labelhandler)
        Me.SchFormExt.Controls.Add(Me.Labelvoucher)
        Me.SchFormExt.Controls.Add(Me.Labelsubject)
        Me.SchFormExt.Controls.Add(Me.LabelBankKey)
        Me.SchFormExt.Controls.Add(Me.LabelcueKey)
        Me.SchFormExt.Controls.Add(Me.LabelBoxKey)
        Me.SchFormExt.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.SchFormExt.Location = New System.Drawing.Point(282, 109)
        Me.SchFormExt.Margin = New System.Windows.Forms.Padding(0)
        Me.SchFormExt.Name = "SchFormExt"
        Me.SchFormExt.Padding = New System.Windows.Forms.Padding(0)
        Me.SchFormExt.Size = New System.Drawing.Size(452, 208)
        Me.SchFormExt.TabIndex = 9
        Me.SchFormExt.TabStop = False
        Me.SchFormExt.Visible = False
        '
        'picBoxCloseExLayer
        '
        Me.picBoxCloseExLayer.Image = My.Resources.Resources.close1
        Me.picBoxCloseExLayer.Location = New System.Drawing.Point(436, 0)
        Me.picBoxCloseExLayer.Name = "picBoxCloseExLayer"
        Me.picBoxCloseExLayer.Size = New System.Drawing.Size(16, 16)
        Me.picBoxCloseExLayer.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picBoxCloseExLayer.TabIndex = 23
        Me.picBoxCloseExLayer.TabStop = False
        '
        'txtsubjectKey
        '
        Me.txtsubjectKey.FormattingEnabled = True
        Me.txtsubjectKey.Location = New System.Drawing.Point(86, 128)
        Me.txtsubjectKey.Name = "txtsubjectKey"
        Me.txtsubjectKey.Size = New System.Drawing.Size(121, 20)
        Me.txtsubjectKey.TabIndex = 19
        '
        'txtvoucherKey
        '
        Me.txtvoucherKey.FormattingEnabled = True
        Me.txtvoucherKey.Location = New System.Drawing.Point(313, 166)
        Me.txtvoucherKey.Name = "txtvoucherKey"
        Me.txtvoucherKey.Size = New System.Drawing.Size(121, 20)
        Me.txtvoucherKey.TabIndex = 16
        '
        'txtpayTypeKey
        '
        Me.txtpayTypeKey.FormattingEnabled = True
        Me.txtpayTypeKey.Location = New System.Drawing.Point(86, 167)
        Me.txtpayTypeKey.Name = "txtpayTypeKey"
        Me.txtpayTypeKey.Size = New System.Drawing.Size(121, 20)
        Me.txtpayTypeKey.TabIndex = 18
        '
        'txthandlerKey
        '
        Me.txthandlerKey.FormattingEnabled = True
        Me.txthandlerKey.Location = New System.Drawing.Point(313, 128)
        Me.txthandlerKey.Name = "txthandlerKey"
        Me.txthandlerKey.Size = New System.Drawing.Size(121, 20)
        Me.txthandlerKey.TabIndex = 17
        '
        'txtBankKey
        '
        Me.txtBankKey.FormattingEnabled = True
        Me.txtBankKey.Location = New System.Drawing.Point(86, 90)
        Me.txtBankKey.Name = "txtBankKey"
        Me.txtBankKey.Size = New System.Drawing.Size(121, 20)
        Me.txtBankKey.TabIndex = 15
        '
        'txtcueKey
        '
        Me.txtcueKey.FormattingEnabled = True
        Me.txtcueKey.Location = New System.Drawing.Point(313, 90)
        Me.txtcueKey.Name = "txtcueKey"
        Me.txtcueKey.Size = New System.Drawing.Size(121, 20)
        Me.txtcueKey.TabIndex = 14
        '
        'txtBoxKey
        '
        Me.txtBoxKey.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtBoxKey.FormattingEnabled = True
        Me.txtBoxKey.Location = New System.Drawing.Point(86, 53)
        Me.txtBoxKey.Name = "txtBoxKey"
        Me.txtBoxKey.Size = New System.Drawing.Size(121, 20)
        Me.txtBoxKey.TabIndex = 13
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.txtTimeAccDay)
        Me.Panel1.Controls.Add(Me.txtTimeAddTime)
        Me.Panel1.Location = New System.Drawing.Point(86, 14)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(218, 23)
        Me.Panel1.TabIndex = 2
        '
        'txtTimeAccDay
        '
        Me.txtTimeAccDay.AutoSize = True
        Me.txtTimeAccDay.Location = New System.Drawing.Point(104, 3)
        Me.txtTimeAccDay.Name = "txtTimeAccDay"
        Me.txtTimeAccDay.Size = New System.Drawing.Size(71, 16)
        Me.txtTimeAccDay.TabIndex = 3
        Me.txtTimeAccDay.Text = "账务日期"
        Me.txtTimeAccDay.UseVisualStyleBackColor = True
        '
        'txtTimeAddTime
        '
        Me.txtTimeAddTime.AutoSize = True
        Me.txtTimeAddTime.Checked = True
        Me.txtTimeAddTime.Location = New System.Drawing.Point(3, 3)
        Me.txtTimeAddTime.Name = "txtTimeAddTime"
        Me.txtTimeAddTime.Size = New System.Drawing.Size(71, 16)
        Me.txtTimeAddTime.TabIndex = 2
        Me.txtTimeAddTime.TabStop = True
        Me.txtTimeAddTime.Text = "新增时间"
        Me.txtTimeAddTime.UseVisualStyleBackColor = True
        '
        'LabelSchTimeType
        '
        Me.LabelSchTimeType.Location = New System.Drawing.Point(2, 15)
        Me.LabelSchTimeType.Name = "LabelSchTimeType"
        Me.LabelSchTimeType.Size = New System.Drawing.Size(87, 23)
        Me.LabelSchTimeType.TabIndex = 0
        Me.LabelSchTimeType.Text = "日期类型："
        Me.LabelSchTimeType.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelpayType
        '
        Me.LabelpayType.Location = New System.Drawing.Point(2, 167)
        Me.LabelpayType.Name = "LabelpayType"
        Me.LabelpayType.Size = New System.Drawing.Size(87, 23)
        Me.LabelpayType.TabIndex = 22
        Me.LabelpayType.Text = "支付类型："
        Me.LabelpayType.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Labelhandler
        '
        Me.Labelhandler.Location = New System.Drawing.Point(228, 128)
        Me.Labelhandler.Name = "Labelhandler"
        Me.Labelhandler.Size = New System.Drawing.Size(87, 23)
        Me.Labelhandler.TabIndex = 21
        Me.Labelhandler.Text = "经手人："
        Me.Labelhandler.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Labelvoucher
        '
        Me.Labelvoucher.Location = New System.Drawing.Point(228, 167)
        Me.Labelvoucher.Name = "Labelvoucher"
        Me.Labelvoucher.Size = New System.Drawing.Size(87, 23)
        Me.Labelvoucher.TabIndex = 20
        Me.Labelvoucher.Text = "凭证："
        Me.Labelvoucher.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Labelsubject
        '
        Me.Labelsubject.Location = New System.Drawing.Point(2, 128)
        Me.Labelsubject.Name = "Labelsubject"
        Me.Labelsubject.Size = New System.Drawing.Size(87, 23)
        Me.Labelsubject.TabIndex = 6
        Me.Labelsubject.Text = "科目："
        Me.Labelsubject.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelBankKey
        '
        Me.LabelBankKey.Location = New System.Drawing.Point(2, 91)
        Me.LabelBankKey.Name = "LabelBankKey"
        Me.LabelBankKey.Size = New System.Drawing.Size(87, 23)
        Me.LabelBankKey.TabIndex = 5
        Me.LabelBankKey.Text = "收支账户："
        Me.LabelBankKey.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelcueKey
        '
        Me.LabelcueKey.Location = New System.Drawing.Point(228, 90)
        Me.LabelcueKey.Name = "LabelcueKey"
        Me.LabelcueKey.Size = New System.Drawing.Size(87, 23)
        Me.LabelcueKey.TabIndex = 4
        Me.LabelcueKey.Text = "项目："
        Me.LabelcueKey.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelBoxKey
        '
        Me.LabelBoxKey.Location = New System.Drawing.Point(2, 53)
        Me.LabelBoxKey.Name = "LabelBoxKey"
        Me.LabelBoxKey.Size = New System.Drawing.Size(87, 23)
        Me.LabelBoxKey.TabIndex = 3
        Me.LabelBoxKey.Text = "账套："
        Me.LabelBoxKey.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MultiColHeaderDgv1
        '
        Me.MultiColHeaderDgv1.BackgroundColor = System.Drawing.SystemColors.Control
        Me.MultiColHeaderDgv1.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.MultiColHeaderDgv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.MultiColHeaderDgv1.ContextMenuStrip = Me.MenuWork
        Me.MultiColHeaderDgv1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MultiColHeaderDgv1.Location = New System.Drawing.Point(0, 40)
        Me.MultiColHeaderDgv1.myColHeaderTreeView = Nothing
        Me.MultiColHeaderDgv1.Name = "MultiColHeaderDgv1"
        Me.MultiColHeaderDgv1.RowTemplate.Height = 23
        Me.MultiColHeaderDgv1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.MultiColHeaderDgv1.Size = New System.Drawing.Size(820, 473)
        Me.MultiColHeaderDgv1.TabIndex = 8
        '
        'MenuWork
        '
        Me.MenuWork.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WorkMenuItemS, Me.ToolStripMenuItem2, Me.WorkMenuItemCopy, Me.ToolStripMenuItem3, Me.WorkMenuPrint, Me.WorkMenuExcel, Me.ToolStripMenuItem6, Me.WorkMenuRowInfo, Me.ToolStripMenuItem7, Me.WorkMenuPageConfig})
        Me.MenuWork.Name = "MenuWork"
        Me.MenuWork.Size = New System.Drawing.Size(153, 182)
        '
        'WorkMenuItemS
        '
        Me.WorkMenuItemS.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WorkMenuItemSYS, Me.WorkMenuItemSYZ, Me.ToolStripMenuItem8, Me.WorkMenuItemSS, Me.WorkMenuItemSZ})
        Me.WorkMenuItemS.Image = My.Resources.Resources.moreicon
        Me.WorkMenuItemS.Name = "WorkMenuItemS"
        Me.WorkMenuItemS.Size = New System.Drawing.Size(152, 22)
        Me.WorkMenuItemS.Text = "关联收入"
        '
        'WorkMenuItemSYS
        '
        Me.WorkMenuItemSYS.Name = "WorkMenuItemSYS"
        Me.WorkMenuItemSYS.Size = New System.Drawing.Size(152, 22)
        Me.WorkMenuItemSYS.Text = "应收"
        '
        'WorkMenuItemSYZ
        '
        Me.WorkMenuItemSYZ.Name = "WorkMenuItemSYZ"
        Me.WorkMenuItemSYZ.Size = New System.Drawing.Size(152, 22)
        Me.WorkMenuItemSYZ.Text = "应支"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(149, 6)
        '
        'WorkMenuItemSS
        '
        Me.WorkMenuItemSS.Name = "WorkMenuItemSS"
        Me.WorkMenuItemSS.Size = New System.Drawing.Size(152, 22)
        Me.WorkMenuItemSS.Text = "收入"
        '
        'WorkMenuItemSZ
        '
        Me.WorkMenuItemSZ.Name = "WorkMenuItemSZ"
        Me.WorkMenuItemSZ.Size = New System.Drawing.Size(152, 22)
        Me.WorkMenuItemSZ.Text = "支出"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(149, 6)
        '
        'WorkMenuItemCopy
        '
        Me.WorkMenuItemCopy.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WorkMenuItemCopyCell, Me.WorkMenuItemCopyRow})
        Me.WorkMenuItemCopy.Image = My.Resources.Resources.Copy
        Me.WorkMenuItemCopy.Name = "WorkMenuItemCopy"
        Me.WorkMenuItemCopy.Size = New System.Drawing.Size(152, 22)
        Me.WorkMenuItemCopy.Text = "复制"
        '
        'WorkMenuItemCopyCell
        '
        Me.WorkMenuItemCopyCell.Name = "WorkMenuItemCopyCell"
        Me.WorkMenuItemCopyCell.Size = New System.Drawing.Size(130, 22)
        Me.WorkMenuItemCopyCell.Text = "此格数据"
        '
        'WorkMenuItemCopyRow
        '
        Me.WorkMenuItemCopyRow.Name = "WorkMenuItemCopyRow"
        Me.WorkMenuItemCopyRow.Size = New System.Drawing.Size(130, 22)
        Me.WorkMenuItemCopyRow.Text = "选择行数据"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(149, 6)
        '
        'WorkMenuPrint
        '
        Me.WorkMenuPrint.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WorkMenuPrintPage, Me.WorkMenuPrintSlt, Me.WorkMenuPrintAll, Me.ToolStripMenuItem4, Me.WorkMenuPrintRowDetails, Me.ToolStripMenuItem5, Me.WorkMenuPrintSettings})
        Me.WorkMenuPrint.Image = My.Resources.Resources.printer
        Me.WorkMenuPrint.Name = "WorkMenuPrint"
        Me.WorkMenuPrint.Size = New System.Drawing.Size(152, 22)
        Me.WorkMenuPrint.Text = "打印"
        '
        'WorkMenuPrintPage
        '
        Me.WorkMenuPrintPage.Name = "WorkMenuPrintPage"
        Me.WorkMenuPrintPage.Size = New System.Drawing.Size(154, 22)
        Me.WorkMenuPrintPage.Text = "当前页"
        '
        'WorkMenuPrintSlt
        '
        Me.WorkMenuPrintSlt.Name = "WorkMenuPrintSlt"
        Me.WorkMenuPrintSlt.Size = New System.Drawing.Size(154, 22)
        Me.WorkMenuPrintSlt.Text = "所选"
        '
        'WorkMenuPrintAll
        '
        Me.WorkMenuPrintAll.Name = "WorkMenuPrintAll"
        Me.WorkMenuPrintAll.Size = New System.Drawing.Size(154, 22)
        Me.WorkMenuPrintAll.Text = "所有符合条件的"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(151, 6)
        '
        'WorkMenuPrintRowDetails
        '
        Me.WorkMenuPrintRowDetails.Name = "WorkMenuPrintRowDetails"
        Me.WorkMenuPrintRowDetails.Size = New System.Drawing.Size(154, 22)
        Me.WorkMenuPrintRowDetails.Text = "所选明细的详单"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(151, 6)
        '
        'WorkMenuPrintSettings
        '
        Me.WorkMenuPrintSettings.Name = "WorkMenuPrintSettings"
        Me.WorkMenuPrintSettings.Size = New System.Drawing.Size(154, 22)
        Me.WorkMenuPrintSettings.Text = "打印设置"
        '
        'WorkMenuExcel
        '
        Me.WorkMenuExcel.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WorkMenuExcelPage, Me.WorkMenuExcelSlt, Me.WorkMenuExcelAll})
        Me.WorkMenuExcel.Name = "WorkMenuExcel"
        Me.WorkMenuExcel.Size = New System.Drawing.Size(152, 22)
        Me.WorkMenuExcel.Text = "导出Excel"
        '
        'WorkMenuExcelPage
        '
        Me.WorkMenuExcelPage.Name = "WorkMenuExcelPage"
        Me.WorkMenuExcelPage.Size = New System.Drawing.Size(154, 22)
        Me.WorkMenuExcelPage.Text = "当前页"
        '
        'WorkMenuExcelSlt
        '
        Me.WorkMenuExcelSlt.Name = "WorkMenuExcelSlt"
        Me.WorkMenuExcelSlt.Size = New System.Drawing.Size(154, 22)
        Me.WorkMenuExcelSlt.Text = "所选"
        '
        'WorkMenuExcelAll
        '
        Me.WorkMenuExcelAll.Name = "WorkMenuExcelAll"
        Me.WorkMenuExcelAll.Size = New System.Drawing.Size(154, 22)
        Me.WorkMenuExcelAll.Text = "所有符合条件的"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(149, 6)
        '
        'WorkMenuRowInfo
        '
        Me.WorkMenuRowInfo.Name = "WorkMenuRowInfo"
        Me.WorkMenuRowInfo.Size = New System.Drawing.Size(152, 22)
        Me.WorkMenuRowInfo.Text = "详细资料"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(149, 6)
        '
        'WorkMenuPageConfig
        '
        Me.WorkMenuPageConfig.Image = My.Resources.Resources.config
        Me.WorkMenuPageConfig.Name = "WorkMenuPageConfig"
        Me.WorkMenuPageConfig.Size = New System.Drawing.Size(152, 22)
        Me.WorkMenuPageConfig.Text = "页面设置"
        '
        'AccAccRecord
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(820, 549)
        Me.Controls.Add(Me.TreeView1)
        Me.Controls.Add(Me.SchFormExt)
        Me.Controls.Add(Me.MultiColHeaderDgv1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.SchFormBox)
        Me.Name = "AccAccRecord"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "账务明细"
        Me.Panel2.ResumeLayout(False)
        Me.PanelPage.ResumeLayout(False)
        Me.PanelPage.PerformLayout()
        CType(Me.PicLoadData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBoxPageP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBoxPageN, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBoxPageLast, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBoxPageFirst, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SchFormBox.ResumeLayout(False)
        Me.SchFormBox.PerformLayout()
        Me.MenuBtn.ResumeLayout(False)
        CType(Me.PictureExt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SchFormExt.ResumeLayout(False)
        Me.SchFormExt.PerformLayout()
        CType(Me.picBoxCloseExLayer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.MultiColHeaderDgv1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuWork.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class

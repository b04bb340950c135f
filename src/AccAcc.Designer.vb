<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AccAcc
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AccAcc))
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.MenuWork = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.WorkMenuAddRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.WorkMenuAddRowYS = New System.Windows.Forms.ToolStripMenuItem()
        Me.WorkMenuAddRowYZ = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator()
        Me.WorkMenuAddRowS = New System.Windows.Forms.ToolStripMenuItem()
        Me.WorkMenuAddRowZ = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.WorkMenuItemRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.WorkMenuItemRowAnalyse = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.WorkMenuItemInfo = New System.Windows.Forms.ToolStripMenuItem()
        Me.WorkMenuItemExp = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.WorkMenuItemCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.WorkMenuItemCopyCell = New System.Windows.Forms.ToolStripMenuItem()
        Me.WorkMenuItemCopyRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.WorkMenuPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.WorkMenuPrintPage = New System.Windows.Forms.ToolStripMenuItem()
        Me.WorkMenuPrintSlt = New System.Windows.Forms.ToolStripMenuItem()
        Me.WorkMenuPrintAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.WorkMenuPrintSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.WorkMenuExcel = New System.Windows.Forms.ToolStripMenuItem()
        Me.WorkMenuExcelPage = New System.Windows.Forms.ToolStripMenuItem()
        Me.WorkMenuExcelSlt = New System.Windows.Forms.ToolStripMenuItem()
        Me.WorkMenuExcelAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.WorkMenuPageConfig = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.txtIsShowSumLine = New System.Windows.Forms.CheckBox()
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
        Me.PictureExt = New System.Windows.Forms.PictureBox()
        Me.txtSchType = New System.Windows.Forms.ComboBox()
        Me.LabelSchType = New System.Windows.Forms.Label()
        Me.txtKeyWords = New System.Windows.Forms.TextBox()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.txtBoxKey = New System.Windows.Forms.ComboBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SchFormExt = New System.Windows.Forms.GroupBox()
        Me.picBoxCloseExLayer = New System.Windows.Forms.PictureBox()
        Me.LabelBoxKey = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.txtSchMoneyAll = New System.Windows.Forms.RadioButton()
        Me.txtSchMoneyYZ = New System.Windows.Forms.RadioButton()
        Me.txtSchMoneyYS = New System.Windows.Forms.RadioButton()
        Me.LabelFW = New System.Windows.Forms.Label()
        Me.MenuWork.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.PanelPage.SuspendLayout()
        CType(Me.PicLoadData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBoxPageP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBoxPageN, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBoxPageLast, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBoxPageFirst, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SchFormBox.SuspendLayout()
        CType(Me.PictureExt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SchFormExt.SuspendLayout()
        CType(Me.picBoxCloseExLayer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListView1
        '
        Me.ListView1.ContextMenuStrip = Me.MenuWork
        Me.ListView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView1.Location = New System.Drawing.Point(0, 37)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.ShowItemToolTips = True
        Me.ListView1.Size = New System.Drawing.Size(824, 422)
        Me.ListView1.TabIndex = 4
        Me.ListView1.UseCompatibleStateImageBehavior = False
        '
        'MenuWork
        '
        Me.MenuWork.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WorkMenuAddRow, Me.ToolStripMenuItem6, Me.WorkMenuItemRow, Me.WorkMenuItemRowAnalyse, Me.ToolStripMenuItem2, Me.WorkMenuItemInfo, Me.WorkMenuItemExp, Me.ToolStripMenuItem3, Me.WorkMenuItemCopy, Me.ToolStripMenuItem1, Me.WorkMenuPrint, Me.WorkMenuExcel, Me.ToolStripMenuItem5, Me.WorkMenuPageConfig})
        Me.MenuWork.Name = "MenuWork"
        Me.MenuWork.Size = New System.Drawing.Size(153, 254)
        '
        'WorkMenuAddRow
        '
        Me.WorkMenuAddRow.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WorkMenuAddRowYS, Me.WorkMenuAddRowYZ, Me.ToolStripMenuItem7, Me.WorkMenuAddRowS, Me.WorkMenuAddRowZ})
        Me.WorkMenuAddRow.Image = My.Resources.Resources.tree_file
        Me.WorkMenuAddRow.Name = "WorkMenuAddRow"
        Me.WorkMenuAddRow.Size = New System.Drawing.Size(152, 22)
        Me.WorkMenuAddRow.Text = "新增账务"
        '
        'WorkMenuAddRowYS
        '
        Me.WorkMenuAddRowYS.Name = "WorkMenuAddRowYS"
        Me.WorkMenuAddRowYS.Size = New System.Drawing.Size(152, 22)
        Me.WorkMenuAddRowYS.Text = "应收"
        '
        'WorkMenuAddRowYZ
        '
        Me.WorkMenuAddRowYZ.Name = "WorkMenuAddRowYZ"
        Me.WorkMenuAddRowYZ.Size = New System.Drawing.Size(152, 22)
        Me.WorkMenuAddRowYZ.Text = "应支"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(149, 6)
        '
        'WorkMenuAddRowS
        '
        Me.WorkMenuAddRowS.Name = "WorkMenuAddRowS"
        Me.WorkMenuAddRowS.Size = New System.Drawing.Size(152, 22)
        Me.WorkMenuAddRowS.Text = "收入"
        '
        'WorkMenuAddRowZ
        '
        Me.WorkMenuAddRowZ.Name = "WorkMenuAddRowZ"
        Me.WorkMenuAddRowZ.Size = New System.Drawing.Size(152, 22)
        Me.WorkMenuAddRowZ.Text = "支出"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(149, 6)
        '
        'WorkMenuItemRow
        '
        Me.WorkMenuItemRow.Name = "WorkMenuItemRow"
        Me.WorkMenuItemRow.Size = New System.Drawing.Size(152, 22)
        Me.WorkMenuItemRow.Text = "账务明细"
        '
        'WorkMenuItemRowAnalyse
        '
        Me.WorkMenuItemRowAnalyse.Name = "WorkMenuItemRowAnalyse"
        Me.WorkMenuItemRowAnalyse.Size = New System.Drawing.Size(152, 22)
        Me.WorkMenuItemRowAnalyse.Text = "账务分析"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(149, 6)
        '
        'WorkMenuItemInfo
        '
        Me.WorkMenuItemInfo.Name = "WorkMenuItemInfo"
        Me.WorkMenuItemInfo.Size = New System.Drawing.Size(152, 22)
        Me.WorkMenuItemInfo.Text = "详细资料"
        '
        'WorkMenuItemExp
        '
        Me.WorkMenuItemExp.Name = "WorkMenuItemExp"
        Me.WorkMenuItemExp.Size = New System.Drawing.Size(152, 22)
        Me.WorkMenuItemExp.Text = "摘要"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(149, 6)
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
        Me.WorkMenuItemCopyCell.Size = New System.Drawing.Size(106, 22)
        Me.WorkMenuItemCopyCell.Text = "此格"
        '
        'WorkMenuItemCopyRow
        '
        Me.WorkMenuItemCopyRow.Name = "WorkMenuItemCopyRow"
        Me.WorkMenuItemCopyRow.Size = New System.Drawing.Size(106, 22)
        Me.WorkMenuItemCopyRow.Text = "选择行"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(149, 6)
        '
        'WorkMenuPrint
        '
        Me.WorkMenuPrint.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WorkMenuPrintPage, Me.WorkMenuPrintSlt, Me.WorkMenuPrintAll, Me.ToolStripMenuItem4, Me.WorkMenuPrintSettings})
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
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(149, 6)
        '
        'WorkMenuPageConfig
        '
        Me.WorkMenuPageConfig.Image = My.Resources.Resources.config
        Me.WorkMenuPageConfig.Name = "WorkMenuPageConfig"
        Me.WorkMenuPageConfig.Size = New System.Drawing.Size(152, 22)
        Me.WorkMenuPageConfig.Text = "页面设置"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.txtIsShowSumLine)
        Me.Panel2.Controls.Add(Me.PanelPage)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 459)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(824, 36)
        Me.Panel2.TabIndex = 5
        '
        'txtIsShowSumLine
        '
        Me.txtIsShowSumLine.AutoSize = True
        Me.txtIsShowSumLine.Location = New System.Drawing.Point(13, 11)
        Me.txtIsShowSumLine.Name = "txtIsShowSumLine"
        Me.txtIsShowSumLine.Size = New System.Drawing.Size(84, 16)
        Me.txtIsShowSumLine.TabIndex = 2
        Me.txtIsShowSumLine.Text = "显示合计行"
        Me.txtIsShowSumLine.UseVisualStyleBackColor = True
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
        Me.PanelPage.Location = New System.Drawing.Point(413, 0)
        Me.PanelPage.Name = "PanelPage"
        Me.PanelPage.Size = New System.Drawing.Size(411, 36)
        Me.PanelPage.TabIndex = 1
        '
        'txtPageSize
        '
        Me.txtPageSize.Location = New System.Drawing.Point(132, 7)
        Me.txtPageSize.Name = "txtPageSize"
        Me.txtPageSize.Size = New System.Drawing.Size(39, 21)
        Me.txtPageSize.TabIndex = 10
        Me.txtPageSize.Text = "20"
        '
        'LabelPageSize
        '
        Me.LabelPageSize.Location = New System.Drawing.Point(35, 12)
        Me.LabelPageSize.Name = "LabelPageSize"
        Me.LabelPageSize.Size = New System.Drawing.Size(102, 15)
        Me.LabelPageSize.TabIndex = 11
        Me.LabelPageSize.Text = "分页大小："
        Me.LabelPageSize.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PicLoadData
        '
        Me.PicLoadData.Location = New System.Drawing.Point(392, 9)
        Me.PicLoadData.Name = "PicLoadData"
        Me.PicLoadData.Size = New System.Drawing.Size(16, 16)
        Me.PicLoadData.TabIndex = 8
        Me.PicLoadData.TabStop = False
        '
        'txtPage
        '
        Me.txtPage.Location = New System.Drawing.Point(323, 7)
        Me.txtPage.Name = "txtPage"
        Me.txtPage.Size = New System.Drawing.Size(41, 21)
        Me.txtPage.TabIndex = 6
        Me.txtPage.Text = "1"
        '
        'LinkLabelPageN
        '
        Me.LinkLabelPageN.AutoSize = True
        Me.LinkLabelPageN.Location = New System.Drawing.Point(264, 12)
        Me.LinkLabelPageN.Name = "LinkLabelPageN"
        Me.LinkLabelPageN.Size = New System.Drawing.Size(41, 12)
        Me.LinkLabelPageN.TabIndex = 5
        Me.LinkLabelPageN.TabStop = True
        Me.LinkLabelPageN.Text = "下一页"
        '
        'LinkLabelPageP
        '
        Me.LinkLabelPageP.AutoSize = True
        Me.LinkLabelPageP.Location = New System.Drawing.Point(212, 12)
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
        Me.PicBoxPageP.Location = New System.Drawing.Point(206, 7)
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
        Me.PicBoxPageN.Location = New System.Drawing.Point(305, 7)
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
        Me.PicBoxPageLast.Location = New System.Drawing.Point(370, 12)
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
        Me.PicBoxPageFirst.Location = New System.Drawing.Point(184, 7)
        Me.PicBoxPageFirst.Name = "PicBoxPageFirst"
        Me.PicBoxPageFirst.Size = New System.Drawing.Size(8, 24)
        Me.PicBoxPageFirst.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicBoxPageFirst.TabIndex = 0
        Me.PicBoxPageFirst.TabStop = False
        '
        'SchFormBox
        '
        Me.SchFormBox.Controls.Add(Me.PictureExt)
        Me.SchFormBox.Controls.Add(Me.txtSchType)
        Me.SchFormBox.Controls.Add(Me.LabelSchType)
        Me.SchFormBox.Controls.Add(Me.txtKeyWords)
        Me.SchFormBox.Controls.Add(Me.btnSearch)
        Me.SchFormBox.Dock = System.Windows.Forms.DockStyle.Top
        Me.SchFormBox.Location = New System.Drawing.Point(0, 0)
        Me.SchFormBox.Name = "SchFormBox"
        Me.SchFormBox.Size = New System.Drawing.Size(824, 37)
        Me.SchFormBox.TabIndex = 3
        '
        'PictureExt
        '
        Me.PictureExt.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureExt.Location = New System.Drawing.Point(591, 13)
        Me.PictureExt.Name = "PictureExt"
        Me.PictureExt.Size = New System.Drawing.Size(12, 12)
        Me.PictureExt.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureExt.TabIndex = 13
        Me.PictureExt.TabStop = False
        '
        'txtSchType
        '
        Me.txtSchType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtSchType.FormattingEnabled = True
        Me.txtSchType.Location = New System.Drawing.Point(79, 9)
        Me.txtSchType.Name = "txtSchType"
        Me.txtSchType.Size = New System.Drawing.Size(91, 20)
        Me.txtSchType.TabIndex = 8
        '
        'LabelSchType
        '
        Me.LabelSchType.Location = New System.Drawing.Point(6, 9)
        Me.LabelSchType.Name = "LabelSchType"
        Me.LabelSchType.Size = New System.Drawing.Size(75, 23)
        Me.LabelSchType.TabIndex = 9
        Me.LabelSchType.Text = "搜索类型："
        Me.LabelSchType.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtKeyWords
        '
        Me.txtKeyWords.Location = New System.Drawing.Point(183, 8)
        Me.txtKeyWords.Name = "txtKeyWords"
        Me.txtKeyWords.Size = New System.Drawing.Size(309, 21)
        Me.txtKeyWords.TabIndex = 5
        '
        'btnSearch
        '
        Me.btnSearch.AutoSize = True
        Me.btnSearch.Location = New System.Drawing.Point(504, 6)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(63, 22)
        Me.btnSearch.TabIndex = 4
        Me.btnSearch.Text = "搜 索"
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'txtBoxKey
        '
        Me.txtBoxKey.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtBoxKey.FormattingEnabled = True
        Me.txtBoxKey.Location = New System.Drawing.Point(82, 23)
        Me.txtBoxKey.Name = "txtBoxKey"
        Me.txtBoxKey.Size = New System.Drawing.Size(132, 20)
        Me.txtBoxKey.TabIndex = 12
        '
        'SchFormExt
        '
        Me.SchFormExt.Controls.Add(Me.picBoxCloseExLayer)
        Me.SchFormExt.Controls.Add(Me.LabelBoxKey)
        Me.SchFormExt.Controls.Add(Me.Panel3)
        Me.SchFormExt.Controls.Add(Me.LabelFW)
        Me.SchFormExt.Controls.Add(Me.txtBoxKey)
        Me.SchFormExt.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.SchFormExt.Location = New System.Drawing.Point(353, 43)
        Me.SchFormExt.Name = "SchFormExt"
        Me.SchFormExt.Size = New System.Drawing.Size(312, 132)
        Me.SchFormExt.TabIndex = 6
        Me.SchFormExt.TabStop = False
        Me.SchFormExt.Visible = False
        '
        'picBoxCloseExLayer
        '
        Me.picBoxCloseExLayer.Image = My.Resources.Resources.close1
        Me.picBoxCloseExLayer.Location = New System.Drawing.Point(296, 0)
        Me.picBoxCloseExLayer.Name = "picBoxCloseExLayer"
        Me.picBoxCloseExLayer.Size = New System.Drawing.Size(16, 16)
        Me.picBoxCloseExLayer.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picBoxCloseExLayer.TabIndex = 16
        Me.picBoxCloseExLayer.TabStop = False
        '
        'LabelBoxKey
        '
        Me.LabelBoxKey.Location = New System.Drawing.Point(6, 22)
        Me.LabelBoxKey.Name = "LabelBoxKey"
        Me.LabelBoxKey.Size = New System.Drawing.Size(73, 23)
        Me.LabelBoxKey.TabIndex = 15
        Me.LabelBoxKey.Text = "账套："
        Me.LabelBoxKey.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.txtSchMoneyAll)
        Me.Panel3.Controls.Add(Me.txtSchMoneyYZ)
        Me.Panel3.Controls.Add(Me.txtSchMoneyYS)
        Me.Panel3.Location = New System.Drawing.Point(82, 57)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(202, 61)
        Me.Panel3.TabIndex = 14
        '
        'txtSchMoneyAll
        '
        Me.txtSchMoneyAll.AutoSize = True
        Me.txtSchMoneyAll.Checked = True
        Me.txtSchMoneyAll.Location = New System.Drawing.Point(0, 3)
        Me.txtSchMoneyAll.Name = "txtSchMoneyAll"
        Me.txtSchMoneyAll.Size = New System.Drawing.Size(47, 16)
        Me.txtSchMoneyAll.TabIndex = 5
        Me.txtSchMoneyAll.TabStop = True
        Me.txtSchMoneyAll.Text = "所有"
        Me.txtSchMoneyAll.UseVisualStyleBackColor = True
        '
        'txtSchMoneyYZ
        '
        Me.txtSchMoneyYZ.AutoSize = True
        Me.txtSchMoneyYZ.Location = New System.Drawing.Point(108, 34)
        Me.txtSchMoneyYZ.Name = "txtSchMoneyYZ"
        Me.txtSchMoneyYZ.Size = New System.Drawing.Size(83, 16)
        Me.txtSchMoneyYZ.TabIndex = 3
        Me.txtSchMoneyYZ.Text = "应支大于零"
        Me.txtSchMoneyYZ.UseVisualStyleBackColor = True
        '
        'txtSchMoneyYS
        '
        Me.txtSchMoneyYS.AutoSize = True
        Me.txtSchMoneyYS.Location = New System.Drawing.Point(0, 34)
        Me.txtSchMoneyYS.Name = "txtSchMoneyYS"
        Me.txtSchMoneyYS.Size = New System.Drawing.Size(83, 16)
        Me.txtSchMoneyYS.TabIndex = 2
        Me.txtSchMoneyYS.Text = "应收大于零"
        Me.txtSchMoneyYS.UseVisualStyleBackColor = True
        '
        'LabelFW
        '
        Me.LabelFW.Location = New System.Drawing.Point(8, 57)
        Me.LabelFW.Name = "LabelFW"
        Me.LabelFW.Size = New System.Drawing.Size(71, 23)
        Me.LabelFW.TabIndex = 13
        Me.LabelFW.Text = "范围："
        Me.LabelFW.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'AccAcc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(824, 495)
        Me.Controls.Add(Me.SchFormExt)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.SchFormBox)
        Me.Name = "AccAcc"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "账务"
        Me.MenuWork.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.PanelPage.ResumeLayout(False)
        Me.PanelPage.PerformLayout()
        CType(Me.PicLoadData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBoxPageP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBoxPageN, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBoxPageLast, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBoxPageFirst, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SchFormBox.ResumeLayout(False)
        Me.SchFormBox.PerformLayout()
        CType(Me.PictureExt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SchFormExt.ResumeLayout(False)
        Me.SchFormExt.PerformLayout()
        CType(Me.picBoxCloseExLayer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents SchFormBox As System.Windows.Forms.Panel
    Friend WithEvents PanelPage As System.Windows.Forms.Panel
    Friend WithEvents txtPage As System.Windows.Forms.TextBox
    Friend WithEvents LinkLabelPageN As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabelPageP As System.Windows.Forms.LinkLabel
    Friend WithEvents PicBoxPageP As System.Windows.Forms.PictureBox
    Friend WithEvents PicBoxPageN As System.Windows.Forms.PictureBox
    Friend WithEvents PicBoxPageLast As System.Windows.Forms.PictureBox
    Friend WithEvents PicBoxPageFirst As System.Windows.Forms.PictureBox
    Friend WithEvents txtKeyWords As System.Windows.Forms.TextBox
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents txtSchType As System.Windows.Forms.ComboBox
    Friend WithEvents LabelSchType As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents PicLoadData As System.Windows.Forms.PictureBox
    Friend WithEvents PictureExt As System.Windows.Forms.PictureBox
    Friend WithEvents SchFormExt As System.Windows.Forms.GroupBox
    Friend WithEvents LabelBoxKey As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents txtSchMoneyAll As System.Windows.Forms.RadioButton
    Friend WithEvents txtSchMoneyYZ As System.Windows.Forms.RadioButton
    Friend WithEvents txtSchMoneyYS As System.Windows.Forms.RadioButton
    Friend WithEvents LabelFW As System.Windows.Forms.Label
    Friend WithEvents txtPageSize As System.Windows.Forms.TextBox
    Friend WithEvents LabelPageSize As System.Windows.Forms.Label
    Public WithEvents ListView1 As System.Windows.Forms.ListView
    Public WithEvents txtBoxKey As System.Windows.Forms.ComboBox
    Friend WithEvents MenuWork As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents WorkMenuItemRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WorkMenuItemRowAnalyse As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents WorkMenuItemInfo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents picBoxCloseExLayer As System.Windows.Forms.PictureBox
    Friend WithEvents WorkMenuPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WorkMenuPrintPage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WorkMenuPrintSlt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WorkMenuPrintAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WorkMenuExcel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WorkMenuExcelPage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WorkMenuExcelSlt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WorkMenuExcelAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents WorkMenuItemCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WorkMenuItemCopyCell As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WorkMenuItemCopyRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents WorkMenuPrintSettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents WorkMenuPageConfig As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WorkMenuItemExp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtIsShowSumLine As System.Windows.Forms.CheckBox
    Friend WithEvents WorkMenuAddRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WorkMenuAddRowYS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WorkMenuAddRowYZ As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents WorkMenuAddRowS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WorkMenuAddRowZ As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UserManage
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UserManage))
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
        Me.WorkMenuBatch = New System.Windows.Forms.ToolStripMenuItem()
        Me.WorkMenuItemDel = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.WorkMenuItemCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.WorkMenuItemCopyCell = New System.Windows.Forms.ToolStripMenuItem()
        Me.WorkMenuItemCopyRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.WorkMenuPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.WorkMenuPrintPage = New System.Windows.Forms.ToolStripMenuItem()
        Me.WorkMenuPrintSlt = New System.Windows.Forms.ToolStripMenuItem()
        Me.WorkMenuPrintAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.WorkMenuPrintSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.WorkMenuExcel = New System.Windows.Forms.ToolStripMenuItem()
        Me.WorkMenuExcelPage = New System.Windows.Forms.ToolStripMenuItem()
        Me.WorkMenuExcelSlt = New System.Windows.Forms.ToolStripMenuItem()
        Me.WorkMenuExcelAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.WorkMenuPageConfig = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusTitle = New System.Windows.Forms.ToolStripStatusLabel()
        Me.dataLoadStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtIsEncrypt = New System.Windows.Forms.CheckBox()
        Me.txtIsPrecise = New System.Windows.Forms.CheckBox()
        Me.txtKeyWords = New System.Windows.Forms.TextBox()
        Me.txtSchType = New System.Windows.Forms.ComboBox()
        Me.LabelSchType = New System.Windows.Forms.Label()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.PanelPage = New System.Windows.Forms.Panel()
        Me.txtPageSize = New System.Windows.Forms.TextBox()
        Me.LabelPageSize = New System.Windows.Forms.Label()
        Me.txtPage = New System.Windows.Forms.TextBox()
        Me.LinkLabelPageN = New System.Windows.Forms.LinkLabel()
        Me.LinkLabelPageP = New System.Windows.Forms.LinkLabel()
        Me.PicBoxPageP = New System.Windows.Forms.PictureBox()
        Me.PicBoxPageN = New System.Windows.Forms.PictureBox()
        Me.PicBoxPageLast = New System.Windows.Forms.PictureBox()
        Me.PicBoxPageFirst = New System.Windows.Forms.PictureBox()
        Me.MenuWork.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.PanelPage.SuspendLayout()
        CType(Me.PicBoxPageP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBoxPageN, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBoxPageLast, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBoxPageFirst, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuWork
        '
        Me.MenuWork.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WorkMenuAddRow, Me.ToolStripMenuItem6, Me.WorkMenuItemRow, Me.WorkMenuItemRowAnalyse, Me.ToolStripMenuItem2, Me.WorkMenuItemInfo, Me.WorkMenuBatch, Me.ToolStripMenuItem1, Me.WorkMenuItemCopy, Me.ToolStripMenuItem4, Me.WorkMenuPrint, Me.WorkMenuExcel, Me.ToolStripMenuItem3, Me.WorkMenuPageConfig})
        Me.MenuWork.Name = "MenuWork"
        Me.MenuWork.Size = New System.Drawing.Size(125, 232)
        '
        'WorkMenuAddRow
        '
        Me.WorkMenuAddRow.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WorkMenuAddRowYS, Me.WorkMenuAddRowYZ, Me.ToolStripMenuItem7, Me.WorkMenuAddRowS, Me.WorkMenuAddRowZ})
        Me.WorkMenuAddRow.Image = My.Resources.Resources.tree_file
        Me.WorkMenuAddRow.Name = "WorkMenuAddRow"
        Me.WorkMenuAddRow.Size = New System.Drawing.Size(124, 22)
        Me.WorkMenuAddRow.Text = "新增账务"
        '
        'WorkMenuAddRowYS
        '
        Me.WorkMenuAddRowYS.Name = "WorkMenuAddRowYS"
        Me.WorkMenuAddRowYS.Size = New System.Drawing.Size(94, 22)
        Me.WorkMenuAddRowYS.Text = "应收"
        '
        'WorkMenuAddRowYZ
        '
        Me.WorkMenuAddRowYZ.Name = "WorkMenuAddRowYZ"
        Me.WorkMenuAddRowYZ.Size = New System.Drawing.Size(94, 22)
        Me.WorkMenuAddRowYZ.Text = "应支"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(91, 6)
        '
        'WorkMenuAddRowS
        '
        Me.WorkMenuAddRowS.Name = "WorkMenuAddRowS"
        Me.WorkMenuAddRowS.Size = New System.Drawing.Size(94, 22)
        Me.WorkMenuAddRowS.Text = "收入"
        '
        'WorkMenuAddRowZ
        '
        Me.WorkMenuAddRowZ.Name = "WorkMenuAddRowZ"
        Me.WorkMenuAddRowZ.Size = New System.Drawing.Size(94, 22)
        Me.WorkMenuAddRowZ.Text = "支出"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(121, 6)
        '
        'WorkMenuItemRow
        '
        Me.WorkMenuItemRow.Name = "WorkMenuItemRow"
        Me.WorkMenuItemRow.Size = New System.Drawing.Size(124, 22)
        Me.WorkMenuItemRow.Text = "账务明细"
        '
        'WorkMenuItemRowAnalyse
        '
        Me.WorkMenuItemRowAnalyse.Name = "WorkMenuItemRowAnalyse"
        Me.WorkMenuItemRowAnalyse.Size = New System.Drawing.Size(124, 22)
        Me.WorkMenuItemRowAnalyse.Text = "账务分析"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(121, 6)
        '
        'WorkMenuItemInfo
        '
        Me.WorkMenuItemInfo.Name = "WorkMenuItemInfo"
        Me.WorkMenuItemInfo.Size = New System.Drawing.Size(124, 22)
        Me.WorkMenuItemInfo.Text = "详细资料"
        '
        'WorkMenuBatch
        '
        Me.WorkMenuBatch.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WorkMenuItemDel})
        Me.WorkMenuBatch.Name = "WorkMenuBatch"
        Me.WorkMenuBatch.Size = New System.Drawing.Size(124, 22)
        Me.WorkMenuBatch.Text = "批量管理"
        '
        'WorkMenuItemDel
        '
        Me.WorkMenuItemDel.Image = My.Resources.Resources.del
        Me.WorkMenuItemDel.Name = "WorkMenuItemDel"
        Me.WorkMenuItemDel.Size = New System.Drawing.Size(94, 22)
        Me.WorkMenuItemDel.Text = "删除"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(121, 6)
        '
        'WorkMenuItemCopy
        '
        Me.WorkMenuItemCopy.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WorkMenuItemCopyCell, Me.WorkMenuItemCopyRow})
        Me.WorkMenuItemCopy.Image = My.Resources.Resources.Copy
        Me.WorkMenuItemCopy.Name = "WorkMenuItemCopy"
        Me.WorkMenuItemCopy.Size = New System.Drawing.Size(124, 22)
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
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(121, 6)
        '
        'WorkMenuPrint
        '
        Me.WorkMenuPrint.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WorkMenuPrintPage, Me.WorkMenuPrintSlt, Me.WorkMenuPrintAll, Me.ToolStripMenuItem5, Me.WorkMenuPrintSettings})
        Me.WorkMenuPrint.Image = My.Resources.Resources.printer
        Me.WorkMenuPrint.Name = "WorkMenuPrint"
        Me.WorkMenuPrint.Size = New System.Drawing.Size(124, 22)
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
        Me.WorkMenuExcel.Size = New System.Drawing.Size(124, 22)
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
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(121, 6)
        '
        'WorkMenuPageConfig
        '
        Me.WorkMenuPageConfig.Image = My.Resources.Resources.config
        Me.WorkMenuPageConfig.Name = "WorkMenuPageConfig"
        Me.WorkMenuPageConfig.Size = New System.Drawing.Size(124, 22)
        Me.WorkMenuPageConfig.Text = "页面设置"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Dock = System.Windows.Forms.DockStyle.Top
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusTitle, Me.dataLoadStatus})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 0)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.StatusStrip1.Size = New System.Drawing.Size(920, 22)
        Me.StatusStrip1.TabIndex = 5
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusTitle
        '
        Me.ToolStripStatusTitle.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ToolStripStatusTitle.Name = "ToolStripStatusTitle"
        Me.ToolStripStatusTitle.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.ToolStripStatusTitle.Size = New System.Drawing.Size(50, 17)
        Me.ToolStripStatusTitle.Text = "Title"
        '
        'dataLoadStatus
        '
        Me.dataLoadStatus.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.dataLoadStatus.Name = "dataLoadStatus"
        Me.dataLoadStatus.Size = New System.Drawing.Size(855, 17)
        Me.dataLoadStatus.Spring = True
        Me.dataLoadStatus.Text = "load"
        Me.dataLoadStatus.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.dataLoadStatus.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.txtIsEncrypt)
        Me.Panel1.Controls.Add(Me.txtIsPrecise)
        Me.Panel1.Controls.Add(Me.txtKeyWords)
        Me.Panel1.Controls.Add(Me.txtSchType)
        Me.Panel1.Controls.Add(Me.LabelSchType)
        Me.Panel1.Controls.Add(Me.btnSearch)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 22)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(920, 45)
        Me.Panel1.TabIndex = 7
        '
        'txtIsEncrypt
        '
        Me.txtIsEncrypt.AutoSize = True
        Me.txtIsEncrypt.Location = New System.Drawing.Point(614, 13)
        Me.txtIsEncrypt.Name = "txtIsEncrypt"
        Me.txtIsEncrypt.Size = New System.Drawing.Size(96, 16)
        Me.txtIsEncrypt.TabIndex = 5
        Me.txtIsEncrypt.Text = "搜索加密内容"
        Me.txtIsEncrypt.UseVisualStyleBackColor = True
        '
        'txtIsPrecise
        '
        Me.txtIsPrecise.AutoSize = True
        Me.txtIsPrecise.Location = New System.Drawing.Point(526, 13)
        Me.txtIsPrecise.Name = "txtIsPrecise"
        Me.txtIsPrecise.Size = New System.Drawing.Size(72, 16)
        Me.txtIsPrecise.TabIndex = 4
        Me.txtIsPrecise.Text = "精确搜索"
        Me.txtIsPrecise.UseVisualStyleBackColor = True
        '
        'txtKeyWords
        '
        Me.txtKeyWords.Location = New System.Drawing.Point(189, 12)
        Me.txtKeyWords.Name = "txtKeyWords"
        Me.txtKeyWords.Size = New System.Drawing.Size(241, 21)
        Me.txtKeyWords.TabIndex = 3
        '
        'txtSchType
        '
        Me.txtSchType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtSchType.FormattingEnabled = True
        Me.txtSchType.Location = New System.Drawing.Point(85, 12)
        Me.txtSchType.Name = "txtSchType"
        Me.txtSchType.Size = New System.Drawing.Size(88, 20)
        Me.txtSchType.TabIndex = 1
        '
        'LabelSchType
        '
        Me.LabelSchType.Location = New System.Drawing.Point(12, 12)
        Me.LabelSchType.Name = "LabelSchType"
        Me.LabelSchType.Size = New System.Drawing.Size(75, 23)
        Me.LabelSchType.TabIndex = 2
        Me.LabelSchType.Text = "搜索类型："
        Me.LabelSchType.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnSearch
        '
        Me.btnSearch.AutoSize = True
        Me.btnSearch.Location = New System.Drawing.Point(444, 9)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(63, 22)
        Me.btnSearch.TabIndex = 0
        Me.btnSearch.Text = "搜 索"
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'ListView1
        '
        Me.ListView1.ContextMenuStrip = Me.MenuWork
        Me.ListView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView1.Location = New System.Drawing.Point(0, 67)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(920, 390)
        Me.ListView1.TabIndex = 8
        Me.ListView1.UseCompatibleStateImageBehavior = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.PanelPage)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 457)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(920, 36)
        Me.Panel2.TabIndex = 9
        '
        'PanelPage
        '
        Me.PanelPage.Controls.Add(Me.txtPageSize)
        Me.PanelPage.Controls.Add(Me.LabelPageSize)
        Me.PanelPage.Controls.Add(Me.txtPage)
        Me.PanelPage.Controls.Add(Me.LinkLabelPageN)
        Me.PanelPage.Controls.Add(Me.LinkLabelPageP)
        Me.PanelPage.Controls.Add(Me.PicBoxPageP)
        Me.PanelPage.Controls.Add(Me.PicBoxPageN)
        Me.PanelPage.Controls.Add(Me.PicBoxPageLast)
        Me.PanelPage.Controls.Add(Me.PicBoxPageFirst)
        Me.PanelPage.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelPage.Location = New System.Drawing.Point(518, 0)
        Me.PanelPage.Name = "PanelPage"
        Me.PanelPage.Size = New System.Drawing.Size(402, 36)
        Me.PanelPage.TabIndex = 0
        '
        'txtPageSize
        '
        Me.txtPageSize.Location = New System.Drawing.Point(125, 7)
        Me.txtPageSize.Name = "txtPageSize"
        Me.txtPageSize.Size = New System.Drawing.Size(39, 21)
        Me.txtPageSize.TabIndex = 10
        Me.txtPageSize.Text = "20"
        '
        'LabelPageSize
        '
        Me.LabelPageSize.Location = New System.Drawing.Point(28, 12)
        Me.LabelPageSize.Name = "LabelPageSize"
        Me.LabelPageSize.Size = New System.Drawing.Size(102, 15)
        Me.LabelPageSize.TabIndex = 11
        Me.LabelPageSize.Text = "分页大小："
        Me.LabelPageSize.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPage
        '
        Me.txtPage.Location = New System.Drawing.Point(317, 7)
        Me.txtPage.Name = "txtPage"
        Me.txtPage.Size = New System.Drawing.Size(41, 21)
        Me.txtPage.TabIndex = 6
        Me.txtPage.Text = "1"
        '
        'LinkLabelPageN
        '
        Me.LinkLabelPageN.AutoSize = True
        Me.LinkLabelPageN.Location = New System.Drawing.Point(258, 12)
        Me.LinkLabelPageN.Name = "LinkLabelPageN"
        Me.LinkLabelPageN.Size = New System.Drawing.Size(41, 12)
        Me.LinkLabelPageN.TabIndex = 5
        Me.LinkLabelPageN.TabStop = True
        Me.LinkLabelPageN.Text = "下一页"
        '
        'LinkLabelPageP
        '
        Me.LinkLabelPageP.AutoSize = True
        Me.LinkLabelPageP.Location = New System.Drawing.Point(206, 12)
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
        Me.PicBoxPageP.Location = New System.Drawing.Point(200, 7)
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
        Me.PicBoxPageN.Location = New System.Drawing.Point(299, 7)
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
        Me.PicBoxPageLast.Location = New System.Drawing.Point(364, 13)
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
        Me.PicBoxPageFirst.Location = New System.Drawing.Point(178, 7)
        Me.PicBoxPageFirst.Name = "PicBoxPageFirst"
        Me.PicBoxPageFirst.Size = New System.Drawing.Size(8, 24)
        Me.PicBoxPageFirst.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicBoxPageFirst.TabIndex = 0
        Me.PicBoxPageFirst.TabStop = False
        '
        'UserManage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(920, 493)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "UserManage"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "UserManage"
        Me.MenuWork.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.PanelPage.ResumeLayout(False)
        Me.PanelPage.PerformLayout()
        CType(Me.PicBoxPageP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBoxPageN, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBoxPageLast, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBoxPageFirst, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuWork As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents WorkMenuItemInfo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusTitle As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents dataLoadStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents LabelSchType As System.Windows.Forms.Label
    Public WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents PanelPage As System.Windows.Forms.Panel
    Friend WithEvents PicBoxPageP As System.Windows.Forms.PictureBox
    Friend WithEvents PicBoxPageN As System.Windows.Forms.PictureBox
    Friend WithEvents PicBoxPageLast As System.Windows.Forms.PictureBox
    Friend WithEvents PicBoxPageFirst As System.Windows.Forms.PictureBox
    Friend WithEvents LinkLabelPageN As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabelPageP As System.Windows.Forms.LinkLabel
    Friend WithEvents txtPage As System.Windows.Forms.TextBox
    Friend WithEvents txtIsPrecise As System.Windows.Forms.CheckBox
    Friend WithEvents txtIsEncrypt As System.Windows.Forms.CheckBox
    Friend WithEvents txtPageSize As System.Windows.Forms.TextBox
    Friend WithEvents LabelPageSize As System.Windows.Forms.Label
    Friend WithEvents WorkMenuItemRow As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents txtSchType As System.Windows.Forms.ComboBox
    Friend WithEvents WorkMenuItemRowAnalyse As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents WorkMenuPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WorkMenuPrintPage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WorkMenuPrintSlt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WorkMenuPrintAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WorkMenuExcel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WorkMenuExcelPage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WorkMenuExcelSlt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WorkMenuExcelAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents WorkMenuItemCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WorkMenuItemCopyCell As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WorkMenuItemCopyRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents WorkMenuPrintSettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WorkMenuBatch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WorkMenuItemDel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WorkMenuPageConfig As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WorkMenuAddRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WorkMenuAddRowYS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WorkMenuAddRowYZ As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents WorkMenuAddRowS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WorkMenuAddRowZ As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents txtKeyWords As System.Windows.Forms.TextBox
    Public WithEvents btnSearch As System.Windows.Forms.Button
End Class

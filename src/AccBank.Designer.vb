<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AccBank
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
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.MenuWork = New System.Windows.Forms.ContextMenuStrip(Me.components)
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
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.WorkMenuPrintSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.WorkMenuExcel = New System.Windows.Forms.ToolStripMenuItem()
        Me.WorkMenuExcelPage = New System.Windows.Forms.ToolStripMenuItem()
        Me.WorkMenuExcelSlt = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.WorkMenuPageConfig = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusTitle = New System.Windows.Forms.ToolStripStatusLabel()
        Me.dataLoadStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MenuWork.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListView1
        '
        Me.ListView1.ContextMenuStrip = Me.MenuWork
        Me.ListView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView1.Location = New System.Drawing.Point(0, 22)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(777, 419)
        Me.ListView1.TabIndex = 2
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'MenuWork
        '
        Me.MenuWork.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WorkMenuItemRow, Me.WorkMenuItemRowAnalyse, Me.ToolStripMenuItem2, Me.WorkMenuItemInfo, Me.WorkMenuBatch, Me.ToolStripMenuItem1, Me.WorkMenuItemCopy, Me.ToolStripMenuItem4, Me.WorkMenuPrint, Me.WorkMenuExcel, Me.ToolStripMenuItem3, Me.WorkMenuPageConfig})
        Me.MenuWork.Name = "MenuWork"
        Me.MenuWork.Size = New System.Drawing.Size(153, 226)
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
        'WorkMenuBatch
        '
        Me.WorkMenuBatch.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WorkMenuItemDel})
        Me.WorkMenuBatch.Name = "WorkMenuBatch"
        Me.WorkMenuBatch.Size = New System.Drawing.Size(152, 22)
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
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(149, 6)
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
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(149, 6)
        '
        'WorkMenuPrint
        '
        Me.WorkMenuPrint.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WorkMenuPrintPage, Me.WorkMenuPrintSlt, Me.ToolStripMenuItem5, Me.WorkMenuPrintSettings})
        Me.WorkMenuPrint.Image = My.Resources.Resources.printer
        Me.WorkMenuPrint.Name = "WorkMenuPrint"
        Me.WorkMenuPrint.Size = New System.Drawing.Size(152, 22)
        Me.WorkMenuPrint.Text = "打印"
        '
        'WorkMenuPrintPage
        '
        Me.WorkMenuPrintPage.Name = "WorkMenuPrintPage"
        Me.WorkMenuPrintPage.Size = New System.Drawing.Size(118, 22)
        Me.WorkMenuPrintPage.Text = "当前页"
        '
        'WorkMenuPrintSlt
        '
        Me.WorkMenuPrintSlt.Name = "WorkMenuPrintSlt"
        Me.WorkMenuPrintSlt.Size = New System.Drawing.Size(118, 22)
        Me.WorkMenuPrintSlt.Text = "所选"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(115, 6)
        '
        'WorkMenuPrintSettings
        '
        Me.WorkMenuPrintSettings.Name = "WorkMenuPrintSettings"
        Me.WorkMenuPrintSettings.Size = New System.Drawing.Size(118, 22)
        Me.WorkMenuPrintSettings.Text = "打印设置"
        '
        'WorkMenuExcel
        '
        Me.WorkMenuExcel.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WorkMenuExcelPage, Me.WorkMenuExcelSlt})
        Me.WorkMenuExcel.Name = "WorkMenuExcel"
        Me.WorkMenuExcel.Size = New System.Drawing.Size(152, 22)
        Me.WorkMenuExcel.Text = "导出Excel"
        '
        'WorkMenuExcelPage
        '
        Me.WorkMenuExcelPage.Name = "WorkMenuExcelPage"
        Me.WorkMenuExcelPage.Size = New System.Drawing.Size(106, 22)
        Me.WorkMenuExcelPage.Text = "当前页"
        '
        'WorkMenuExcelSlt
        '
        Me.WorkMenuExcelSlt.Name = "WorkMenuExcelSlt"
        Me.WorkMenuExcelSlt.Size = New System.Drawing.Size(106, 22)
        Me.WorkMenuExcelSlt.Text = "所选"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(149, 6)
        '
        'WorkMenuPageConfig
        '
        Me.WorkMenuPageConfig.Image = My.Resources.Resources.config
        Me.WorkMenuPageConfig.Name = "WorkMenuPageConfig"
        Me.WorkMenuPageConfig.Size = New System.Drawing.Size(152, 22)
        Me.WorkMenuPageConfig.Text = "页面设置"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Dock = System.Windows.Forms.DockStyle.Top
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusTitle, Me.dataLoadStatus})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 0)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.StatusStrip1.Size = New System.Drawing.Size(777, 22)
        Me.StatusStrip1.TabIndex = 3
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
        Me.dataLoadStatus.Size = New System.Drawing.Size(712, 17)
        Me.dataLoadStatus.Spring = True
        Me.dataLoadStatus.Text = "load"
        Me.dataLoadStatus.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.dataLoadStatus.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'AccBank
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(777, 441)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "AccBank"
        Me.Text = "AccBank"
        Me.MenuWork.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusTitle As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents dataLoadStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents MenuWork As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents WorkMenuItemInfo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents WorkMenuItemRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WorkMenuItemRowAnalyse As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents WorkMenuPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WorkMenuPrintPage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WorkMenuPrintSlt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WorkMenuExcel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WorkMenuExcelPage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WorkMenuExcelSlt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents WorkMenuItemCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WorkMenuItemCopyCell As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WorkMenuItemCopyRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents WorkMenuPrintSettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WorkMenuBatch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WorkMenuItemDel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WorkMenuPageConfig As ToolStripMenuItem
End Class

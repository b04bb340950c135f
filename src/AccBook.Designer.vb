<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AccBook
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
        Me.components = New System.ComponentModel.Container
        Me.ListViewBook = New System.Windows.Forms.ListView
        Me.MenuWork = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.WorkMenuItemRow = New System.Windows.Forms.ToolStripMenuItem
        Me.WorkMenuItemInfo = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.WorkMenuItemDel = New System.Windows.Forms.ToolStripMenuItem
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusTitle = New System.Windows.Forms.ToolStripStatusLabel
        Me.dataLoadStatus = New System.Windows.Forms.ToolStripStatusLabel
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.MenuWork.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListViewBook
        '
        Me.ListViewBook.ContextMenuStrip = Me.MenuWork
        Me.ListViewBook.Location = New System.Drawing.Point(12, 36)
        Me.ListViewBook.Name = "ListViewBook"
        Me.ListViewBook.Size = New System.Drawing.Size(604, 394)
        Me.ListViewBook.TabIndex = 0
        Me.ListViewBook.UseCompatibleStateImageBehavior = False
        '
        'MenuWork
        '
        Me.MenuWork.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WorkMenuItemRow, Me.WorkMenuItemInfo, Me.ToolStripMenuItem1, Me.WorkMenuItemDel})
        Me.MenuWork.Name = "MenuWork"
        Me.MenuWork.Size = New System.Drawing.Size(153, 98)
        '
        'WorkMenuItemRow
        '
        Me.WorkMenuItemRow.Name = "WorkMenuItemRow"
        Me.WorkMenuItemRow.Size = New System.Drawing.Size(152, 22)
        Me.WorkMenuItemRow.Text = "账务明细"
        '
        'WorkMenuItemInfo
        '
        Me.WorkMenuItemInfo.Name = "WorkMenuItemInfo"
        Me.WorkMenuItemInfo.Size = New System.Drawing.Size(152, 22)
        Me.WorkMenuItemInfo.Text = "详细资料"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(149, 6)
        '
        'WorkMenuItemDel
        '
        Me.WorkMenuItemDel.Image = My.Resources.Resources.del
        Me.WorkMenuItemDel.Name = "WorkMenuItemDel"
        Me.WorkMenuItemDel.Size = New System.Drawing.Size(152, 22)
        Me.WorkMenuItemDel.Text = "删除"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Dock = System.Windows.Forms.DockStyle.Top
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusTitle, Me.dataLoadStatus})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 0)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.StatusStrip1.Size = New System.Drawing.Size(628, 22)
        Me.StatusStrip1.TabIndex = 2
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
        Me.dataLoadStatus.Size = New System.Drawing.Size(563, 17)
        Me.dataLoadStatus.Spring = True
        Me.dataLoadStatus.Text = "load"
        Me.dataLoadStatus.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.dataLoadStatus.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(96, 96)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'AccBook
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(628, 432)
        Me.Controls.Add(Me.ListViewBook)
        Me.Controls.Add(Me.StatusStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "AccBook"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "账本、频道信息"
        Me.MenuWork.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ListViewBook As System.Windows.Forms.ListView
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusTitle As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents dataLoadStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents MenuWork As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents WorkMenuItemInfo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents WorkMenuItemDel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents WorkMenuItemRow As System.Windows.Forms.ToolStripMenuItem

End Class

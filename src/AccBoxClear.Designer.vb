<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AccBoxClear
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
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuItemClear = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnSlt = New System.Windows.Forms.Button()
        Me.dataLoadStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusTitle = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListView1
        '
        Me.ListView1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.ListView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView1.Location = New System.Drawing.Point(0, 22)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(776, 354)
        Me.ListView1.TabIndex = 6
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItemClear})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(153, 48)
        '
        'MenuItemClear
        '
        Me.MenuItemClear.Image = Global.WelmeFen.My.Resources.Resources.del
        Me.MenuItemClear.Name = "MenuItemClear"
        Me.MenuItemClear.Size = New System.Drawing.Size(152, 22)
        Me.MenuItemClear.Text = "清理"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnSlt)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 376)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(776, 49)
        Me.Panel1.TabIndex = 8
        '
        'btnSlt
        '
        Me.btnSlt.AutoSize = True
        Me.btnSlt.Location = New System.Drawing.Point(24, 9)
        Me.btnSlt.Name = "btnSlt"
        Me.btnSlt.Size = New System.Drawing.Size(92, 30)
        Me.btnSlt.TabIndex = 0
        Me.btnSlt.Text = "清理选中"
        Me.btnSlt.UseVisualStyleBackColor = True
        '
        'dataLoadStatus
        '
        Me.dataLoadStatus.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.dataLoadStatus.Name = "dataLoadStatus"
        Me.dataLoadStatus.Size = New System.Drawing.Size(711, 17)
        Me.dataLoadStatus.Spring = True
        Me.dataLoadStatus.Text = "load"
        Me.dataLoadStatus.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.dataLoadStatus.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'ToolStripStatusTitle
        '
        Me.ToolStripStatusTitle.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ToolStripStatusTitle.Name = "ToolStripStatusTitle"
        Me.ToolStripStatusTitle.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.ToolStripStatusTitle.Size = New System.Drawing.Size(50, 17)
        Me.ToolStripStatusTitle.Text = "Title"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Dock = System.Windows.Forms.DockStyle.Top
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusTitle, Me.dataLoadStatus})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 0)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.StatusStrip1.Size = New System.Drawing.Size(776, 22)
        Me.StatusStrip1.TabIndex = 7
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'AccBoxClear
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(776, 425)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Name = "AccBoxClear"
        Me.ShowInTaskbar = false
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "Frm_AccBoxClear"
        Me.Text = "AccBoxClear"
        Me.ContextMenuStrip1.ResumeLayout(false)
        Me.Panel1.ResumeLayout(false)
        Me.Panel1.PerformLayout
        Me.StatusStrip1.ResumeLayout(false)
        Me.StatusStrip1.PerformLayout
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnSlt As System.Windows.Forms.Button
    Friend WithEvents dataLoadStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusTitle As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MenuItemClear As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ListView1 As System.Windows.Forms.ListView
End Class

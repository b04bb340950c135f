<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Backup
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
        Me.WorkMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.WorkMenuDel = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.WorkMenuRestore = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.WorkMenuCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.DelBtn = New System.Windows.Forms.Button()
        Me.headBackup = New System.Windows.Forms.Button()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.WorkMenu.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'WorkMenu
        '
        Me.WorkMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WorkMenuDel, Me.ToolStripMenuItem1, Me.WorkMenuRestore, Me.ToolStripMenuItem2, Me.WorkMenuCopy})
        Me.WorkMenu.Name = "ContextMenuStrip1"
        Me.WorkMenu.Size = New System.Drawing.Size(125, 82)
        '
        'WorkMenuDel
        '
        Me.WorkMenuDel.Image = My.Resources.Resources.del
        Me.WorkMenuDel.Name = "WorkMenuDel"
        Me.WorkMenuDel.Size = New System.Drawing.Size(152, 22)
        Me.WorkMenuDel.Text = "删除"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(149, 6)
        '
        'WorkMenuRestore
        '
        Me.WorkMenuRestore.Image = My.Resources.Resources.d_r
        Me.WorkMenuRestore.Name = "WorkMenuRestore"
        Me.WorkMenuRestore.Size = New System.Drawing.Size(152, 22)
        Me.WorkMenuRestore.Text = "还原"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(149, 6)
        '
        'WorkMenuCopy
        '
        Me.WorkMenuCopy.Image = My.Resources.Resources.Copy
        Me.WorkMenuCopy.Name = "WorkMenuCopy"
        Me.WorkMenuCopy.Size = New System.Drawing.Size(152, 22)
        Me.WorkMenuCopy.Text = "复制到..."
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.ListView1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.DelBtn)
        Me.SplitContainer1.Panel2.Controls.Add(Me.headBackup)
        Me.SplitContainer1.Size = New System.Drawing.Size(717, 484)
        Me.SplitContainer1.SplitterDistance = 426
        Me.SplitContainer1.TabIndex = 2
        '
        'ListView1
        '
        Me.ListView1.ContextMenuStrip = Me.WorkMenu
        Me.ListView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView1.Location = New System.Drawing.Point(0, 0)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(717, 426)
        Me.ListView1.TabIndex = 3
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'DelBtn
        '
        Me.DelBtn.Location = New System.Drawing.Point(17, 13)
        Me.DelBtn.Name = "DelBtn"
        Me.DelBtn.Size = New System.Drawing.Size(92, 30)
        Me.DelBtn.TabIndex = 9
        Me.DelBtn.Text = "删除选中"
        Me.DelBtn.UseVisualStyleBackColor = True
        '
        'headBackup
        '
        Me.headBackup.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.headBackup.Location = New System.Drawing.Point(607, 13)
        Me.headBackup.Name = "headBackup"
        Me.headBackup.Size = New System.Drawing.Size(91, 30)
        Me.headBackup.TabIndex = 8
        Me.headBackup.Text = "立即备份"
        Me.headBackup.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Backup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(717, 484)
        Me.Controls.Add(Me.SplitContainer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "Backup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "Frm_Backup"
        Me.Text = "数据备份"
        Me.WorkMenu.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents WorkMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents WorkMenuDel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DelBtn As System.Windows.Forms.Button
    Friend WithEvents headBackup As System.Windows.Forms.Button
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents WorkMenuRestore As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents WorkMenuCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SysLoad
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SysLoad))
        Me.ImageList16 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList96 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList12 = New System.Windows.Forms.ImageList(Me.components)
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.MenuWork = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuItemHF = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemMin = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemMax = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItemOnlineUpdate = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItemEnd = New System.Windows.Forms.ToolStripMenuItem()
        Me.HeadMenuHideLock = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuWork.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImageList16
        '
        Me.ImageList16.ImageStream = CType(resources.GetObject("ImageList16.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList16.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList16.Images.SetKeyName(0, "load")
        Me.ImageList16.Images.SetKeyName(1, "load2")
        Me.ImageList16.Images.SetKeyName(2, "folderopen")
        Me.ImageList16.Images.SetKeyName(3, "folderClose")
        Me.ImageList16.Images.SetKeyName(4, "add")
        Me.ImageList16.Images.SetKeyName(5, "Batch")
        Me.ImageList16.Images.SetKeyName(6, "file")
        '
        'ImageList96
        '
        Me.ImageList96.ImageStream = CType(resources.GetObject("ImageList96.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList96.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList96.Images.SetKeyName(0, "book1")
        Me.ImageList96.Images.SetKeyName(1, "book2")
        Me.ImageList96.Images.SetKeyName(2, "txt1")
        Me.ImageList96.Images.SetKeyName(3, "notepad")
        Me.ImageList96.Images.SetKeyName(4, "portfolio")
        '
        'ImageList12
        '
        Me.ImageList12.ImageStream = CType(resources.GetObject("ImageList12.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList12.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList12.Images.SetKeyName(0, "vHidden")
        Me.ImageList12.Images.SetKeyName(1, "vShow")
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.BalloonTipText = "聚富日记账"
        Me.NotifyIcon1.BalloonTipTitle = "聚富日记账"
        Me.NotifyIcon1.ContextMenuStrip = Me.MenuWork
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "聚富日记账"
        Me.NotifyIcon1.Visible = True
        '
        'MenuWork
        '
        Me.MenuWork.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItemHF, Me.MenuItemMin, Me.MenuItemMax, Me.ToolStripMenuItem2, Me.MenuItemOnlineUpdate, Me.ToolStripMenuItem1, Me.HeadMenuHideLock, Me.ToolStripMenuItem3, Me.MenuItemEnd})
        Me.MenuWork.Name = "MenuWork"
        Me.MenuWork.Size = New System.Drawing.Size(153, 176)
        '
        'MenuItemHF
        '
        Me.MenuItemHF.Name = "MenuItemHF"
        Me.MenuItemHF.Size = New System.Drawing.Size(152, 22)
        Me.MenuItemHF.Text = "恢复"
        '
        'MenuItemMin
        '
        Me.MenuItemMin.Name = "MenuItemMin"
        Me.MenuItemMin.Size = New System.Drawing.Size(152, 22)
        Me.MenuItemMin.Text = "最小化"
        '
        'MenuItemMax
        '
        Me.MenuItemMax.Name = "MenuItemMax"
        Me.MenuItemMax.Size = New System.Drawing.Size(152, 22)
        Me.MenuItemMax.Text = "最大化"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(149, 6)
        '
        'MenuItemOnlineUpdate
        '
        Me.MenuItemOnlineUpdate.Name = "MenuItemOnlineUpdate"
        Me.MenuItemOnlineUpdate.Size = New System.Drawing.Size(152, 22)
        Me.MenuItemOnlineUpdate.Text = "升级"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(149, 6)
        '
        'MenuItemEnd
        '
        Me.MenuItemEnd.Name = "MenuItemEnd"
        Me.MenuItemEnd.Size = New System.Drawing.Size(152, 22)
        Me.MenuItemEnd.Text = "退出"
        '
        'HeadMenuHideLock
        '
        Me.HeadMenuHideLock.Image = My.Resources.Resources.icon_lock16
        Me.HeadMenuHideLock.Name = "HeadMenuHideLock"
        Me.HeadMenuHideLock.Size = New System.Drawing.Size(152, 22)
        Me.HeadMenuHideLock.Text = "锁定"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(149, 6)
        '
        'SysLoad
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(207, 92)
        Me.Name = "SysLoad"
        Me.ShowInTaskbar = False
        Me.Text = "SysLoad"
        Me.MenuWork.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents ImageList16 As System.Windows.Forms.ImageList
    Friend WithEvents ImageList96 As System.Windows.Forms.ImageList
    Friend WithEvents ImageList12 As System.Windows.Forms.ImageList
    Friend WithEvents MenuWork As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MenuItemHF As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemMin As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemMax As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItemOnlineUpdate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemEnd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents HeadMenuHideLock As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
End Class

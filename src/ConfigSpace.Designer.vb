<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ConfigSpace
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

    '注意:  以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PictureBoxFrm = New System.Windows.Forms.PictureBox()
        Me.ConfigPageBox = New System.Windows.Forms.PictureBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PanelBtn = New System.Windows.Forms.Panel()
        Me.Cancel = New System.Windows.Forms.Button()
        Me.BtnSave = New System.Windows.Forms.Button()
        CType(Me.PictureBoxFrm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ConfigPageBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.PanelBtn.SuspendLayout()
        Me.SuspendLayout()
        'PictureBoxFrm
        Me.PictureBoxFrm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBoxFrm.Location = New System.Drawing.Point(0, 24)
        Me.PictureBoxFrm.Name = "PictureBoxFrm"
        Me.PictureBoxFrm.Size = New System.Drawing.Size(665, 377)
        Me.PictureBoxFrm.TabIndex = 20
        Me.PictureBoxFrm.TabStop = False
        Me.PictureBoxFrm.Tag = "Frm_AccTypeUpdSpace"
        'ConfigPageBox
        Me.ConfigPageBox.Dock = System.Windows.Forms.DockStyle.Top
        Me.ConfigPageBox.Location = New System.Drawing.Point(0, 0)
        Me.ConfigPageBox.Name = "ConfigPageBox"
        Me.ConfigPageBox.Size = New System.Drawing.Size(665, 24)
        Me.ConfigPageBox.TabIndex = 19
        Me.ConfigPageBox.TabStop = False
        'Panel1
        Me.Panel1.Controls.Add(Me.PanelBtn)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 401)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(665, 72)
        Me.Panel1.TabIndex = 21
        'PanelBtn
        Me.PanelBtn.Controls.Add(Me.Cancel)
        Me.PanelBtn.Controls.Add(Me.BtnSave)
        Me.PanelBtn.Location = New System.Drawing.Point(225, 16)
        Me.PanelBtn.Name = "PanelBtn"
        Me.PanelBtn.Size = New System.Drawing.Size(248, 44)
        Me.PanelBtn.TabIndex = 1
        'Cancel
        Me.Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel.Location = New System.Drawing.Point(141, 7)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.Size = New System.Drawing.Size(87, 30)
        Me.Cancel.TabIndex = 6
        Me.Cancel.Text = "退出(&C)"
        'BtnSave
        Me.BtnSave.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnSave.Location = New System.Drawing.Point(21, 7)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(91, 30)
        Me.BtnSave.TabIndex = 0
        Me.BtnSave.Text = "保存设置"
        Me.BtnSave.UseVisualStyleBackColor = True
        'ConfigSpace
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(665, 473)
        Me.Controls.Add(Me.PictureBoxFrm)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ConfigPageBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ConfigSpace"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "设置"
        CType(Me.PictureBoxFrm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ConfigPageBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.PanelBtn.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents PictureBoxFrm As System.Windows.Forms.PictureBox
    Public WithEvents ConfigPageBox As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents PanelBtn As System.Windows.Forms.Panel
    Friend WithEvents Cancel As System.Windows.Forms.Button
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SysOther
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
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.txtFrmEffect = New System.Windows.Forms.ComboBox()
        Me.LabelFrmEffect = New System.Windows.Forms.Label()
        Me.txtAutoSafeTime = New System.Windows.Forms.NumericUpDown()
        Me.txtAutoSafeTimeUnit = New System.Windows.Forms.Label()
        Me.LabelAutoSafe = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.AutoSafeLock = New System.Windows.Forms.RadioButton()
        Me.AutoSafeExit = New System.Windows.Forms.RadioButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.txtAutoSafeOpen = New System.Windows.Forms.CheckBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.AutoDelDayTxt = New System.Windows.Forms.NumericUpDown()
        Me.AutoDelDayExp = New System.Windows.Forms.Label()
        Me.AutoDelBackupTxt = New System.Windows.Forms.CheckBox()
        Me.BackupSltLink = New System.Windows.Forms.LinkLabel()
        Me.BackupPathTxt = New System.Windows.Forms.TextBox()
        Me.BackupTxt = New System.Windows.Forms.Label()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.Panel5.SuspendLayout()
        CType(Me.txtAutoSafeTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.AutoDelDayTxt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.txtFrmEffect)
        Me.Panel5.Controls.Add(Me.LabelFrmEffect)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(650, 67)
        Me.Panel5.TabIndex = 9
        '
        'txtFrmEffect
        '
        Me.txtFrmEffect.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtFrmEffect.FormattingEnabled = True
        Me.txtFrmEffect.Location = New System.Drawing.Point(131, 30)
        Me.txtFrmEffect.Name = "txtFrmEffect"
        Me.txtFrmEffect.Size = New System.Drawing.Size(134, 20)
        Me.txtFrmEffect.TabIndex = 21
        '
        'LabelFrmEffect
        '
        Me.LabelFrmEffect.Location = New System.Drawing.Point(0, 31)
        Me.LabelFrmEffect.Name = "LabelFrmEffect"
        Me.LabelFrmEffect.Size = New System.Drawing.Size(123, 20)
        Me.LabelFrmEffect.TabIndex = 20
        Me.LabelFrmEffect.Text = "窗体特效："
        Me.LabelFrmEffect.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAutoSafeTime
        '
        Me.txtAutoSafeTime.Location = New System.Drawing.Point(260, 16)
        Me.txtAutoSafeTime.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.txtAutoSafeTime.Name = "txtAutoSafeTime"
        Me.txtAutoSafeTime.Size = New System.Drawing.Size(52, 21)
        Me.txtAutoSafeTime.TabIndex = 26
        Me.txtAutoSafeTime.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'txtAutoSafeTimeUnit
        '
        Me.txtAutoSafeTimeUnit.AutoSize = True
        Me.txtAutoSafeTimeUnit.Location = New System.Drawing.Point(316, 21)
        Me.txtAutoSafeTimeUnit.Name = "txtAutoSafeTimeUnit"
        Me.txtAutoSafeTimeUnit.Size = New System.Drawing.Size(53, 12)
        Me.txtAutoSafeTimeUnit.TabIndex = 25
        Me.txtAutoSafeTimeUnit.Text = "分钟后，"
        Me.txtAutoSafeTimeUnit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelAutoSafe
        '
        Me.LabelAutoSafe.Location = New System.Drawing.Point(-2, 18)
        Me.LabelAutoSafe.Name = "LabelAutoSafe"
        Me.LabelAutoSafe.Size = New System.Drawing.Size(125, 20)
        Me.LabelAutoSafe.TabIndex = 22
        Me.LabelAutoSafe.Text = "自动安全："
        Me.LabelAutoSafe.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.btnExit)
        Me.Panel3.Controls.Add(Me.btnSave)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(0, 341)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(650, 86)
        Me.Panel3.TabIndex = 19
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(249, 24)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(93, 28)
        Me.btnExit.TabIndex = 26
        Me.btnExit.Text = "取 消"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnSave.Location = New System.Drawing.Point(122, 24)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(98, 29)
        Me.btnSave.TabIndex = 25
        Me.btnSave.Text = "保 存"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'AutoSafeLock
        '
        Me.AutoSafeLock.AutoSize = True
        Me.AutoSafeLock.Checked = True
        Me.AutoSafeLock.Location = New System.Drawing.Point(3, 3)
        Me.AutoSafeLock.Name = "AutoSafeLock"
        Me.AutoSafeLock.Size = New System.Drawing.Size(47, 16)
        Me.AutoSafeLock.TabIndex = 27
        Me.AutoSafeLock.TabStop = True
        Me.AutoSafeLock.Text = "锁定"
        Me.AutoSafeLock.UseVisualStyleBackColor = True
        '
        'AutoSafeExit
        '
        Me.AutoSafeExit.AutoSize = True
        Me.AutoSafeExit.Location = New System.Drawing.Point(3, 27)
        Me.AutoSafeExit.Name = "AutoSafeExit"
        Me.AutoSafeExit.Size = New System.Drawing.Size(47, 16)
        Me.AutoSafeExit.TabIndex = 28
        Me.AutoSafeExit.Text = "退出"
        Me.AutoSafeExit.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.txtAutoSafeTime)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.txtAutoSafeTimeUnit)
        Me.Panel1.Controls.Add(Me.LabelAutoSafe)
        Me.Panel1.Controls.Add(Me.txtAutoSafeOpen)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 67)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(650, 114)
        Me.Panel1.TabIndex = 20
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.AutoSafeLock)
        Me.Panel2.Controls.Add(Me.AutoSafeExit)
        Me.Panel2.Location = New System.Drawing.Point(146, 43)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(333, 51)
        Me.Panel2.TabIndex = 30
        '
        'txtAutoSafeOpen
        '
        Me.txtAutoSafeOpen.AutoSize = True
        Me.txtAutoSafeOpen.Location = New System.Drawing.Point(132, 20)
        Me.txtAutoSafeOpen.Name = "txtAutoSafeOpen"
        Me.txtAutoSafeOpen.Size = New System.Drawing.Size(120, 16)
        Me.txtAutoSafeOpen.TabIndex = 31
        Me.txtAutoSafeOpen.Text = "鼠标键盘无动作，"
        Me.txtAutoSafeOpen.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.AutoDelDayTxt)
        Me.Panel4.Controls.Add(Me.AutoDelDayExp)
        Me.Panel4.Controls.Add(Me.AutoDelBackupTxt)
        Me.Panel4.Controls.Add(Me.BackupSltLink)
        Me.Panel4.Controls.Add(Me.BackupPathTxt)
        Me.Panel4.Controls.Add(Me.BackupTxt)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(0, 181)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(650, 95)
        Me.Panel4.TabIndex = 21
        Me.Panel4.Visible = False
        '
        'AutoDelDayTxt
        '
        Me.AutoDelDayTxt.Location = New System.Drawing.Point(222, 56)
        Me.AutoDelDayTxt.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.AutoDelDayTxt.Name = "AutoDelDayTxt"
        Me.AutoDelDayTxt.Size = New System.Drawing.Size(56, 21)
        Me.AutoDelDayTxt.TabIndex = 27
        Me.AutoDelDayTxt.Value = New Decimal(New Integer() {90, 0, 0, 0})
        '
        'AutoDelDayExp
        '
        Me.AutoDelDayExp.AutoSize = True
        Me.AutoDelDayExp.Location = New System.Drawing.Point(295, 61)
        Me.AutoDelDayExp.Name = "AutoDelDayExp"
        Me.AutoDelDayExp.Size = New System.Drawing.Size(89, 12)
        Me.AutoDelDayExp.TabIndex = 5
        Me.AutoDelDayExp.Text = "天以前的备份。"
        '
        'AutoDelBackupTxt
        '
        Me.AutoDelBackupTxt.Location = New System.Drawing.Point(131, 56)
        Me.AutoDelBackupTxt.Name = "AutoDelBackupTxt"
        Me.AutoDelBackupTxt.Size = New System.Drawing.Size(99, 24)
        Me.AutoDelBackupTxt.TabIndex = 3
        Me.AutoDelBackupTxt.Text = "自动删除"
        Me.AutoDelBackupTxt.UseVisualStyleBackColor = True
        '
        'BackupSltLink
        '
        Me.BackupSltLink.Location = New System.Drawing.Point(485, 17)
        Me.BackupSltLink.Name = "BackupSltLink"
        Me.BackupSltLink.Size = New System.Drawing.Size(153, 22)
        Me.BackupSltLink.TabIndex = 2
        Me.BackupSltLink.TabStop = True
        Me.BackupSltLink.Text = "浏览..."
        Me.BackupSltLink.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BackupPathTxt
        '
        Me.BackupPathTxt.Location = New System.Drawing.Point(131, 17)
        Me.BackupPathTxt.Name = "BackupPathTxt"
        Me.BackupPathTxt.ReadOnly = True
        Me.BackupPathTxt.Size = New System.Drawing.Size(348, 21)
        Me.BackupPathTxt.TabIndex = 1
        '
        'BackupTxt
        '
        Me.BackupTxt.Location = New System.Drawing.Point(3, 17)
        Me.BackupTxt.Name = "BackupTxt"
        Me.BackupTxt.Size = New System.Drawing.Size(120, 22)
        Me.BackupTxt.TabIndex = 0
        Me.BackupTxt.Text = "备份目录："
        Me.BackupTxt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SysOther
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(650, 427)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel5)
        Me.Name = "SysOther"
        Me.Text = "其他"
        Me.Panel5.ResumeLayout(False)
        CType(Me.txtAutoSafeTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.AutoDelDayTxt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents txtFrmEffect As System.Windows.Forms.ComboBox
    Friend WithEvents LabelFrmEffect As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents LabelAutoSafe As System.Windows.Forms.Label
    Friend WithEvents txtAutoSafeTime As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtAutoSafeTimeUnit As System.Windows.Forms.Label
    Friend WithEvents AutoSafeLock As System.Windows.Forms.RadioButton
    Friend WithEvents AutoSafeExit As System.Windows.Forms.RadioButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents txtAutoSafeOpen As System.Windows.Forms.CheckBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents AutoDelDayExp As System.Windows.Forms.Label
    Friend WithEvents AutoDelBackupTxt As System.Windows.Forms.CheckBox
    Friend WithEvents BackupSltLink As System.Windows.Forms.LinkLabel
    Friend WithEvents BackupPathTxt As System.Windows.Forms.TextBox
    Friend WithEvents BackupTxt As System.Windows.Forms.Label
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents AutoDelDayTxt As System.Windows.Forms.NumericUpDown
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DelPassConfirm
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
        Me.txtDelUserDataLogin = New System.Windows.Forms.RadioButton()
        Me.txtDelUserDataAll = New System.Windows.Forms.RadioButton()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Password = New System.Windows.Forms.TextBox()
        Me.LabelPwd = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtDelUserDataLogin
        '
        Me.txtDelUserDataLogin.AutoSize = True
        Me.txtDelUserDataLogin.Checked = True
        Me.txtDelUserDataLogin.Location = New System.Drawing.Point(63, 34)
        Me.txtDelUserDataLogin.Name = "txtDelUserDataLogin"
        Me.txtDelUserDataLogin.Size = New System.Drawing.Size(95, 16)
        Me.txtDelUserDataLogin.TabIndex = 2
        Me.txtDelUserDataLogin.TabStop = True
        Me.txtDelUserDataLogin.Text = "删除登录信息"
        Me.txtDelUserDataLogin.UseVisualStyleBackColor = True
        '
        'txtDelUserDataAll
        '
        Me.txtDelUserDataAll.AutoSize = True
        Me.txtDelUserDataAll.Location = New System.Drawing.Point(65, 77)
        Me.txtDelUserDataAll.Name = "txtDelUserDataAll"
        Me.txtDelUserDataAll.Size = New System.Drawing.Size(155, 16)
        Me.txtDelUserDataAll.TabIndex = 3
        Me.txtDelUserDataAll.Text = "删除此账号所有本机信息"
        Me.txtDelUserDataAll.UseVisualStyleBackColor = True
        '
        'BtnSave
        '
        Me.BtnSave.Location = New System.Drawing.Point(82, 29)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(66, 26)
        Me.BtnSave.TabIndex = 5
        Me.BtnSave.Text = "确 定"
        Me.BtnSave.UseVisualStyleBackColor = True
        '
        'BtnExit
        '
        Me.BtnExit.Location = New System.Drawing.Point(162, 29)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(62, 26)
        Me.BtnExit.TabIndex = 0
        Me.BtnExit.Text = "取 消"
        Me.BtnExit.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.txtDelUserDataLogin)
        Me.Panel2.Controls.Add(Me.txtDelUserDataAll)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(332, 108)
        Me.Panel2.TabIndex = 7
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Password)
        Me.Panel1.Controls.Add(Me.LabelPwd)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 108)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(332, 32)
        Me.Panel1.TabIndex = 8
        Me.Panel1.Visible = False
        '
        'Password
        '
        Me.Password.Location = New System.Drawing.Point(158, 0)
        Me.Password.Name = "Password"
        Me.Password.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.Password.Size = New System.Drawing.Size(121, 21)
        Me.Password.TabIndex = 4
        '
        'LabelPwd
        '
        Me.LabelPwd.Location = New System.Drawing.Point(80, 5)
        Me.LabelPwd.Name = "LabelPwd"
        Me.LabelPwd.Size = New System.Drawing.Size(86, 26)
        Me.LabelPwd.TabIndex = 6
        Me.LabelPwd.Text = "此账号密码："
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.BtnExit)
        Me.Panel3.Controls.Add(Me.BtnSave)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 140)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(332, 69)
        Me.Panel3.TabIndex = 9
        '
        'DelPassConfirm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(332, 222)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "DelPassConfirm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "DelPassConfirm"
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtDelUserDataLogin As System.Windows.Forms.RadioButton
    Friend WithEvents txtDelUserDataAll As System.Windows.Forms.RadioButton
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Password As System.Windows.Forms.TextBox
    Friend WithEvents LabelPwd As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Login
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
    Friend WithEvents LogoPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents UsernameLabel As System.Windows.Forms.Label
    Friend WithEvents PasswordLabel As System.Windows.Forms.Label
    Friend WithEvents Password As System.Windows.Forms.TextBox
    Friend WithEvents OK As System.Windows.Forms.Button
    Friend WithEvents Cancel As System.Windows.Forms.Button

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意：以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.UsernameLabel = New System.Windows.Forms.Label()
        Me.PasswordLabel = New System.Windows.Forms.Label()
        Me.Password = New System.Windows.Forms.TextBox()
        Me.OK = New System.Windows.Forms.Button()
        Me.Cancel = New System.Windows.Forms.Button()
        Me.username = New System.Windows.Forms.ComboBox()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuItemDelUser = New System.Windows.Forms.ToolStripMenuItem()
        Me.IsAutoLogin = New System.Windows.Forms.CheckBox()
        Me.reg = New System.Windows.Forms.LinkLabel()
        Me.UserFile = New System.Windows.Forms.TextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.LinkLabDataBase = New System.Windows.Forms.LinkLabel()
        Me.LogoPictureBox = New System.Windows.Forms.PictureBox()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UsernameLabel
        '
        Me.UsernameLabel.BackColor = System.Drawing.Color.Transparent
        Me.UsernameLabel.Location = New System.Drawing.Point(144, 15)
        Me.UsernameLabel.Name = "UsernameLabel"
        Me.UsernameLabel.Size = New System.Drawing.Size(213, 23)
        Me.UsernameLabel.TabIndex = 0
        Me.UsernameLabel.Text = "用户名(&U)"
        Me.UsernameLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PasswordLabel
        '
        Me.PasswordLabel.BackColor = System.Drawing.Color.Transparent
        Me.PasswordLabel.Location = New System.Drawing.Point(144, 72)
        Me.PasswordLabel.Name = "PasswordLabel"
        Me.PasswordLabel.Size = New System.Drawing.Size(213, 23)
        Me.PasswordLabel.TabIndex = 2
        Me.PasswordLabel.Text = "密码(&P)"
        Me.PasswordLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Password
        '
        Me.Password.Location = New System.Drawing.Point(146, 92)
        Me.Password.Name = "Password"
        Me.Password.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.Password.Size = New System.Drawing.Size(213, 21)
        Me.Password.TabIndex = 2
        '
        'OK
        '
        Me.OK.Location = New System.Drawing.Point(145, 162)
        Me.OK.Name = "OK"
        Me.OK.Size = New System.Drawing.Size(70, 25)
        Me.OK.TabIndex = 4
        Me.OK.Text = "登录(&O)"
        '
        'Cancel
        '
        Me.Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel.Location = New System.Drawing.Point(230, 162)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.Size = New System.Drawing.Size(70, 25)
        Me.Cancel.TabIndex = 5
        Me.Cancel.Text = "退出(&C)"
        '
        'username
        '
        Me.username.ContextMenuStrip = Me.ContextMenuStrip1
        Me.username.FormattingEnabled = True
        Me.username.Location = New System.Drawing.Point(146, 36)
        Me.username.Name = "username"
        Me.username.Size = New System.Drawing.Size(211, 20)
        Me.username.TabIndex = 1
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItemDelUser})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(95, 26)
        '
        'MenuItemDelUser
        '
        Me.MenuItemDelUser.Name = "MenuItemDelUser"
        Me.MenuItemDelUser.Size = New System.Drawing.Size(94, 22)
        Me.MenuItemDelUser.Text = "删除"
        '
        'IsAutoLogin
        '
        Me.IsAutoLogin.AutoSize = True
        Me.IsAutoLogin.BackColor = System.Drawing.Color.Transparent
        Me.IsAutoLogin.Location = New System.Drawing.Point(147, 127)
        Me.IsAutoLogin.Name = "IsAutoLogin"
        Me.IsAutoLogin.Size = New System.Drawing.Size(72, 16)
        Me.IsAutoLogin.TabIndex = 3
        Me.IsAutoLogin.Text = "自动登录"
        Me.IsAutoLogin.UseVisualStyleBackColor = False
        '
        'reg
        '
        Me.reg.BackColor = System.Drawing.Color.Transparent
        Me.reg.Location = New System.Drawing.Point(268, 127)
        Me.reg.Name = "reg"
        Me.reg.Size = New System.Drawing.Size(91, 16)
        Me.reg.TabIndex = 8
        Me.reg.TabStop = True
        Me.reg.Text = "免费注册"
        Me.reg.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'UserFile
        '
        Me.UserFile.Location = New System.Drawing.Point(249, 62)
        Me.UserFile.Name = "UserFile"
        Me.UserFile.Size = New System.Drawing.Size(108, 21)
        Me.UserFile.TabIndex = 11
        Me.UserFile.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox1.Image = My.Resources.Resources.close1
        Me.PictureBox1.Location = New System.Drawing.Point(361, 38)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 12
        Me.PictureBox1.TabStop = False
        '
        'LinkLabDataBase
        '
        Me.LinkLabDataBase.ActiveLinkColor = System.Drawing.Color.Red
        Me.LinkLabDataBase.AutoSize = True
        Me.LinkLabDataBase.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabDataBase.DisabledLinkColor = System.Drawing.Color.Black
        Me.LinkLabDataBase.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LinkLabDataBase.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LinkLabDataBase.Image = My.Resources.Resources.PHPPageEncoding
        Me.LinkLabDataBase.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LinkLabDataBase.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkLabDataBase.LinkColor = System.Drawing.SystemColors.ControlText
        Me.LinkLabDataBase.Location = New System.Drawing.Point(313, 169)
        Me.LinkLabDataBase.Name = "LinkLabDataBase"
        Me.LinkLabDataBase.Padding = New System.Windows.Forms.Padding(12, 0, 0, 0)
        Me.LinkLabDataBase.Size = New System.Drawing.Size(53, 12)
        Me.LinkLabDataBase.TabIndex = 9
        Me.LinkLabDataBase.TabStop = True
        Me.LinkLabDataBase.Text = "数据库"
        Me.LinkLabDataBase.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LogoPictureBox
        '
        Me.LogoPictureBox.BackColor = System.Drawing.Color.Transparent
        Me.LogoPictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LogoPictureBox.Location = New System.Drawing.Point(0, 0)
        Me.LogoPictureBox.Name = "LogoPictureBox"
        Me.LogoPictureBox.Size = New System.Drawing.Size(128, 198)
        Me.LogoPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.LogoPictureBox.TabIndex = 0
        Me.LogoPictureBox.TabStop = False
        '
        'Login
        '
        Me.AcceptButton = Me.OK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = My.Resources.Resources.loginbg
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.CancelButton = Me.Cancel
        Me.ClientSize = New System.Drawing.Size(403, 239)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.LinkLabDataBase)
        Me.Controls.Add(Me.reg)
        Me.Controls.Add(Me.UserFile)
        Me.Controls.Add(Me.IsAutoLogin)
        Me.Controls.Add(Me.username)
        Me.Controls.Add(Me.Cancel)
        Me.Controls.Add(Me.OK)
        Me.Controls.Add(Me.Password)
        Me.Controls.Add(Me.PasswordLabel)
        Me.Controls.Add(Me.UsernameLabel)
        Me.Controls.Add(Me.LogoPictureBox)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Login"
        Me.Opacity = 0.99R
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Login"
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents username As System.Windows.Forms.ComboBox
    Friend WithEvents IsAutoLogin As System.Windows.Forms.CheckBox
    Friend WithEvents reg As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabDataBase As System.Windows.Forms.LinkLabel
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MenuItemDelUser As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UserFile As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox

End Class

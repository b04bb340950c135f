<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class myDataBase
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
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.TestConn = New System.Windows.Forms.LinkLabel
        Me.PassWord = New System.Windows.Forms.TextBox
        Me.UserName = New System.Windows.Forms.TextBox
        Me.Database = New System.Windows.Forms.TextBox
        Me.ServerPort = New System.Windows.Forms.TextBox
        Me.LabelPort = New System.Windows.Forms.Label
        Me.ServerHost = New System.Windows.Forms.TextBox
        Me.LabelDBPwd = New System.Windows.Forms.Label
        Me.LabelDBUser = New System.Windows.Forms.Label
        Me.LabelDBName = New System.Windows.Forms.Label
        Me.LabelSv = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.RadioBtnSqlLocal = New System.Windows.Forms.RadioButton
        Me.RadioBtnSqlServer = New System.Windows.Forms.RadioButton
        Me.LabelServer = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.btnExit = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TestConn)
        Me.Panel1.Controls.Add(Me.PassWord)
        Me.Panel1.Controls.Add(Me.UserName)
        Me.Panel1.Controls.Add(Me.Database)
        Me.Panel1.Controls.Add(Me.ServerPort)
        Me.Panel1.Controls.Add(Me.LabelPort)
        Me.Panel1.Controls.Add(Me.ServerHost)
        Me.Panel1.Controls.Add(Me.LabelDBPwd)
        Me.Panel1.Controls.Add(Me.LabelDBUser)
        Me.Panel1.Controls.Add(Me.LabelDBName)
        Me.Panel1.Controls.Add(Me.LabelSv)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 58)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(568, 218)
        Me.Panel1.TabIndex = 12
        '
        'TestConn
        '
        Me.TestConn.AutoSize = True
        Me.TestConn.Location = New System.Drawing.Point(399, 176)
        Me.TestConn.Name = "TestConn"
        Me.TestConn.Size = New System.Drawing.Size(53, 12)
        Me.TestConn.TabIndex = 23
        Me.TestConn.TabStop = True
        Me.TestConn.Text = "联接测试"
        '
        'PassWord
        '
        Me.PassWord.Location = New System.Drawing.Point(145, 171)
        Me.PassWord.Name = "PassWord"
        Me.PassWord.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.PassWord.Size = New System.Drawing.Size(239, 21)
        Me.PassWord.TabIndex = 22
        '
        'UserName
        '
        Me.UserName.Location = New System.Drawing.Point(145, 132)
        Me.UserName.Name = "UserName"
        Me.UserName.Size = New System.Drawing.Size(239, 21)
        Me.UserName.TabIndex = 21
        '
        'Database
        '
        Me.Database.Location = New System.Drawing.Point(145, 95)
        Me.Database.Name = "Database"
        Me.Database.Size = New System.Drawing.Size(239, 21)
        Me.Database.TabIndex = 20
        '
        'ServerPort
        '
        Me.ServerPort.Location = New System.Drawing.Point(145, 57)
        Me.ServerPort.Name = "ServerPort"
        Me.ServerPort.Size = New System.Drawing.Size(239, 21)
        Me.ServerPort.TabIndex = 19
        '
        'LabelPort
        '
        Me.LabelPort.Location = New System.Drawing.Point(39, 59)
        Me.LabelPort.Name = "LabelPort"
        Me.LabelPort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelPort.Size = New System.Drawing.Size(100, 20)
        Me.LabelPort.TabIndex = 18
        Me.LabelPort.Text = "端口："
        Me.LabelPort.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ServerHost
        '
        Me.ServerHost.Location = New System.Drawing.Point(145, 18)
        Me.ServerHost.Name = "ServerHost"
        Me.ServerHost.Size = New System.Drawing.Size(239, 21)
        Me.ServerHost.TabIndex = 17
        '
        'LabelDBPwd
        '
        Me.LabelDBPwd.Location = New System.Drawing.Point(39, 172)
        Me.LabelDBPwd.Name = "LabelDBPwd"
        Me.LabelDBPwd.Size = New System.Drawing.Size(100, 20)
        Me.LabelDBPwd.TabIndex = 15
        Me.LabelDBPwd.Text = "密　码："
        Me.LabelDBPwd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelDBUser
        '
        Me.LabelDBUser.Location = New System.Drawing.Point(39, 133)
        Me.LabelDBUser.Name = "LabelDBUser"
        Me.LabelDBUser.Size = New System.Drawing.Size(100, 20)
        Me.LabelDBUser.TabIndex = 14
        Me.LabelDBUser.Text = "用户名："
        Me.LabelDBUser.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelDBName
        '
        Me.LabelDBName.Location = New System.Drawing.Point(39, 96)
        Me.LabelDBName.Name = "LabelDBName"
        Me.LabelDBName.Size = New System.Drawing.Size(100, 20)
        Me.LabelDBName.TabIndex = 13
        Me.LabelDBName.Text = "数据库："
        Me.LabelDBName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelSv
        '
        Me.LabelSv.Location = New System.Drawing.Point(39, 19)
        Me.LabelSv.Name = "LabelSv"
        Me.LabelSv.Size = New System.Drawing.Size(100, 20)
        Me.LabelSv.TabIndex = 12
        Me.LabelSv.Text = "服务器："
        Me.LabelSv.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.RadioBtnSqlLocal)
        Me.Panel2.Controls.Add(Me.RadioBtnSqlServer)
        Me.Panel2.Controls.Add(Me.LabelServer)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(568, 58)
        Me.Panel2.TabIndex = 17
        '
        'RadioBtnSqlLocal
        '
        Me.RadioBtnSqlLocal.AutoSize = True
        Me.RadioBtnSqlLocal.Location = New System.Drawing.Point(274, 33)
        Me.RadioBtnSqlLocal.Name = "RadioBtnSqlLocal"
        Me.RadioBtnSqlLocal.Size = New System.Drawing.Size(83, 16)
        Me.RadioBtnSqlLocal.TabIndex = 2
        Me.RadioBtnSqlLocal.TabStop = True
        Me.RadioBtnSqlLocal.Text = "单机数据库"
        Me.RadioBtnSqlLocal.UseVisualStyleBackColor = True
        '
        'RadioBtnSqlServer
        '
        Me.RadioBtnSqlServer.AutoSize = True
        Me.RadioBtnSqlServer.Location = New System.Drawing.Point(145, 33)
        Me.RadioBtnSqlServer.Name = "RadioBtnSqlServer"
        Me.RadioBtnSqlServer.Size = New System.Drawing.Size(83, 16)
        Me.RadioBtnSqlServer.TabIndex = 1
        Me.RadioBtnSqlServer.TabStop = True
        Me.RadioBtnSqlServer.Text = "远程数据库"
        Me.RadioBtnSqlServer.UseVisualStyleBackColor = True
        '
        'LabelServer
        '
        Me.LabelServer.Location = New System.Drawing.Point(39, 32)
        Me.LabelServer.Name = "LabelServer"
        Me.LabelServer.Size = New System.Drawing.Size(100, 20)
        Me.LabelServer.TabIndex = 13
        Me.LabelServer.Text = "服务器："
        Me.LabelServer.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.btnExit)
        Me.Panel3.Controls.Add(Me.btnSave)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 276)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(568, 100)
        Me.Panel3.TabIndex = 18
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(272, 22)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(93, 28)
        Me.btnExit.TabIndex = 26
        Me.btnExit.Text = "取 消"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnSave.Location = New System.Drawing.Point(145, 22)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(98, 29)
        Me.btnSave.TabIndex = 25
        Me.btnSave.Text = "保 存"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'myDataBase
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(568, 403)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "myDataBase"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "数据库设置"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TestConn As System.Windows.Forms.LinkLabel
    Friend WithEvents PassWord As System.Windows.Forms.TextBox
    Friend WithEvents UserName As System.Windows.Forms.TextBox
    Friend WithEvents Database As System.Windows.Forms.TextBox
    Friend WithEvents ServerPort As System.Windows.Forms.TextBox
    Friend WithEvents LabelPort As System.Windows.Forms.Label
    Friend WithEvents ServerHost As System.Windows.Forms.TextBox
    Friend WithEvents LabelDBPwd As System.Windows.Forms.Label
    Friend WithEvents LabelDBUser As System.Windows.Forms.Label
    Friend WithEvents LabelDBName As System.Windows.Forms.Label
    Friend WithEvents LabelSv As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents RadioBtnSqlLocal As System.Windows.Forms.RadioButton
    Friend WithEvents RadioBtnSqlServer As System.Windows.Forms.RadioButton
    Friend WithEvents LabelServer As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
End Class

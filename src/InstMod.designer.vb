<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InstMod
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
        Me.eMsg = New System.Windows.Forms.Label()
        Me.LinkDown = New System.Windows.Forms.LinkLabel()
        Me.LinkCmd = New System.Windows.Forms.LinkLabel()
        Me.LinkBat = New System.Windows.Forms.LinkLabel()
        Me.LinkReg = New System.Windows.Forms.LinkLabel()
        Me.eRemind = New System.Windows.Forms.Label()
        Me.LinkLabel5 = New System.Windows.Forms.LinkLabel()
        Me.SuspendLayout()
        '
        'eMsg
        '
        Me.eMsg.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.eMsg.Location = New System.Drawing.Point(12, -3)
        Me.eMsg.Name = "eMsg"
        Me.eMsg.Size = New System.Drawing.Size(562, 56)
        Me.eMsg.TabIndex = 0
        Me.eMsg.Text = "当看到此画面时，说明未安装/注册加密组件；您可以选择下面任意一种方式开启模块："
        Me.eMsg.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkDown
        '
        Me.LinkDown.LinkColor = System.Drawing.Color.Blue
        Me.LinkDown.Location = New System.Drawing.Point(12, 187)
        Me.LinkDown.Name = "LinkDown"
        Me.LinkDown.Size = New System.Drawing.Size(562, 36)
        Me.LinkDown.TabIndex = 1
        Me.LinkDown.TabStop = True
        Me.LinkDown.Text = "2、点此下载安装包进行安装。"
        '
        'LinkCmd
        '
        Me.LinkCmd.LinkColor = System.Drawing.Color.Blue
        Me.LinkCmd.Location = New System.Drawing.Point(12, 223)
        Me.LinkCmd.Name = "LinkCmd"
        Me.LinkCmd.Size = New System.Drawing.Size(562, 35)
        Me.LinkCmd.TabIndex = 2
        Me.LinkCmd.TabStop = True
        Me.LinkCmd.Text = "3、在命令行运行【regsvr32 安装目录\Plugin\Com.Rijndael\GatherWealthAESRijndael.dll】注册。"
        '
        'LinkBat
        '
        Me.LinkBat.LinkColor = System.Drawing.Color.Blue
        Me.LinkBat.Location = New System.Drawing.Point(12, 258)
        Me.LinkBat.Name = "LinkBat"
        Me.LinkBat.Size = New System.Drawing.Size(562, 37)
        Me.LinkBat.TabIndex = 3
        Me.LinkBat.TabStop = True
        Me.LinkBat.Text = "4、运行 安装目录下的 【注册.bat】文件 。(如果是Win7以上系统，请使用管理员身份运行。)"
        '
        'LinkReg
        '
        Me.LinkReg.Location = New System.Drawing.Point(13, 152)
        Me.LinkReg.Name = "LinkReg"
        Me.LinkReg.Size = New System.Drawing.Size(561, 35)
        Me.LinkReg.TabIndex = 0
        Me.LinkReg.TabStop = True
        Me.LinkReg.Text = "1、【点此注册】。"
        '
        'eRemind
        '
        Me.eRemind.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.eRemind.Location = New System.Drawing.Point(12, 53)
        Me.eRemind.Name = "eRemind"
        Me.eRemind.Size = New System.Drawing.Size(562, 89)
        Me.eRemind.TabIndex = 6
        Me.eRemind.Text = "注意：" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "1、是任选其中的一种方法；" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2、如果有杀毒软件提示需要修改" & _
    "注册表，请同意。（注册就是将组件的地址写入注册表，让系统能够找到并调用它。）"
        '
        'LinkLabel5
        '
        Me.LinkLabel5.AutoSize = True
        Me.LinkLabel5.Location = New System.Drawing.Point(20, -18)
        Me.LinkLabel5.Name = "LinkLabel5"
        Me.LinkLabel5.Size = New System.Drawing.Size(65, 12)
        Me.LinkLabel5.TabIndex = 0
        Me.LinkLabel5.TabStop = True
        Me.LinkLabel5.Text = "LinkLabel5"
        '
        'InstMod
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(586, 304)
        Me.Controls.Add(Me.LinkLabel5)
        Me.Controls.Add(Me.LinkBat)
        Me.Controls.Add(Me.LinkCmd)
        Me.Controls.Add(Me.LinkDown)
        Me.Controls.Add(Me.LinkReg)
        Me.Controls.Add(Me.eRemind)
        Me.Controls.Add(Me.eMsg)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "InstMod"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "InstMod"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents eMsg As System.Windows.Forms.Label
    Friend WithEvents LinkDown As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkCmd As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkBat As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkReg As System.Windows.Forms.LinkLabel
    Friend WithEvents eRemind As System.Windows.Forms.Label
    Friend WithEvents LinkLabel5 As System.Windows.Forms.LinkLabel
End Class

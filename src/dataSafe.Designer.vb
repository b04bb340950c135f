<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dataSafe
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
        Me.btnExit = New System.Windows.Forms.Button()
        Me.GroupBoxOldPwd = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtPwdOld = New System.Windows.Forms.TextBox()
        Me.LabelPwdOld = New System.Windows.Forms.Label()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.LabelRemind = New System.Windows.Forms.Label()
        Me.LinkLabelRemind = New System.Windows.Forms.LinkLabel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtsseOpen = New System.Windows.Forms.CheckBox()
        Me.Labelsse = New System.Windows.Forms.Label()
        Me.GroupBoxNewPwd = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtPwd2 = New System.Windows.Forms.TextBox()
        Me.LabelPwd2 = New System.Windows.Forms.Label()
        Me.txtPwd = New System.Windows.Forms.TextBox()
        Me.LabelPwd = New System.Windows.Forms.Label()
        Me.GroupBoxOldPwd.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBoxNewPwd.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(296, 298)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(93, 28)
        Me.btnExit.TabIndex = 6
        Me.btnExit.Text = "取 消"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'GroupBoxOldPwd
        '
        Me.GroupBoxOldPwd.Controls.Add(Me.Label7)
        Me.GroupBoxOldPwd.Controls.Add(Me.txtPwdOld)
        Me.GroupBoxOldPwd.Controls.Add(Me.LabelPwdOld)
        Me.GroupBoxOldPwd.Location = New System.Drawing.Point(76, 86)
        Me.GroupBoxOldPwd.Name = "GroupBoxOldPwd"
        Me.GroupBoxOldPwd.Size = New System.Drawing.Size(404, 72)
        Me.GroupBoxOldPwd.TabIndex = 8
        Me.GroupBoxOldPwd.TabStop = False
        Me.GroupBoxOldPwd.Text = "原数据密钥："
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Red
        Me.Label7.Location = New System.Drawing.Point(351, 33)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(11, 12)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "*"
        '
        'txtPwdOld
        '
        Me.txtPwdOld.Location = New System.Drawing.Point(99, 29)
        Me.txtPwdOld.Name = "txtPwdOld"
        Me.txtPwdOld.Size = New System.Drawing.Size(244, 21)
        Me.txtPwdOld.TabIndex = 2
        Me.txtPwdOld.UseSystemPasswordChar = True
        '
        'LabelPwdOld
        '
        Me.LabelPwdOld.Location = New System.Drawing.Point(4, 29)
        Me.LabelPwdOld.Name = "LabelPwdOld"
        Me.LabelPwdOld.Size = New System.Drawing.Size(92, 21)
        Me.LabelPwdOld.TabIndex = 2
        Me.LabelPwdOld.Text = "原密钥："
        Me.LabelPwdOld.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnSave
        '
        Me.btnSave.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnSave.Location = New System.Drawing.Point(169, 298)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(98, 29)
        Me.btnSave.TabIndex = 5
        Me.btnSave.Text = "保 存"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'LabelRemind
        '
        Me.LabelRemind.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelRemind.Location = New System.Drawing.Point(68, 382)
        Me.LabelRemind.Name = "LabelRemind"
        Me.LabelRemind.Size = New System.Drawing.Size(473, 155)
        Me.LabelRemind.TabIndex = 10
        Me.LabelRemind.Text = "1、开启强加密后，数据加密字段的数据将经过加密后存储在数据库中；" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2、登录时需进行数据密钥验证；" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3、若忘记此密码，没有人能够" & _
            "找回开启加密时经过加密的那些数据；" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "4、未加密时保存的数据不受影响；" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "5、常规修改密码不会有影响。"
        '
        'LinkLabelRemind
        '
        Me.LinkLabelRemind.AutoSize = True
        Me.LinkLabelRemind.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LinkLabelRemind.Location = New System.Drawing.Point(68, 350)
        Me.LinkLabelRemind.Name = "LinkLabelRemind"
        Me.LinkLabelRemind.Size = New System.Drawing.Size(57, 12)
        Me.LinkLabelRemind.TabIndex = 7
        Me.LinkLabelRemind.TabStop = True
        Me.LinkLabelRemind.Text = "请注意："
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtsseOpen)
        Me.GroupBox1.Controls.Add(Me.Labelsse)
        Me.GroupBox1.Location = New System.Drawing.Point(76, 19)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(404, 61)
        Me.GroupBox1.TabIndex = 13
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "强加密开关"
        '
        'txtsseOpen
        '
        Me.txtsseOpen.AutoSize = True
        Me.txtsseOpen.Location = New System.Drawing.Point(99, 27)
        Me.txtsseOpen.Name = "txtsseOpen"
        Me.txtsseOpen.Size = New System.Drawing.Size(48, 16)
        Me.txtsseOpen.TabIndex = 1
        Me.txtsseOpen.Text = "开启"
        Me.txtsseOpen.UseVisualStyleBackColor = True
        '
        'Labelsse
        '
        Me.Labelsse.Location = New System.Drawing.Point(4, 25)
        Me.Labelsse.Name = "Labelsse"
        Me.Labelsse.Size = New System.Drawing.Size(92, 21)
        Me.Labelsse.TabIndex = 13
        Me.Labelsse.Text = "数据强加密："
        Me.Labelsse.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBoxNewPwd
        '
        Me.GroupBoxNewPwd.Controls.Add(Me.Label3)
        Me.GroupBoxNewPwd.Controls.Add(Me.Label4)
        Me.GroupBoxNewPwd.Controls.Add(Me.txtPwd2)
        Me.GroupBoxNewPwd.Controls.Add(Me.LabelPwd2)
        Me.GroupBoxNewPwd.Controls.Add(Me.txtPwd)
        Me.GroupBoxNewPwd.Controls.Add(Me.LabelPwd)
        Me.GroupBoxNewPwd.Location = New System.Drawing.Point(76, 164)
        Me.GroupBoxNewPwd.Name = "GroupBoxNewPwd"
        Me.GroupBoxNewPwd.Size = New System.Drawing.Size(404, 104)
        Me.GroupBoxNewPwd.TabIndex = 14
        Me.GroupBoxNewPwd.TabStop = False
        Me.GroupBoxNewPwd.Text = "新数据密钥："
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Location = New System.Drawing.Point(351, 65)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(11, 12)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "*"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Red
        Me.Label4.Location = New System.Drawing.Point(351, 33)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(11, 12)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "*"
        '
        'txtPwd2
        '
        Me.txtPwd2.Location = New System.Drawing.Point(99, 61)
        Me.txtPwd2.Name = "txtPwd2"
        Me.txtPwd2.Size = New System.Drawing.Size(244, 21)
        Me.txtPwd2.TabIndex = 4
        Me.txtPwd2.UseSystemPasswordChar = True
        '
        'LabelPwd2
        '
        Me.LabelPwd2.Location = New System.Drawing.Point(6, 61)
        Me.LabelPwd2.Name = "LabelPwd2"
        Me.LabelPwd2.Size = New System.Drawing.Size(90, 21)
        Me.LabelPwd2.TabIndex = 4
        Me.LabelPwd2.Text = "确认密钥："
        Me.LabelPwd2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPwd
        '
        Me.txtPwd.Location = New System.Drawing.Point(99, 29)
        Me.txtPwd.Name = "txtPwd"
        Me.txtPwd.Size = New System.Drawing.Size(244, 21)
        Me.txtPwd.TabIndex = 3
        Me.txtPwd.UseSystemPasswordChar = True
        '
        'LabelPwd
        '
        Me.LabelPwd.Location = New System.Drawing.Point(4, 29)
        Me.LabelPwd.Name = "LabelPwd"
        Me.LabelPwd.Size = New System.Drawing.Size(92, 21)
        Me.LabelPwd.TabIndex = 2
        Me.LabelPwd.Text = "新密钥："
        Me.LabelPwd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dataSafe
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(553, 532)
        Me.Controls.Add(Me.GroupBoxNewPwd)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.LinkLabelRemind)
        Me.Controls.Add(Me.LabelRemind)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.GroupBoxOldPwd)
        Me.Controls.Add(Me.btnSave)
        Me.Name = "dataSafe"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "数据强加密"
        Me.GroupBoxOldPwd.ResumeLayout(False)
        Me.GroupBoxOldPwd.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBoxNewPwd.ResumeLayout(False)
        Me.GroupBoxNewPwd.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents GroupBoxOldPwd As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtPwdOld As System.Windows.Forms.TextBox
    Friend WithEvents LabelPwdOld As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents LabelRemind As System.Windows.Forms.Label
    Friend WithEvents LinkLabelRemind As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtsseOpen As System.Windows.Forms.CheckBox
    Friend WithEvents Labelsse As System.Windows.Forms.Label
    Friend WithEvents GroupBoxNewPwd As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtPwd2 As System.Windows.Forms.TextBox
    Friend WithEvents LabelPwd2 As System.Windows.Forms.Label
    Friend WithEvents txtPwd As System.Windows.Forms.TextBox
    Friend WithEvents LabelPwd As System.Windows.Forms.Label
End Class

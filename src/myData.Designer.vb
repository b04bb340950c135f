<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class myData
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
        Me.txtUserFaceOld = New System.Windows.Forms.TextBox()
        Me.LabelFaceBrowse = New System.Windows.Forms.LinkLabel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtPassID = New System.Windows.Forms.TextBox()
        Me.LabelPassID = New System.Windows.Forms.Label()
        Me.txtBirthday = New System.Windows.Forms.DateTimePicker()
        Me.txtSexunknow = New System.Windows.Forms.RadioButton()
        Me.txtSexG = New System.Windows.Forms.RadioButton()
        Me.txtSexB = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LabelBirthday = New System.Windows.Forms.Label()
        Me.LabelSex = New System.Windows.Forms.Label()
        Me.txtPetName = New System.Windows.Forms.TextBox()
        Me.LabelPetName = New System.Windows.Forms.Label()
        Me.LabelFace = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusAddTime = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusUpdTime = New System.Windows.Forms.ToolStripStatusLabel()
        Me.txtUserFace = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtSignature = New System.Windows.Forms.TextBox()
        Me.LabelSignature = New System.Windows.Forms.Label()
        Me.txtAddress = New System.Windows.Forms.TextBox()
        Me.LabelAddress = New System.Windows.Forms.Label()
        Me.txtUserWangWang = New System.Windows.Forms.TextBox()
        Me.LabelWangWang = New System.Windows.Forms.Label()
        Me.txtUserQQ = New System.Windows.Forms.TextBox()
        Me.LabelQQ = New System.Windows.Forms.Label()
        Me.txtIDCardName = New System.Windows.Forms.TextBox()
        Me.LabelIDCardName = New System.Windows.Forms.Label()
        Me.txtUserMail = New System.Windows.Forms.TextBox()
        Me.LabelMail = New System.Windows.Forms.Label()
        Me.txtUserMobile = New System.Windows.Forms.TextBox()
        Me.LabelMobile = New System.Windows.Forms.Label()
        Me.txtUserTel = New System.Windows.Forms.TextBox()
        Me.LabelTel = New System.Windows.Forms.Label()
        Me.txtUserFax = New System.Windows.Forms.TextBox()
        Me.LabelFax = New System.Windows.Forms.Label()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtUserFaceOld
        '
        Me.txtUserFaceOld.Location = New System.Drawing.Point(303, 33)
        Me.txtUserFaceOld.Name = "txtUserFaceOld"
        Me.txtUserFaceOld.Size = New System.Drawing.Size(40, 21)
        Me.txtUserFaceOld.TabIndex = 24
        Me.txtUserFaceOld.Visible = False
        '
        'LabelFaceBrowse
        '
        Me.LabelFaceBrowse.AutoSize = True
        Me.LabelFaceBrowse.Location = New System.Drawing.Point(352, 24)
        Me.LabelFaceBrowse.Name = "LabelFaceBrowse"
        Me.LabelFaceBrowse.Size = New System.Drawing.Size(41, 12)
        Me.LabelFaceBrowse.TabIndex = 18
        Me.LabelFaceBrowse.TabStop = True
        Me.LabelFaceBrowse.Text = "浏览>>"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtPassID)
        Me.GroupBox1.Controls.Add(Me.LabelPassID)
        Me.GroupBox1.Controls.Add(Me.txtBirthday)
        Me.GroupBox1.Controls.Add(Me.txtSexunknow)
        Me.GroupBox1.Controls.Add(Me.txtSexG)
        Me.GroupBox1.Controls.Add(Me.txtSexB)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.LabelBirthday)
        Me.GroupBox1.Controls.Add(Me.LabelSex)
        Me.GroupBox1.Controls.Add(Me.txtPetName)
        Me.GroupBox1.Controls.Add(Me.LabelPetName)
        Me.GroupBox1.Location = New System.Drawing.Point(46, 20)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(404, 146)
        Me.GroupBox1.TabIndex = 23
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "用户帐户："
        '
        'txtPassID
        '
        Me.txtPassID.Location = New System.Drawing.Point(99, 22)
        Me.txtPassID.Name = "txtPassID"
        Me.txtPassID.ReadOnly = True
        Me.txtPassID.Size = New System.Drawing.Size(244, 21)
        Me.txtPassID.TabIndex = 0
        '
        'LabelPassID
        '
        Me.LabelPassID.Location = New System.Drawing.Point(2, 24)
        Me.LabelPassID.Name = "LabelPassID"
        Me.LabelPassID.Size = New System.Drawing.Size(94, 17)
        Me.LabelPassID.TabIndex = 29
        Me.LabelPassID.Text = "PassID："
        Me.LabelPassID.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtBirthday
        '
        Me.txtBirthday.Location = New System.Drawing.Point(99, 111)
        Me.txtBirthday.Name = "txtBirthday"
        Me.txtBirthday.Size = New System.Drawing.Size(169, 21)
        Me.txtBirthday.TabIndex = 5
        Me.txtBirthday.Value = New Date(1753, 1, 1, 0, 0, 0, 0)
        '
        'txtSexunknow
        '
        Me.txtSexunknow.AutoSize = True
        Me.txtSexunknow.Location = New System.Drawing.Point(242, 85)
        Me.txtSexunknow.Name = "txtSexunknow"
        Me.txtSexunknow.Size = New System.Drawing.Size(47, 16)
        Me.txtSexunknow.TabIndex = 4
        Me.txtSexunknow.TabStop = True
        Me.txtSexunknow.Text = "未知"
        Me.txtSexunknow.UseVisualStyleBackColor = True
        '
        'txtSexG
        '
        Me.txtSexG.AutoSize = True
        Me.txtSexG.Location = New System.Drawing.Point(171, 85)
        Me.txtSexG.Name = "txtSexG"
        Me.txtSexG.Size = New System.Drawing.Size(35, 16)
        Me.txtSexG.TabIndex = 3
        Me.txtSexG.TabStop = True
        Me.txtSexG.Text = "女"
        Me.txtSexG.UseVisualStyleBackColor = True
        '
        'txtSexB
        '
        Me.txtSexB.AutoSize = True
        Me.txtSexB.Location = New System.Drawing.Point(99, 85)
        Me.txtSexB.Name = "txtSexB"
        Me.txtSexB.Size = New System.Drawing.Size(35, 16)
        Me.txtSexB.TabIndex = 2
        Me.txtSexB.TabStop = True
        Me.txtSexB.Text = "男"
        Me.txtSexB.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Red
        Me.Label4.Location = New System.Drawing.Point(350, 57)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(11, 12)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "*"
        '
        'LabelBirthday
        '
        Me.LabelBirthday.Location = New System.Drawing.Point(4, 114)
        Me.LabelBirthday.Name = "LabelBirthday"
        Me.LabelBirthday.Size = New System.Drawing.Size(92, 18)
        Me.LabelBirthday.TabIndex = 6
        Me.LabelBirthday.Text = "生　日："
        Me.LabelBirthday.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelSex
        '
        Me.LabelSex.Location = New System.Drawing.Point(2, 85)
        Me.LabelSex.Name = "LabelSex"
        Me.LabelSex.Size = New System.Drawing.Size(93, 18)
        Me.LabelSex.TabIndex = 4
        Me.LabelSex.Text = "性　别："
        Me.LabelSex.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPetName
        '
        Me.txtPetName.Location = New System.Drawing.Point(99, 52)
        Me.txtPetName.Name = "txtPetName"
        Me.txtPetName.Size = New System.Drawing.Size(244, 21)
        Me.txtPetName.TabIndex = 1
        '
        'LabelPetName
        '
        Me.LabelPetName.Location = New System.Drawing.Point(2, 54)
        Me.LabelPetName.Name = "LabelPetName"
        Me.LabelPetName.Size = New System.Drawing.Size(94, 17)
        Me.LabelPetName.TabIndex = 2
        Me.LabelPetName.Text = "昵　称："
        Me.LabelPetName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelFace
        '
        Me.LabelFace.Location = New System.Drawing.Point(8, 21)
        Me.LabelFace.Name = "LabelFace"
        Me.LabelFace.Size = New System.Drawing.Size(92, 18)
        Me.LabelFace.TabIndex = 23
        Me.LabelFace.Text = "用户头像："
        Me.LabelFace.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusAddTime, Me.ToolStripStatusUpdTime})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 687)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(634, 22)
        Me.StatusStrip1.TabIndex = 28
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusAddTime
        '
        Me.ToolStripStatusAddTime.Name = "ToolStripStatusAddTime"
        Me.ToolStripStatusAddTime.Size = New System.Drawing.Size(53, 17)
        Me.ToolStripStatusAddTime.Text = "新增时间"
        '
        'ToolStripStatusUpdTime
        '
        Me.ToolStripStatusUpdTime.Name = "ToolStripStatusUpdTime"
        Me.ToolStripStatusUpdTime.Size = New System.Drawing.Size(566, 17)
        Me.ToolStripStatusUpdTime.Spring = True
        Me.ToolStripStatusUpdTime.Text = "更新时间"
        Me.ToolStripStatusUpdTime.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtUserFace
        '
        Me.txtUserFace.Location = New System.Drawing.Point(104, 20)
        Me.txtUserFace.Name = "txtUserFace"
        Me.txtUserFace.ReadOnly = True
        Me.txtUserFace.Size = New System.Drawing.Size(239, 21)
        Me.txtUserFace.TabIndex = 17
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtUserFaceOld)
        Me.GroupBox3.Controls.Add(Me.LabelFace)
        Me.GroupBox3.Controls.Add(Me.LabelFaceBrowse)
        Me.GroupBox3.Controls.Add(Me.txtUserFace)
        Me.GroupBox3.Location = New System.Drawing.Point(46, 560)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(404, 60)
        Me.GroupBox3.TabIndex = 25
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "扩展信息："
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(276, 658)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(93, 28)
        Me.btnExit.TabIndex = 27
        Me.btnExit.Text = "取 消"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtSignature)
        Me.GroupBox2.Controls.Add(Me.LabelSignature)
        Me.GroupBox2.Controls.Add(Me.txtAddress)
        Me.GroupBox2.Controls.Add(Me.LabelAddress)
        Me.GroupBox2.Controls.Add(Me.txtUserWangWang)
        Me.GroupBox2.Controls.Add(Me.LabelWangWang)
        Me.GroupBox2.Controls.Add(Me.txtUserQQ)
        Me.GroupBox2.Controls.Add(Me.LabelQQ)
        Me.GroupBox2.Controls.Add(Me.txtIDCardName)
        Me.GroupBox2.Controls.Add(Me.LabelIDCardName)
        Me.GroupBox2.Controls.Add(Me.txtUserMail)
        Me.GroupBox2.Controls.Add(Me.LabelMail)
        Me.GroupBox2.Controls.Add(Me.txtUserMobile)
        Me.GroupBox2.Controls.Add(Me.LabelMobile)
        Me.GroupBox2.Controls.Add(Me.txtUserTel)
        Me.GroupBox2.Controls.Add(Me.LabelTel)
        Me.GroupBox2.Controls.Add(Me.txtUserFax)
        Me.GroupBox2.Controls.Add(Me.LabelFax)
        Me.GroupBox2.Location = New System.Drawing.Point(46, 174)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(404, 371)
        Me.GroupBox2.TabIndex = 24
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "详细信息："
        '
        'txtSignature
        '
        Me.txtSignature.Location = New System.Drawing.Point(103, 305)
        Me.txtSignature.Multiline = True
        Me.txtSignature.Name = "txtSignature"
        Me.txtSignature.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtSignature.Size = New System.Drawing.Size(244, 53)
        Me.txtSignature.TabIndex = 16
        '
        'LabelSignature
        '
        Me.LabelSignature.Location = New System.Drawing.Point(8, 307)
        Me.LabelSignature.Name = "LabelSignature"
        Me.LabelSignature.Size = New System.Drawing.Size(92, 18)
        Me.LabelSignature.TabIndex = 22
        Me.LabelSignature.Text = "签名："
        Me.LabelSignature.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAddress
        '
        Me.txtAddress.Location = New System.Drawing.Point(103, 268)
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.Size = New System.Drawing.Size(244, 21)
        Me.txtAddress.TabIndex = 15
        '
        'LabelAddress
        '
        Me.LabelAddress.Location = New System.Drawing.Point(6, 271)
        Me.LabelAddress.Name = "LabelAddress"
        Me.LabelAddress.Size = New System.Drawing.Size(93, 18)
        Me.LabelAddress.TabIndex = 20
        Me.LabelAddress.Text = "地　址："
        Me.LabelAddress.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtUserWangWang
        '
        Me.txtUserWangWang.Location = New System.Drawing.Point(103, 233)
        Me.txtUserWangWang.Name = "txtUserWangWang"
        Me.txtUserWangWang.Size = New System.Drawing.Size(244, 21)
        Me.txtUserWangWang.TabIndex = 14
        '
        'LabelWangWang
        '
        Me.LabelWangWang.Location = New System.Drawing.Point(6, 236)
        Me.LabelWangWang.Name = "LabelWangWang"
        Me.LabelWangWang.Size = New System.Drawing.Size(93, 18)
        Me.LabelWangWang.TabIndex = 18
        Me.LabelWangWang.Text = "旺　旺："
        Me.LabelWangWang.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtUserQQ
        '
        Me.txtUserQQ.Location = New System.Drawing.Point(103, 197)
        Me.txtUserQQ.Name = "txtUserQQ"
        Me.txtUserQQ.Size = New System.Drawing.Size(244, 21)
        Me.txtUserQQ.TabIndex = 13
        '
        'LabelQQ
        '
        Me.LabelQQ.Location = New System.Drawing.Point(6, 200)
        Me.LabelQQ.Name = "LabelQQ"
        Me.LabelQQ.Size = New System.Drawing.Size(93, 18)
        Me.LabelQQ.TabIndex = 16
        Me.LabelQQ.Text = "QQ："
        Me.LabelQQ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtIDCardName
        '
        Me.txtIDCardName.Location = New System.Drawing.Point(103, 22)
        Me.txtIDCardName.Name = "txtIDCardName"
        Me.txtIDCardName.Size = New System.Drawing.Size(244, 21)
        Me.txtIDCardName.TabIndex = 8
        '
        'LabelIDCardName
        '
        Me.LabelIDCardName.Location = New System.Drawing.Point(6, 25)
        Me.LabelIDCardName.Name = "LabelIDCardName"
        Me.LabelIDCardName.Size = New System.Drawing.Size(93, 18)
        Me.LabelIDCardName.TabIndex = 14
        Me.LabelIDCardName.Text = "真实姓名："
        Me.LabelIDCardName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtUserMail
        '
        Me.txtUserMail.Location = New System.Drawing.Point(103, 56)
        Me.txtUserMail.Name = "txtUserMail"
        Me.txtUserMail.Size = New System.Drawing.Size(244, 21)
        Me.txtUserMail.TabIndex = 9
        '
        'LabelMail
        '
        Me.LabelMail.Location = New System.Drawing.Point(6, 59)
        Me.LabelMail.Name = "LabelMail"
        Me.LabelMail.Size = New System.Drawing.Size(93, 18)
        Me.LabelMail.TabIndex = 12
        Me.LabelMail.Text = "E-Mail："
        Me.LabelMail.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtUserMobile
        '
        Me.txtUserMobile.Location = New System.Drawing.Point(103, 90)
        Me.txtUserMobile.Name = "txtUserMobile"
        Me.txtUserMobile.Size = New System.Drawing.Size(244, 21)
        Me.txtUserMobile.TabIndex = 10
        '
        'LabelMobile
        '
        Me.LabelMobile.Location = New System.Drawing.Point(6, 93)
        Me.LabelMobile.Name = "LabelMobile"
        Me.LabelMobile.Size = New System.Drawing.Size(93, 18)
        Me.LabelMobile.TabIndex = 10
        Me.LabelMobile.Text = "移动电话："
        Me.LabelMobile.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtUserTel
        '
        Me.txtUserTel.Location = New System.Drawing.Point(103, 126)
        Me.txtUserTel.Name = "txtUserTel"
        Me.txtUserTel.Size = New System.Drawing.Size(244, 21)
        Me.txtUserTel.TabIndex = 11
        '
        'LabelTel
        '
        Me.LabelTel.Location = New System.Drawing.Point(6, 129)
        Me.LabelTel.Name = "LabelTel"
        Me.LabelTel.Size = New System.Drawing.Size(93, 18)
        Me.LabelTel.TabIndex = 8
        Me.LabelTel.Text = "固定电话："
        Me.LabelTel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtUserFax
        '
        Me.txtUserFax.Location = New System.Drawing.Point(103, 161)
        Me.txtUserFax.Name = "txtUserFax"
        Me.txtUserFax.Size = New System.Drawing.Size(244, 21)
        Me.txtUserFax.TabIndex = 12
        '
        'LabelFax
        '
        Me.LabelFax.Location = New System.Drawing.Point(6, 164)
        Me.LabelFax.Name = "LabelFax"
        Me.LabelFax.Size = New System.Drawing.Size(93, 18)
        Me.LabelFax.TabIndex = 6
        Me.LabelFax.Text = "传　真："
        Me.LabelFax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnSave
        '
        Me.btnSave.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnSave.Location = New System.Drawing.Point(149, 658)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(98, 29)
        Me.btnSave.TabIndex = 26
        Me.btnSave.Text = "保 存"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'myData
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(651, 576)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.btnSave)
        Me.Name = "myData"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "我的资料"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtUserFaceOld As System.Windows.Forms.TextBox
    Friend WithEvents LabelFaceBrowse As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtPassID As System.Windows.Forms.TextBox
    Friend WithEvents LabelPassID As System.Windows.Forms.Label
    Friend WithEvents txtBirthday As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtSexunknow As System.Windows.Forms.RadioButton
    Friend WithEvents txtSexG As System.Windows.Forms.RadioButton
    Friend WithEvents txtSexB As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LabelBirthday As System.Windows.Forms.Label
    Friend WithEvents LabelSex As System.Windows.Forms.Label
    Friend WithEvents txtPetName As System.Windows.Forms.TextBox
    Friend WithEvents LabelPetName As System.Windows.Forms.Label
    Friend WithEvents LabelFace As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusAddTime As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusUpdTime As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents txtUserFace As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtSignature As System.Windows.Forms.TextBox
    Friend WithEvents LabelSignature As System.Windows.Forms.Label
    Friend WithEvents txtAddress As System.Windows.Forms.TextBox
    Friend WithEvents LabelAddress As System.Windows.Forms.Label
    Friend WithEvents txtUserWangWang As System.Windows.Forms.TextBox
    Friend WithEvents LabelWangWang As System.Windows.Forms.Label
    Friend WithEvents txtUserQQ As System.Windows.Forms.TextBox
    Friend WithEvents LabelQQ As System.Windows.Forms.Label
    Friend WithEvents txtIDCardName As System.Windows.Forms.TextBox
    Friend WithEvents LabelIDCardName As System.Windows.Forms.Label
    Friend WithEvents txtUserMail As System.Windows.Forms.TextBox
    Friend WithEvents LabelMail As System.Windows.Forms.Label
    Friend WithEvents txtUserMobile As System.Windows.Forms.TextBox
    Friend WithEvents LabelMobile As System.Windows.Forms.Label
    Friend WithEvents txtUserTel As System.Windows.Forms.TextBox
    Friend WithEvents LabelTel As System.Windows.Forms.Label
    Friend WithEvents txtUserFax As System.Windows.Forms.TextBox
    Friend WithEvents LabelFax As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
End Class

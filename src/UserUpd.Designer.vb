<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UserUpd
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.LinkGUserIDBrowse = New System.Windows.Forms.LinkLabel
        Me.txtGUserID = New System.Windows.Forms.TextBox
        Me.LinkGUserID = New System.Windows.Forms.LinkLabel
        Me.txtUserID = New System.Windows.Forms.TextBox
        Me.LabelUserID = New System.Windows.Forms.Label
        Me.txtUserStar = New System.Windows.Forms.ComboBox
        Me.LabelStar = New System.Windows.Forms.Label
        Me.txtBirthday = New System.Windows.Forms.DateTimePicker
        Me.txtSexunknow = New System.Windows.Forms.RadioButton
        Me.txtSexG = New System.Windows.Forms.RadioButton
        Me.txtSexB = New System.Windows.Forms.RadioButton
        Me.Label4 = New System.Windows.Forms.Label
        Me.LabelBirthday = New System.Windows.Forms.Label
        Me.LabelSex = New System.Windows.Forms.Label
        Me.txtPetName = New System.Windows.Forms.TextBox
        Me.LabelPetName = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.txtUnitPrice = New System.Windows.Forms.TextBox
        Me.LabelUnitPrice = New System.Windows.Forms.Label
        Me.txtUserFaceOld = New System.Windows.Forms.TextBox
        Me.LabelFace = New System.Windows.Forms.Label
        Me.LabelFaceBrowse = New System.Windows.Forms.LinkLabel
        Me.txtUserFace = New System.Windows.Forms.TextBox
        Me.btnExit = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.txtsTips = New System.Windows.Forms.TextBox
        Me.LabelsTips = New System.Windows.Forms.Label
        Me.txtRemark = New System.Windows.Forms.TextBox
        Me.LabelRemark = New System.Windows.Forms.Label
        Me.txtAddress = New System.Windows.Forms.TextBox
        Me.LabelAddress = New System.Windows.Forms.Label
        Me.txtUserWangWang = New System.Windows.Forms.TextBox
        Me.LabelWangWang = New System.Windows.Forms.Label
        Me.txtUserQQ = New System.Windows.Forms.TextBox
        Me.LabelQQ = New System.Windows.Forms.Label
        Me.txtIDCardName = New System.Windows.Forms.TextBox
        Me.LabelIDCardName = New System.Windows.Forms.Label
        Me.txtUserMail = New System.Windows.Forms.TextBox
        Me.LabelMail = New System.Windows.Forms.Label
        Me.txtUserMobile = New System.Windows.Forms.TextBox
        Me.LabelMobile = New System.Windows.Forms.Label
        Me.txtUserTel = New System.Windows.Forms.TextBox
        Me.LabelTel = New System.Windows.Forms.Label
        Me.txtUserFax = New System.Windows.Forms.TextBox
        Me.LabelFax = New System.Windows.Forms.Label
        Me.btnSave = New System.Windows.Forms.Button
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusAddTime = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusUpdTime = New System.Windows.Forms.ToolStripStatusLabel
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.txtSysRemark = New System.Windows.Forms.TextBox
        Me.LabelSysRemark = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.LinkGUserIDBrowse)
        Me.GroupBox1.Controls.Add(Me.txtGUserID)
        Me.GroupBox1.Controls.Add(Me.LinkGUserID)
        Me.GroupBox1.Controls.Add(Me.txtUserID)
        Me.GroupBox1.Controls.Add(Me.LabelUserID)
        Me.GroupBox1.Controls.Add(Me.txtUserStar)
        Me.GroupBox1.Controls.Add(Me.LabelStar)
        Me.GroupBox1.Controls.Add(Me.txtBirthday)
        Me.GroupBox1.Controls.Add(Me.txtSexunknow)
        Me.GroupBox1.Controls.Add(Me.txtSexG)
        Me.GroupBox1.Controls.Add(Me.txtSexB)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.LabelBirthday)
        Me.GroupBox1.Controls.Add(Me.LabelSex)
        Me.GroupBox1.Controls.Add(Me.txtPetName)
        Me.GroupBox1.Controls.Add(Me.LabelPetName)
        Me.GroupBox1.Location = New System.Drawing.Point(46, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(404, 197)
        Me.GroupBox1.TabIndex = 11
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "用户帐户："
        '
        'LinkGUserIDBrowse
        '
        Me.LinkGUserIDBrowse.AutoSize = True
        Me.LinkGUserIDBrowse.Location = New System.Drawing.Point(278, 171)
        Me.LinkGUserIDBrowse.Name = "LinkGUserIDBrowse"
        Me.LinkGUserIDBrowse.Size = New System.Drawing.Size(47, 12)
        Me.LinkGUserIDBrowse.TabIndex = 32
        Me.LinkGUserIDBrowse.TabStop = True
        Me.LinkGUserIDBrowse.Text = "浏览..."
        '
        'txtGUserID
        '
        Me.txtGUserID.Location = New System.Drawing.Point(103, 165)
        Me.txtGUserID.Name = "txtGUserID"
        Me.txtGUserID.ReadOnly = True
        Me.txtGUserID.Size = New System.Drawing.Size(169, 21)
        Me.txtGUserID.TabIndex = 31
        '
        'LinkGUserID
        '
        Me.LinkGUserID.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkGUserID.Location = New System.Drawing.Point(15, 166)
        Me.LinkGUserID.Name = "LinkGUserID"
        Me.LinkGUserID.Size = New System.Drawing.Size(83, 23)
        Me.LinkGUserID.TabIndex = 30
        Me.LinkGUserID.TabStop = True
        Me.LinkGUserID.Text = "隶属User："
        Me.LinkGUserID.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtUserID
        '
        Me.txtUserID.Location = New System.Drawing.Point(103, 15)
        Me.txtUserID.Name = "txtUserID"
        Me.txtUserID.ReadOnly = True
        Me.txtUserID.Size = New System.Drawing.Size(244, 21)
        Me.txtUserID.TabIndex = 0
        '
        'LabelUserID
        '
        Me.LabelUserID.Location = New System.Drawing.Point(5, 17)
        Me.LabelUserID.Name = "LabelUserID"
        Me.LabelUserID.Size = New System.Drawing.Size(94, 17)
        Me.LabelUserID.TabIndex = 29
        Me.LabelUserID.Text = "客户ID："
        Me.LabelUserID.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtUserStar
        '
        Me.txtUserStar.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtUserStar.FormattingEnabled = True
        Me.txtUserStar.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5"})
        Me.txtUserStar.Location = New System.Drawing.Point(103, 134)
        Me.txtUserStar.Name = "txtUserStar"
        Me.txtUserStar.Size = New System.Drawing.Size(68, 20)
        Me.txtUserStar.TabIndex = 6
        '
        'LabelStar
        '
        Me.LabelStar.Location = New System.Drawing.Point(5, 136)
        Me.LabelStar.Name = "LabelStar"
        Me.LabelStar.Size = New System.Drawing.Size(93, 18)
        Me.LabelStar.TabIndex = 26
        Me.LabelStar.Text = "客户星级："
        Me.LabelStar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtBirthday
        '
        Me.txtBirthday.Location = New System.Drawing.Point(103, 104)
        Me.txtBirthday.Name = "txtBirthday"
        Me.txtBirthday.Size = New System.Drawing.Size(169, 21)
        Me.txtBirthday.TabIndex = 5
        Me.txtBirthday.Value = New Date(1753, 1, 1, 0, 0, 0, 0)
        '
        'txtSexunknow
        '
        Me.txtSexunknow.AutoSize = True
        Me.txtSexunknow.Location = New System.Drawing.Point(246, 78)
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
        Me.txtSexG.Location = New System.Drawing.Point(175, 78)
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
        Me.txtSexB.Location = New System.Drawing.Point(103, 78)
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
        Me.Label4.Location = New System.Drawing.Point(354, 50)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(11, 12)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "*"
        '
        'LabelBirthday
        '
        Me.LabelBirthday.Location = New System.Drawing.Point(7, 107)
        Me.LabelBirthday.Name = "LabelBirthday"
        Me.LabelBirthday.Size = New System.Drawing.Size(92, 18)
        Me.LabelBirthday.TabIndex = 6
        Me.LabelBirthday.Text = "生　日："
        Me.LabelBirthday.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelSex
        '
        Me.LabelSex.Location = New System.Drawing.Point(5, 78)
        Me.LabelSex.Name = "LabelSex"
        Me.LabelSex.Size = New System.Drawing.Size(93, 18)
        Me.LabelSex.TabIndex = 4
        Me.LabelSex.Text = "性　别："
        Me.LabelSex.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPetName
        '
        Me.txtPetName.Location = New System.Drawing.Point(103, 45)
        Me.txtPetName.Name = "txtPetName"
        Me.txtPetName.Size = New System.Drawing.Size(244, 21)
        Me.txtPetName.TabIndex = 1
        '
        'LabelPetName
        '
        Me.LabelPetName.Location = New System.Drawing.Point(5, 47)
        Me.LabelPetName.Name = "LabelPetName"
        Me.LabelPetName.Size = New System.Drawing.Size(94, 17)
        Me.LabelPetName.TabIndex = 2
        Me.LabelPetName.Text = "昵　称："
        Me.LabelPetName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtUnitPrice)
        Me.GroupBox3.Controls.Add(Me.LabelUnitPrice)
        Me.GroupBox3.Controls.Add(Me.txtUserFaceOld)
        Me.GroupBox3.Controls.Add(Me.LabelFace)
        Me.GroupBox3.Controls.Add(Me.LabelFaceBrowse)
        Me.GroupBox3.Controls.Add(Me.txtUserFace)
        Me.GroupBox3.Location = New System.Drawing.Point(46, 634)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(404, 84)
        Me.GroupBox3.TabIndex = 15
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "扩展信息："
        '
        'txtUnitPrice
        '
        Me.txtUnitPrice.Location = New System.Drawing.Point(104, 54)
        Me.txtUnitPrice.Name = "txtUnitPrice"
        Me.txtUnitPrice.Size = New System.Drawing.Size(98, 21)
        Me.txtUnitPrice.TabIndex = 26
        '
        'LabelUnitPrice
        '
        Me.LabelUnitPrice.Location = New System.Drawing.Point(7, 57)
        Me.LabelUnitPrice.Name = "LabelUnitPrice"
        Me.LabelUnitPrice.Size = New System.Drawing.Size(93, 18)
        Me.LabelUnitPrice.TabIndex = 27
        Me.LabelUnitPrice.Text = "自动单价："
        Me.LabelUnitPrice.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtUserFaceOld
        '
        Me.txtUserFaceOld.Location = New System.Drawing.Point(303, 33)
        Me.txtUserFaceOld.Name = "txtUserFaceOld"
        Me.txtUserFaceOld.Size = New System.Drawing.Size(40, 21)
        Me.txtUserFaceOld.TabIndex = 24
        Me.txtUserFaceOld.Visible = False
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
        'txtUserFace
        '
        Me.txtUserFace.Location = New System.Drawing.Point(104, 20)
        Me.txtUserFace.Name = "txtUserFace"
        Me.txtUserFace.ReadOnly = True
        Me.txtUserFace.Size = New System.Drawing.Size(239, 21)
        Me.txtUserFace.TabIndex = 17
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(277, 839)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(93, 28)
        Me.btnExit.TabIndex = 20
        Me.btnExit.Text = "取 消"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtsTips)
        Me.GroupBox2.Controls.Add(Me.LabelsTips)
        Me.GroupBox2.Controls.Add(Me.txtRemark)
        Me.GroupBox2.Controls.Add(Me.LabelRemark)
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
        Me.GroupBox2.Location = New System.Drawing.Point(46, 221)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(404, 407)
        Me.GroupBox2.TabIndex = 13
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "详细信息[加密存储(如果已开启)]："
        '
        'txtsTips
        '
        Me.txtsTips.Location = New System.Drawing.Point(103, 23)
        Me.txtsTips.Name = "txtsTips"
        Me.txtsTips.Size = New System.Drawing.Size(244, 21)
        Me.txtsTips.TabIndex = 7
        '
        'LabelsTips
        '
        Me.LabelsTips.Location = New System.Drawing.Point(6, 26)
        Me.LabelsTips.Name = "LabelsTips"
        Me.LabelsTips.Size = New System.Drawing.Size(93, 18)
        Me.LabelsTips.TabIndex = 24
        Me.LabelsTips.Text = "精简提示："
        Me.LabelsTips.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtRemark
        '
        Me.txtRemark.Location = New System.Drawing.Point(103, 341)
        Me.txtRemark.Multiline = True
        Me.txtRemark.Name = "txtRemark"
        Me.txtRemark.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtRemark.Size = New System.Drawing.Size(244, 53)
        Me.txtRemark.TabIndex = 16
        '
        'LabelRemark
        '
        Me.LabelRemark.Location = New System.Drawing.Point(8, 343)
        Me.LabelRemark.Name = "LabelRemark"
        Me.LabelRemark.Size = New System.Drawing.Size(92, 18)
        Me.LabelRemark.TabIndex = 22
        Me.LabelRemark.Text = "备注："
        Me.LabelRemark.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAddress
        '
        Me.txtAddress.Location = New System.Drawing.Point(103, 304)
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.Size = New System.Drawing.Size(244, 21)
        Me.txtAddress.TabIndex = 15
        '
        'LabelAddress
        '
        Me.LabelAddress.Location = New System.Drawing.Point(6, 307)
        Me.LabelAddress.Name = "LabelAddress"
        Me.LabelAddress.Size = New System.Drawing.Size(93, 18)
        Me.LabelAddress.TabIndex = 20
        Me.LabelAddress.Text = "地　址："
        Me.LabelAddress.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtUserWangWang
        '
        Me.txtUserWangWang.Location = New System.Drawing.Point(103, 269)
        Me.txtUserWangWang.Name = "txtUserWangWang"
        Me.txtUserWangWang.Size = New System.Drawing.Size(244, 21)
        Me.txtUserWangWang.TabIndex = 14
        '
        'LabelWangWang
        '
        Me.LabelWangWang.Location = New System.Drawing.Point(6, 272)
        Me.LabelWangWang.Name = "LabelWangWang"
        Me.LabelWangWang.Size = New System.Drawing.Size(93, 18)
        Me.LabelWangWang.TabIndex = 18
        Me.LabelWangWang.Text = "旺　旺："
        Me.LabelWangWang.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtUserQQ
        '
        Me.txtUserQQ.Location = New System.Drawing.Point(103, 233)
        Me.txtUserQQ.Name = "txtUserQQ"
        Me.txtUserQQ.Size = New System.Drawing.Size(244, 21)
        Me.txtUserQQ.TabIndex = 13
        '
        'LabelQQ
        '
        Me.LabelQQ.Location = New System.Drawing.Point(6, 236)
        Me.LabelQQ.Name = "LabelQQ"
        Me.LabelQQ.Size = New System.Drawing.Size(93, 18)
        Me.LabelQQ.TabIndex = 16
        Me.LabelQQ.Text = "QQ："
        Me.LabelQQ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtIDCardName
        '
        Me.txtIDCardName.Location = New System.Drawing.Point(103, 58)
        Me.txtIDCardName.Name = "txtIDCardName"
        Me.txtIDCardName.Size = New System.Drawing.Size(244, 21)
        Me.txtIDCardName.TabIndex = 8
        '
        'LabelIDCardName
        '
        Me.LabelIDCardName.Location = New System.Drawing.Point(6, 61)
        Me.LabelIDCardName.Name = "LabelIDCardName"
        Me.LabelIDCardName.Size = New System.Drawing.Size(93, 18)
        Me.LabelIDCardName.TabIndex = 14
        Me.LabelIDCardName.Text = "真实姓名："
        Me.LabelIDCardName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtUserMail
        '
        Me.txtUserMail.Location = New System.Drawing.Point(103, 92)
        Me.txtUserMail.Name = "txtUserMail"
        Me.txtUserMail.Size = New System.Drawing.Size(244, 21)
        Me.txtUserMail.TabIndex = 9
        '
        'LabelMail
        '
        Me.LabelMail.Location = New System.Drawing.Point(6, 95)
        Me.LabelMail.Name = "LabelMail"
        Me.LabelMail.Size = New System.Drawing.Size(93, 18)
        Me.LabelMail.TabIndex = 12
        Me.LabelMail.Text = "E-Mail："
        Me.LabelMail.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtUserMobile
        '
        Me.txtUserMobile.Location = New System.Drawing.Point(103, 126)
        Me.txtUserMobile.Name = "txtUserMobile"
        Me.txtUserMobile.Size = New System.Drawing.Size(244, 21)
        Me.txtUserMobile.TabIndex = 10
        '
        'LabelMobile
        '
        Me.LabelMobile.Location = New System.Drawing.Point(6, 129)
        Me.LabelMobile.Name = "LabelMobile"
        Me.LabelMobile.Size = New System.Drawing.Size(93, 18)
        Me.LabelMobile.TabIndex = 10
        Me.LabelMobile.Text = "移动电话："
        Me.LabelMobile.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtUserTel
        '
        Me.txtUserTel.Location = New System.Drawing.Point(103, 162)
        Me.txtUserTel.Name = "txtUserTel"
        Me.txtUserTel.Size = New System.Drawing.Size(244, 21)
        Me.txtUserTel.TabIndex = 11
        '
        'LabelTel
        '
        Me.LabelTel.Location = New System.Drawing.Point(6, 165)
        Me.LabelTel.Name = "LabelTel"
        Me.LabelTel.Size = New System.Drawing.Size(93, 18)
        Me.LabelTel.TabIndex = 8
        Me.LabelTel.Text = "固定电话："
        Me.LabelTel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtUserFax
        '
        Me.txtUserFax.Location = New System.Drawing.Point(103, 197)
        Me.txtUserFax.Name = "txtUserFax"
        Me.txtUserFax.Size = New System.Drawing.Size(244, 21)
        Me.txtUserFax.TabIndex = 12
        '
        'LabelFax
        '
        Me.LabelFax.Location = New System.Drawing.Point(6, 200)
        Me.LabelFax.Name = "LabelFax"
        Me.LabelFax.Size = New System.Drawing.Size(93, 18)
        Me.LabelFax.TabIndex = 6
        Me.LabelFax.Text = "传　真："
        Me.LabelFax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnSave
        '
        Me.btnSave.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnSave.Location = New System.Drawing.Point(150, 839)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(98, 29)
        Me.btnSave.TabIndex = 19
        Me.btnSave.Text = "保 存"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusAddTime, Me.ToolStripStatusUpdTime})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 890)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(545, 22)
        Me.StatusStrip1.TabIndex = 21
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
        Me.ToolStripStatusUpdTime.Size = New System.Drawing.Size(477, 17)
        Me.ToolStripStatusUpdTime.Spring = True
        Me.ToolStripStatusUpdTime.Text = "更新时间"
        Me.ToolStripStatusUpdTime.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txtSysRemark)
        Me.GroupBox4.Controls.Add(Me.LabelSysRemark)
        Me.GroupBox4.Location = New System.Drawing.Point(46, 725)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(404, 89)
        Me.GroupBox4.TabIndex = 22
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "非用户信息"
        '
        'txtSysRemark
        '
        Me.txtSysRemark.Location = New System.Drawing.Point(104, 20)
        Me.txtSysRemark.Multiline = True
        Me.txtSysRemark.Name = "txtSysRemark"
        Me.txtSysRemark.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtSysRemark.Size = New System.Drawing.Size(244, 53)
        Me.txtSysRemark.TabIndex = 23
        '
        'LabelSysRemark
        '
        Me.LabelSysRemark.Location = New System.Drawing.Point(9, 22)
        Me.LabelSysRemark.Name = "LabelSysRemark"
        Me.LabelSysRemark.Size = New System.Drawing.Size(92, 18)
        Me.LabelSysRemark.TabIndex = 24
        Me.LabelSysRemark.Text = "系统备注："
        Me.LabelSysRemark.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'UserUpd
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(545, 912)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.btnSave)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "UserUpd"
        Me.Text = "UserUpd"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtUserStar As System.Windows.Forms.ComboBox
    Friend WithEvents LabelStar As System.Windows.Forms.Label
    Friend WithEvents txtBirthday As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtSexunknow As System.Windows.Forms.RadioButton
    Friend WithEvents txtSexG As System.Windows.Forms.RadioButton
    Friend WithEvents txtSexB As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LabelBirthday As System.Windows.Forms.Label
    Friend WithEvents LabelSex As System.Windows.Forms.Label
    Friend WithEvents txtPetName As System.Windows.Forms.TextBox
    Friend WithEvents LabelPetName As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelFace As System.Windows.Forms.Label
    Friend WithEvents LabelFaceBrowse As System.Windows.Forms.LinkLabel
    Friend WithEvents txtUserFace As System.Windows.Forms.TextBox
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtsTips As System.Windows.Forms.TextBox
    Friend WithEvents LabelsTips As System.Windows.Forms.Label
    Friend WithEvents txtRemark As System.Windows.Forms.TextBox
    Friend WithEvents LabelRemark As System.Windows.Forms.Label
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
    Friend WithEvents txtUserFaceOld As System.Windows.Forms.TextBox
    Friend WithEvents txtUserID As System.Windows.Forms.TextBox
    Friend WithEvents LabelUserID As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusAddTime As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusUpdTime As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents txtUnitPrice As System.Windows.Forms.TextBox
    Friend WithEvents LabelUnitPrice As System.Windows.Forms.Label
    Friend WithEvents LinkGUserIDBrowse As System.Windows.Forms.LinkLabel
    Friend WithEvents txtGUserID As System.Windows.Forms.TextBox
    Friend WithEvents LinkGUserID As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents txtSysRemark As System.Windows.Forms.TextBox
    Friend WithEvents LabelSysRemark As System.Windows.Forms.Label
End Class

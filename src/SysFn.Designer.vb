<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SysFn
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
        Me.txtOpenAccRowZ = New System.Windows.Forms.CheckBox
        Me.txtOpenAccRowS = New System.Windows.Forms.CheckBox
        Me.LabelAccRowIn = New System.Windows.Forms.Label
        Me.GroupBoxAccRowY = New System.Windows.Forms.GroupBox
        Me.txtOpenAccRowYZ = New System.Windows.Forms.CheckBox
        Me.txtOpenAccRowYS = New System.Windows.Forms.CheckBox
        Me.GroupBoxAccRowS = New System.Windows.Forms.GroupBox
        Me.LabelOpenAccBox = New System.Windows.Forms.Label
        Me.txtOpenAccBoxBook = New System.Windows.Forms.CheckBox
        Me.txtOpenAccBoxChnl = New System.Windows.Forms.CheckBox
        Me.LabelOpenUser = New System.Windows.Forms.Label
        Me.txtOpenUser = New System.Windows.Forms.CheckBox
        Me.LabelOpenCourse = New System.Windows.Forms.Label
        Me.txtOpenCourse = New System.Windows.Forms.CheckBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.txtAccWaringNumb = New System.Windows.Forms.NumericUpDown
        Me.LabelWaringT = New System.Windows.Forms.Label
        Me.LabelWaringM = New System.Windows.Forms.Label
        Me.RadioFnBasic = New System.Windows.Forms.RadioButton
        Me.LabelFnEdition = New System.Windows.Forms.Label
        Me.RadioFnStandard = New System.Windows.Forms.RadioButton
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtStepSltSoftFnEdition = New System.Windows.Forms.CheckBox
        Me.LabelStep = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.GroupBoxAccRowY.SuspendLayout()
        Me.GroupBoxAccRowS.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.txtAccWaringNumb, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtOpenAccRowZ
        '
        Me.txtOpenAccRowZ.AutoSize = True
        Me.txtOpenAccRowZ.Location = New System.Drawing.Point(36, 55)
        Me.txtOpenAccRowZ.Name = "txtOpenAccRowZ"
        Me.txtOpenAccRowZ.Size = New System.Drawing.Size(96, 16)
        Me.txtOpenAccRowZ.TabIndex = 24
        Me.txtOpenAccRowZ.Text = "开启支出功能"
        Me.txtOpenAccRowZ.UseVisualStyleBackColor = True
        '
        'txtOpenAccRowS
        '
        Me.txtOpenAccRowS.AutoSize = True
        Me.txtOpenAccRowS.Location = New System.Drawing.Point(36, 26)
        Me.txtOpenAccRowS.Name = "txtOpenAccRowS"
        Me.txtOpenAccRowS.Size = New System.Drawing.Size(96, 16)
        Me.txtOpenAccRowS.TabIndex = 23
        Me.txtOpenAccRowS.Text = "开启收入功能"
        Me.txtOpenAccRowS.UseVisualStyleBackColor = True
        '
        'LabelAccRowIn
        '
        Me.LabelAccRowIn.Location = New System.Drawing.Point(281, 70)
        Me.LabelAccRowIn.Name = "LabelAccRowIn"
        Me.LabelAccRowIn.Size = New System.Drawing.Size(100, 20)
        Me.LabelAccRowIn.TabIndex = 22
        Me.LabelAccRowIn.Text = "收支功能："
        Me.LabelAccRowIn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBoxAccRowY
        '
        Me.GroupBoxAccRowY.Controls.Add(Me.txtOpenAccRowYZ)
        Me.GroupBoxAccRowY.Controls.Add(Me.txtOpenAccRowYS)
        Me.GroupBoxAccRowY.Location = New System.Drawing.Point(387, 66)
        Me.GroupBoxAccRowY.Name = "GroupBoxAccRowY"
        Me.GroupBoxAccRowY.Size = New System.Drawing.Size(167, 89)
        Me.GroupBoxAccRowY.TabIndex = 25
        Me.GroupBoxAccRowY.TabStop = False
        Me.GroupBoxAccRowY.Text = "应收、应支"
        '
        'txtOpenAccRowYZ
        '
        Me.txtOpenAccRowYZ.AutoSize = True
        Me.txtOpenAccRowYZ.Location = New System.Drawing.Point(36, 54)
        Me.txtOpenAccRowYZ.Name = "txtOpenAccRowYZ"
        Me.txtOpenAccRowYZ.Size = New System.Drawing.Size(96, 16)
        Me.txtOpenAccRowYZ.TabIndex = 26
        Me.txtOpenAccRowYZ.Text = "开启应支功能"
        Me.txtOpenAccRowYZ.UseVisualStyleBackColor = True
        '
        'txtOpenAccRowYS
        '
        Me.txtOpenAccRowYS.AutoSize = True
        Me.txtOpenAccRowYS.Location = New System.Drawing.Point(36, 27)
        Me.txtOpenAccRowYS.Name = "txtOpenAccRowYS"
        Me.txtOpenAccRowYS.Size = New System.Drawing.Size(96, 16)
        Me.txtOpenAccRowYS.TabIndex = 25
        Me.txtOpenAccRowYS.Text = "开启应收功能"
        Me.txtOpenAccRowYS.UseVisualStyleBackColor = True
        '
        'GroupBoxAccRowS
        '
        Me.GroupBoxAccRowS.Controls.Add(Me.txtOpenAccRowS)
        Me.GroupBoxAccRowS.Controls.Add(Me.txtOpenAccRowZ)
        Me.GroupBoxAccRowS.Location = New System.Drawing.Point(387, 166)
        Me.GroupBoxAccRowS.Name = "GroupBoxAccRowS"
        Me.GroupBoxAccRowS.Size = New System.Drawing.Size(167, 89)
        Me.GroupBoxAccRowS.TabIndex = 26
        Me.GroupBoxAccRowS.TabStop = False
        Me.GroupBoxAccRowS.Text = "收、支"
        '
        'LabelOpenAccBox
        '
        Me.LabelOpenAccBox.Location = New System.Drawing.Point(5, 70)
        Me.LabelOpenAccBox.Name = "LabelOpenAccBox"
        Me.LabelOpenAccBox.Size = New System.Drawing.Size(100, 20)
        Me.LabelOpenAccBox.TabIndex = 19
        Me.LabelOpenAccBox.Text = "账套内："
        Me.LabelOpenAccBox.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtOpenAccBoxBook
        '
        Me.txtOpenAccBoxBook.AutoSize = True
        Me.txtOpenAccBoxBook.Location = New System.Drawing.Point(113, 71)
        Me.txtOpenAccBoxBook.Name = "txtOpenAccBoxBook"
        Me.txtOpenAccBoxBook.Size = New System.Drawing.Size(96, 16)
        Me.txtOpenAccBoxBook.TabIndex = 20
        Me.txtOpenAccBoxBook.Text = "开启账本功能"
        Me.txtOpenAccBoxBook.UseVisualStyleBackColor = True
        '
        'txtOpenAccBoxChnl
        '
        Me.txtOpenAccBoxChnl.AutoSize = True
        Me.txtOpenAccBoxChnl.Location = New System.Drawing.Point(113, 101)
        Me.txtOpenAccBoxChnl.Name = "txtOpenAccBoxChnl"
        Me.txtOpenAccBoxChnl.Size = New System.Drawing.Size(96, 16)
        Me.txtOpenAccBoxChnl.TabIndex = 21
        Me.txtOpenAccBoxChnl.Text = "开启频道功能"
        Me.txtOpenAccBoxChnl.UseVisualStyleBackColor = True
        '
        'LabelOpenUser
        '
        Me.LabelOpenUser.Location = New System.Drawing.Point(7, 139)
        Me.LabelOpenUser.Name = "LabelOpenUser"
        Me.LabelOpenUser.Size = New System.Drawing.Size(98, 20)
        Me.LabelOpenUser.TabIndex = 22
        Me.LabelOpenUser.Text = "客户功能："
        Me.LabelOpenUser.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtOpenUser
        '
        Me.txtOpenUser.AutoSize = True
        Me.txtOpenUser.Location = New System.Drawing.Point(113, 139)
        Me.txtOpenUser.Name = "txtOpenUser"
        Me.txtOpenUser.Size = New System.Drawing.Size(48, 16)
        Me.txtOpenUser.TabIndex = 23
        Me.txtOpenUser.Text = "开启"
        Me.txtOpenUser.UseVisualStyleBackColor = True
        '
        'LabelOpenCourse
        '
        Me.LabelOpenCourse.Location = New System.Drawing.Point(3, 174)
        Me.LabelOpenCourse.Name = "LabelOpenCourse"
        Me.LabelOpenCourse.Size = New System.Drawing.Size(102, 20)
        Me.LabelOpenCourse.TabIndex = 24
        Me.LabelOpenCourse.Text = "通用树形项目："
        Me.LabelOpenCourse.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtOpenCourse
        '
        Me.txtOpenCourse.AutoSize = True
        Me.txtOpenCourse.Location = New System.Drawing.Point(113, 173)
        Me.txtOpenCourse.Name = "txtOpenCourse"
        Me.txtOpenCourse.Size = New System.Drawing.Size(48, 16)
        Me.txtOpenCourse.TabIndex = 25
        Me.txtOpenCourse.Text = "开启"
        Me.txtOpenCourse.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.GroupBox2)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 11)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(629, 276)
        Me.Panel2.TabIndex = 2
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtAccWaringNumb)
        Me.GroupBox2.Controls.Add(Me.LabelWaringT)
        Me.GroupBox2.Controls.Add(Me.LabelWaringM)
        Me.GroupBox2.Controls.Add(Me.GroupBoxAccRowS)
        Me.GroupBox2.Controls.Add(Me.txtOpenAccBoxBook)
        Me.GroupBox2.Controls.Add(Me.txtOpenAccBoxChnl)
        Me.GroupBox2.Controls.Add(Me.RadioFnBasic)
        Me.GroupBox2.Controls.Add(Me.LabelFnEdition)
        Me.GroupBox2.Controls.Add(Me.RadioFnStandard)
        Me.GroupBox2.Controls.Add(Me.LabelOpenAccBox)
        Me.GroupBox2.Controls.Add(Me.LabelOpenUser)
        Me.GroupBox2.Controls.Add(Me.txtOpenCourse)
        Me.GroupBox2.Controls.Add(Me.txtOpenUser)
        Me.GroupBox2.Controls.Add(Me.LabelAccRowIn)
        Me.GroupBox2.Controls.Add(Me.LabelOpenCourse)
        Me.GroupBox2.Controls.Add(Me.GroupBoxAccRowY)
        Me.GroupBox2.Controls.Add(Me.ShapeContainer1)
        Me.GroupBox2.Location = New System.Drawing.Point(15, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(605, 266)
        Me.GroupBox2.TabIndex = 26
        Me.GroupBox2.TabStop = False
        '
        'txtAccWaringNumb
        '
        Me.txtAccWaringNumb.Location = New System.Drawing.Point(113, 215)
        Me.txtAccWaringNumb.Maximum = New Decimal(New Integer() {268435455, 1042612833, 542101086, 0})
        Me.txtAccWaringNumb.Minimum = New Decimal(New Integer() {268435455, 1042612833, 542101086, -2147483648})
        Me.txtAccWaringNumb.Name = "txtAccWaringNumb"
        Me.txtAccWaringNumb.Size = New System.Drawing.Size(78, 21)
        Me.txtAccWaringNumb.TabIndex = 31
        '
        'LabelWaringT
        '
        Me.LabelWaringT.Location = New System.Drawing.Point(3, 217)
        Me.LabelWaringT.Name = "LabelWaringT"
        Me.LabelWaringT.Size = New System.Drawing.Size(102, 22)
        Me.LabelWaringT.TabIndex = 32
        Me.LabelWaringT.Text = "账务警告限值："
        Me.LabelWaringT.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelWaringM
        '
        Me.LabelWaringM.BackColor = System.Drawing.Color.Transparent
        Me.LabelWaringM.Location = New System.Drawing.Point(197, 215)
        Me.LabelWaringM.Name = "LabelWaringM"
        Me.LabelWaringM.Size = New System.Drawing.Size(146, 22)
        Me.LabelWaringM.TabIndex = 30
        Me.LabelWaringM.Text = "应收或应支 >"
        Me.LabelWaringM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RadioFnBasic
        '
        Me.RadioFnBasic.AutoSize = True
        Me.RadioFnBasic.Location = New System.Drawing.Point(213, 23)
        Me.RadioFnBasic.Name = "RadioFnBasic"
        Me.RadioFnBasic.Size = New System.Drawing.Size(59, 16)
        Me.RadioFnBasic.TabIndex = 1
        Me.RadioFnBasic.TabStop = True
        Me.RadioFnBasic.Text = "基础版"
        Me.RadioFnBasic.UseVisualStyleBackColor = True
        '
        'LabelFnEdition
        '
        Me.LabelFnEdition.Location = New System.Drawing.Point(6, 22)
        Me.LabelFnEdition.Name = "LabelFnEdition"
        Me.LabelFnEdition.Size = New System.Drawing.Size(99, 23)
        Me.LabelFnEdition.TabIndex = 2
        Me.LabelFnEdition.Text = "功能版本："
        Me.LabelFnEdition.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'RadioFnStandard
        '
        Me.RadioFnStandard.AutoSize = True
        Me.RadioFnStandard.Location = New System.Drawing.Point(113, 23)
        Me.RadioFnStandard.Name = "RadioFnStandard"
        Me.RadioFnStandard.Size = New System.Drawing.Size(59, 16)
        Me.RadioFnStandard.TabIndex = 0
        Me.RadioFnStandard.TabStop = True
        Me.RadioFnStandard.Text = "标准版"
        Me.RadioFnStandard.UseVisualStyleBackColor = True
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(3, 17)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(599, 246)
        Me.ShapeContainer1.TabIndex = 28
        Me.ShapeContainer1.TabStop = False
        '
        'LineShape1
        '
        Me.LineShape1.BorderColor = System.Drawing.SystemColors.ControlLightLight
        Me.LineShape1.BorderStyle = System.Drawing.Drawing2D.DashStyle.DashDot
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 103
        Me.LineShape1.X2 = 578
        Me.LineShape1.Y1 = 35
        Me.LineShape1.Y2 = 35
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.GroupBox1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 287)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(629, 80)
        Me.Panel3.TabIndex = 5
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtStepSltSoftFnEdition)
        Me.GroupBox1.Controls.Add(Me.LabelStep)
        Me.GroupBox1.Location = New System.Drawing.Point(15, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(605, 57)
        Me.GroupBox1.TabIndex = 26
        Me.GroupBox1.TabStop = False
        '
        'txtStepSltSoftFnEdition
        '
        Me.txtStepSltSoftFnEdition.AutoSize = True
        Me.txtStepSltSoftFnEdition.Location = New System.Drawing.Point(113, 22)
        Me.txtStepSltSoftFnEdition.Name = "txtStepSltSoftFnEdition"
        Me.txtStepSltSoftFnEdition.Size = New System.Drawing.Size(132, 16)
        Me.txtStepSltSoftFnEdition.TabIndex = 0
        Me.txtStepSltSoftFnEdition.Text = "关闭弹出版本选择页"
        Me.txtStepSltSoftFnEdition.UseVisualStyleBackColor = True
        '
        'LabelStep
        '
        Me.LabelStep.Location = New System.Drawing.Point(3, 22)
        Me.LabelStep.Name = "LabelStep"
        Me.LabelStep.Size = New System.Drawing.Size(104, 20)
        Me.LabelStep.TabIndex = 25
        Me.LabelStep.Text = "引导："
        Me.LabelStep.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel1
        '
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(629, 11)
        Me.Panel1.TabIndex = 4
        '
        'SysFn
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(629, 454)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "SysFn"
        Me.Text = "SysFn"
        Me.GroupBoxAccRowY.ResumeLayout(False)
        Me.GroupBoxAccRowY.PerformLayout()
        Me.GroupBoxAccRowS.ResumeLayout(False)
        Me.GroupBoxAccRowS.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.txtAccWaringNumb, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtOpenAccRowZ As System.Windows.Forms.CheckBox
    Friend WithEvents txtOpenAccRowS As System.Windows.Forms.CheckBox
    Friend WithEvents LabelAccRowIn As System.Windows.Forms.Label
    Friend WithEvents GroupBoxAccRowS As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBoxAccRowY As System.Windows.Forms.GroupBox
    Friend WithEvents txtOpenAccRowYZ As System.Windows.Forms.CheckBox
    Friend WithEvents txtOpenAccRowYS As System.Windows.Forms.CheckBox
    Friend WithEvents LabelOpenAccBox As System.Windows.Forms.Label
    Friend WithEvents txtOpenAccBoxBook As System.Windows.Forms.CheckBox
    Friend WithEvents txtOpenAccBoxChnl As System.Windows.Forms.CheckBox
    Friend WithEvents LabelOpenUser As System.Windows.Forms.Label
    Friend WithEvents txtOpenUser As System.Windows.Forms.CheckBox
    Friend WithEvents LabelOpenCourse As System.Windows.Forms.Label
    Friend WithEvents txtOpenCourse As System.Windows.Forms.CheckBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents RadioFnBasic As System.Windows.Forms.RadioButton
    Friend WithEvents RadioFnStandard As System.Windows.Forms.RadioButton
    Friend WithEvents LabelFnEdition As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents txtStepSltSoftFnEdition As System.Windows.Forms.CheckBox
    Friend WithEvents LabelStep As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelWaringM As System.Windows.Forms.Label
    Friend WithEvents txtAccWaringNumb As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelWaringT As System.Windows.Forms.Label
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SysSetting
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
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.txtSaveLoginLog = New System.Windows.Forms.CheckBox()
        Me.txtAutoAnalyse = New System.Windows.Forms.CheckBox()
        Me.txtAutoShowWelcome = New System.Windows.Forms.CheckBox()
        Me.txtCopyOkMsg = New System.Windows.Forms.CheckBox()
        Me.txtAutoLoadData = New System.Windows.Forms.CheckBox()
        Me.txtdoubleClickCloseFrm = New System.Windows.Forms.CheckBox()
        Me.txtMsgErrDescription = New System.Windows.Forms.CheckBox()
        Me.txtSaveLog = New System.Windows.Forms.CheckBox()
        Me.LabelSys = New System.Windows.Forms.Label()
        Me.txtShowGUID = New System.Windows.Forms.CheckBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.txtAccRowAddDefaultPrintQuietly = New System.Windows.Forms.CheckBox()
        Me.txtAccRowAddDefaultPrint = New System.Windows.Forms.CheckBox()
        Me.LabelAccRowAdd = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.txtAccRowZeroHilite = New System.Windows.Forms.CheckBox()
        Me.txtShowAddTime = New System.Windows.Forms.CheckBox()
        Me.txtShowLastTime = New System.Windows.Forms.CheckBox()
        Me.txtAccRowZMinus = New System.Windows.Forms.CheckBox()
        Me.txtAccRowRedHilite = New System.Windows.Forms.CheckBox()
        Me.LabelShowData = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.LabelDayIntervalUnit = New System.Windows.Forms.Label()
        Me.LabelPageSizeUnit = New System.Windows.Forms.Label()
        Me.txtDayInterval = New System.Windows.Forms.TextBox()
        Me.LabelDayInterval = New System.Windows.Forms.Label()
        Me.txtPageSize = New System.Windows.Forms.TextBox()
        Me.LabelPageSize = New System.Windows.Forms.Label()
        Me.txtAccRowAddDefaultExt = New System.Windows.Forms.CheckBox()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.txtSaveLoginLog)
        Me.Panel2.Controls.Add(Me.txtAutoAnalyse)
        Me.Panel2.Controls.Add(Me.txtAutoShowWelcome)
        Me.Panel2.Controls.Add(Me.txtCopyOkMsg)
        Me.Panel2.Controls.Add(Me.txtAutoLoadData)
        Me.Panel2.Controls.Add(Me.txtdoubleClickCloseFrm)
        Me.Panel2.Controls.Add(Me.txtMsgErrDescription)
        Me.Panel2.Controls.Add(Me.txtSaveLog)
        Me.Panel2.Controls.Add(Me.LabelSys)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(657, 136)
        Me.Panel2.TabIndex = 1
        '
        'txtSaveLoginLog
        '
        Me.txtSaveLoginLog.AutoSize = True
        Me.txtSaveLoginLog.Location = New System.Drawing.Point(348, 24)
        Me.txtSaveLoginLog.Name = "txtSaveLoginLog"
        Me.txtSaveLoginLog.Size = New System.Drawing.Size(96, 16)
        Me.txtSaveLoginLog.TabIndex = 28
        Me.txtSaveLoginLog.Text = "记录登录日志"
        Me.txtSaveLoginLog.UseVisualStyleBackColor = True
        '
        'txtAutoAnalyse
        '
        Me.txtAutoAnalyse.AutoSize = True
        Me.txtAutoAnalyse.Location = New System.Drawing.Point(348, 112)
        Me.txtAutoAnalyse.Name = "txtAutoAnalyse"
        Me.txtAutoAnalyse.Size = New System.Drawing.Size(156, 16)
        Me.txtAutoAnalyse.TabIndex = 27
        Me.txtAutoAnalyse.Text = "分析页自动进行数据分析"
        Me.txtAutoAnalyse.UseVisualStyleBackColor = True
        '
        'txtAutoShowWelcome
        '
        Me.txtAutoShowWelcome.AutoSize = True
        Me.txtAutoShowWelcome.Location = New System.Drawing.Point(122, 113)
        Me.txtAutoShowWelcome.Name = "txtAutoShowWelcome"
        Me.txtAutoShowWelcome.Size = New System.Drawing.Size(120, 16)
        Me.txtAutoShowWelcome.TabIndex = 26
        Me.txtAutoShowWelcome.Text = "登录后显示欢迎页"
        Me.txtAutoShowWelcome.UseVisualStyleBackColor = True
        '
        'txtCopyOkMsg
        '
        Me.txtCopyOkMsg.AutoSize = True
        Me.txtCopyOkMsg.Location = New System.Drawing.Point(348, 53)
        Me.txtCopyOkMsg.Name = "txtCopyOkMsg"
        Me.txtCopyOkMsg.Size = New System.Drawing.Size(120, 16)
        Me.txtCopyOkMsg.TabIndex = 24
        Me.txtCopyOkMsg.Text = "复制成功弹出提醒"
        Me.txtCopyOkMsg.UseVisualStyleBackColor = True
        '
        'txtAutoLoadData
        '
        Me.txtAutoLoadData.AutoSize = True
        Me.txtAutoLoadData.Location = New System.Drawing.Point(348, 82)
        Me.txtAutoLoadData.Name = "txtAutoLoadData"
        Me.txtAutoLoadData.Size = New System.Drawing.Size(132, 16)
        Me.txtAutoLoadData.TabIndex = 23
        Me.txtAutoLoadData.Text = "列表页自动载入数据"
        Me.txtAutoLoadData.UseVisualStyleBackColor = True
        '
        'txtdoubleClickCloseFrm
        '
        Me.txtdoubleClickCloseFrm.AutoSize = True
        Me.txtdoubleClickCloseFrm.Location = New System.Drawing.Point(122, 83)
        Me.txtdoubleClickCloseFrm.Name = "txtdoubleClickCloseFrm"
        Me.txtdoubleClickCloseFrm.Size = New System.Drawing.Size(132, 16)
        Me.txtdoubleClickCloseFrm.TabIndex = 22
        Me.txtdoubleClickCloseFrm.Text = "双击关闭工作台窗口"
        Me.txtdoubleClickCloseFrm.UseVisualStyleBackColor = True
        '
        'txtMsgErrDescription
        '
        Me.txtMsgErrDescription.AutoSize = True
        Me.txtMsgErrDescription.Location = New System.Drawing.Point(122, 53)
        Me.txtMsgErrDescription.Name = "txtMsgErrDescription"
        Me.txtMsgErrDescription.Size = New System.Drawing.Size(120, 16)
        Me.txtMsgErrDescription.TabIndex = 21
        Me.txtMsgErrDescription.Text = "显示详细错误消息"
        Me.txtMsgErrDescription.UseVisualStyleBackColor = True
        '
        'txtSaveLog
        '
        Me.txtSaveLog.AutoSize = True
        Me.txtSaveLog.Location = New System.Drawing.Point(122, 24)
        Me.txtSaveLog.Name = "txtSaveLog"
        Me.txtSaveLog.Size = New System.Drawing.Size(96, 16)
        Me.txtSaveLog.TabIndex = 20
        Me.txtSaveLog.Text = "记录操作日志"
        Me.txtSaveLog.UseVisualStyleBackColor = True
        '
        'LabelSys
        '
        Me.LabelSys.Location = New System.Drawing.Point(14, 22)
        Me.LabelSys.Name = "LabelSys"
        Me.LabelSys.Size = New System.Drawing.Size(100, 20)
        Me.LabelSys.TabIndex = 19
        Me.LabelSys.Text = "系统功能："
        Me.LabelSys.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtShowGUID
        '
        Me.txtShowGUID.AutoSize = True
        Me.txtShowGUID.Location = New System.Drawing.Point(122, 73)
        Me.txtShowGUID.Name = "txtShowGUID"
        Me.txtShowGUID.Size = New System.Drawing.Size(72, 16)
        Me.txtShowGUID.TabIndex = 25
        Me.txtShowGUID.Text = "显示GUID"
        Me.txtShowGUID.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.txtAccRowAddDefaultExt)
        Me.Panel3.Controls.Add(Me.txtAccRowAddDefaultPrintQuietly)
        Me.Panel3.Controls.Add(Me.txtAccRowAddDefaultPrint)
        Me.Panel3.Controls.Add(Me.LabelAccRowAdd)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 136)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(657, 66)
        Me.Panel3.TabIndex = 4
        '
        'txtAccRowAddDefaultPrintQuietly
        '
        Me.txtAccRowAddDefaultPrintQuietly.AutoSize = True
        Me.txtAccRowAddDefaultPrintQuietly.Location = New System.Drawing.Point(122, 45)
        Me.txtAccRowAddDefaultPrintQuietly.Name = "txtAccRowAddDefaultPrintQuietly"
        Me.txtAccRowAddDefaultPrintQuietly.Size = New System.Drawing.Size(96, 16)
        Me.txtAccRowAddDefaultPrintQuietly.TabIndex = 22
        Me.txtAccRowAddDefaultPrintQuietly.Text = "后台静默打印"
        Me.txtAccRowAddDefaultPrintQuietly.UseVisualStyleBackColor = True
        '
        'txtAccRowAddDefaultPrint
        '
        Me.txtAccRowAddDefaultPrint.AutoSize = True
        Me.txtAccRowAddDefaultPrint.Location = New System.Drawing.Point(122, 14)
        Me.txtAccRowAddDefaultPrint.Name = "txtAccRowAddDefaultPrint"
        Me.txtAccRowAddDefaultPrint.Size = New System.Drawing.Size(72, 16)
        Me.txtAccRowAddDefaultPrint.TabIndex = 21
        Me.txtAccRowAddDefaultPrint.Text = "默认打印"
        Me.txtAccRowAddDefaultPrint.UseVisualStyleBackColor = True
        '
        'LabelAccRowAdd
        '
        Me.LabelAccRowAdd.Location = New System.Drawing.Point(14, 12)
        Me.LabelAccRowAdd.Name = "LabelAccRowAdd"
        Me.LabelAccRowAdd.Size = New System.Drawing.Size(100, 20)
        Me.LabelAccRowAdd.TabIndex = 20
        Me.LabelAccRowAdd.Text = "单据录入："
        Me.LabelAccRowAdd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.txtAccRowZeroHilite)
        Me.Panel4.Controls.Add(Me.txtShowAddTime)
        Me.Panel4.Controls.Add(Me.txtShowGUID)
        Me.Panel4.Controls.Add(Me.txtShowLastTime)
        Me.Panel4.Controls.Add(Me.txtAccRowZMinus)
        Me.Panel4.Controls.Add(Me.txtAccRowRedHilite)
        Me.Panel4.Controls.Add(Me.LabelShowData)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(0, 202)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(657, 97)
        Me.Panel4.TabIndex = 5
        '
        'txtAccRowZeroHilite
        '
        Me.txtAccRowZeroHilite.AutoSize = True
        Me.txtAccRowZeroHilite.Location = New System.Drawing.Point(348, 14)
        Me.txtAccRowZeroHilite.Name = "txtAccRowZeroHilite"
        Me.txtAccRowZeroHilite.Size = New System.Drawing.Size(132, 16)
        Me.txtAccRowZeroHilite.TabIndex = 28
        Me.txtAccRowZeroHilite.Text = "金额为零的醒目显示"
        Me.txtAccRowZeroHilite.UseVisualStyleBackColor = True
        '
        'txtShowAddTime
        '
        Me.txtShowAddTime.AutoSize = True
        Me.txtShowAddTime.Location = New System.Drawing.Point(348, 44)
        Me.txtShowAddTime.Name = "txtShowAddTime"
        Me.txtShowAddTime.Size = New System.Drawing.Size(96, 16)
        Me.txtShowAddTime.TabIndex = 27
        Me.txtShowAddTime.Text = "显示新增时间"
        Me.txtShowAddTime.UseVisualStyleBackColor = True
        '
        'txtShowLastTime
        '
        Me.txtShowLastTime.AutoSize = True
        Me.txtShowLastTime.Location = New System.Drawing.Point(122, 44)
        Me.txtShowLastTime.Name = "txtShowLastTime"
        Me.txtShowLastTime.Size = New System.Drawing.Size(96, 16)
        Me.txtShowLastTime.TabIndex = 23
        Me.txtShowLastTime.Text = "显示更新时间"
        Me.txtShowLastTime.UseVisualStyleBackColor = True
        '
        'txtAccRowZMinus
        '
        Me.txtAccRowZMinus.AutoSize = True
        Me.txtAccRowZMinus.Location = New System.Drawing.Point(348, 73)
        Me.txtAccRowZMinus.Name = "txtAccRowZMinus"
        Me.txtAccRowZMinus.Size = New System.Drawing.Size(144, 16)
        Me.txtAccRowZMinus.TabIndex = 26
        Me.txtAccRowZMinus.Text = "应支、支出显示为负数"
        Me.txtAccRowZMinus.UseVisualStyleBackColor = True
        '
        'txtAccRowRedHilite
        '
        Me.txtAccRowRedHilite.AutoSize = True
        Me.txtAccRowRedHilite.Location = New System.Drawing.Point(122, 14)
        Me.txtAccRowRedHilite.Name = "txtAccRowRedHilite"
        Me.txtAccRowRedHilite.Size = New System.Drawing.Size(96, 16)
        Me.txtAccRowRedHilite.TabIndex = 25
        Me.txtAccRowRedHilite.Text = "红冲醒目显示"
        Me.txtAccRowRedHilite.UseVisualStyleBackColor = True
        '
        'LabelShowData
        '
        Me.LabelShowData.Location = New System.Drawing.Point(14, 11)
        Me.LabelShowData.Name = "LabelShowData"
        Me.LabelShowData.Size = New System.Drawing.Size(100, 20)
        Me.LabelShowData.TabIndex = 21
        Me.LabelShowData.Text = "数据显示："
        Me.LabelShowData.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.LabelDayIntervalUnit)
        Me.Panel1.Controls.Add(Me.LabelPageSizeUnit)
        Me.Panel1.Controls.Add(Me.txtDayInterval)
        Me.Panel1.Controls.Add(Me.LabelDayInterval)
        Me.Panel1.Controls.Add(Me.txtPageSize)
        Me.Panel1.Controls.Add(Me.LabelPageSize)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 299)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(657, 78)
        Me.Panel1.TabIndex = 6
        '
        'LabelDayIntervalUnit
        '
        Me.LabelDayIntervalUnit.AutoSize = True
        Me.LabelDayIntervalUnit.Location = New System.Drawing.Point(206, 51)
        Me.LabelDayIntervalUnit.Name = "LabelDayIntervalUnit"
        Me.LabelDayIntervalUnit.Size = New System.Drawing.Size(179, 12)
        Me.LabelDayIntervalUnit.TabIndex = 23
        Me.LabelDayIntervalUnit.Text = "天，建议７天，特殊值0为当日。"
        '
        'LabelPageSizeUnit
        '
        Me.LabelPageSizeUnit.AutoSize = True
        Me.LabelPageSizeUnit.Location = New System.Drawing.Point(206, 20)
        Me.LabelPageSizeUnit.Name = "LabelPageSizeUnit"
        Me.LabelPageSizeUnit.Size = New System.Drawing.Size(77, 12)
        Me.LabelPageSizeUnit.TabIndex = 22
        Me.LabelPageSizeUnit.Text = "条，建议30条"
        '
        'txtDayInterval
        '
        Me.txtDayInterval.Location = New System.Drawing.Point(122, 46)
        Me.txtDayInterval.Name = "txtDayInterval"
        Me.txtDayInterval.Size = New System.Drawing.Size(72, 21)
        Me.txtDayInterval.TabIndex = 21
        '
        'LabelDayInterval
        '
        Me.LabelDayInterval.Location = New System.Drawing.Point(16, 47)
        Me.LabelDayInterval.Name = "LabelDayInterval"
        Me.LabelDayInterval.Size = New System.Drawing.Size(100, 20)
        Me.LabelDayInterval.TabIndex = 20
        Me.LabelDayInterval.Text = "时间间隔："
        Me.LabelDayInterval.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPageSize
        '
        Me.txtPageSize.Location = New System.Drawing.Point(122, 15)
        Me.txtPageSize.Name = "txtPageSize"
        Me.txtPageSize.Size = New System.Drawing.Size(72, 21)
        Me.txtPageSize.TabIndex = 19
        '
        'LabelPageSize
        '
        Me.LabelPageSize.Location = New System.Drawing.Point(16, 15)
        Me.LabelPageSize.Name = "LabelPageSize"
        Me.LabelPageSize.Size = New System.Drawing.Size(100, 20)
        Me.LabelPageSize.TabIndex = 18
        Me.LabelPageSize.Text = "分页大小："
        Me.LabelPageSize.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAccRowAddDefaultExt
        '
        Me.txtAccRowAddDefaultExt.AutoSize = True
        Me.txtAccRowAddDefaultExt.Location = New System.Drawing.Point(348, 15)
        Me.txtAccRowAddDefaultExt.Name = "txtAccRowAddDefaultExt"
        Me.txtAccRowAddDefaultExt.Size = New System.Drawing.Size(120, 16)
        Me.txtAccRowAddDefaultExt.TabIndex = 23
        Me.txtAccRowAddDefaultExt.Text = "默认展开扩展备注"
        Me.txtAccRowAddDefaultExt.UseVisualStyleBackColor = True
        '
        'SysSetting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(657, 444)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Name = "SysSetting"
        Me.Text = "SysSetting"
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents txtdoubleClickCloseFrm As System.Windows.Forms.CheckBox
    Friend WithEvents txtMsgErrDescription As System.Windows.Forms.CheckBox
    Friend WithEvents txtSaveLog As System.Windows.Forms.CheckBox
    Friend WithEvents LabelSys As System.Windows.Forms.Label
    Friend WithEvents txtCopyOkMsg As System.Windows.Forms.CheckBox
    Friend WithEvents txtAutoLoadData As System.Windows.Forms.CheckBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents txtAccRowAddDefaultPrintQuietly As System.Windows.Forms.CheckBox
    Friend WithEvents txtAccRowAddDefaultPrint As System.Windows.Forms.CheckBox
    Friend WithEvents LabelAccRowAdd As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents txtShowLastTime As System.Windows.Forms.CheckBox
    Friend WithEvents txtAccRowZMinus As System.Windows.Forms.CheckBox
    Friend WithEvents txtAccRowRedHilite As System.Windows.Forms.CheckBox
    Friend WithEvents LabelShowData As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents LabelDayIntervalUnit As System.Windows.Forms.Label
    Friend WithEvents LabelPageSizeUnit As System.Windows.Forms.Label
    Friend WithEvents txtDayInterval As System.Windows.Forms.TextBox
    Friend WithEvents LabelDayInterval As System.Windows.Forms.Label
    Friend WithEvents txtPageSize As System.Windows.Forms.TextBox
    Friend WithEvents LabelPageSize As System.Windows.Forms.Label
    Friend WithEvents txtShowAddTime As System.Windows.Forms.CheckBox
    Friend WithEvents txtShowGUID As System.Windows.Forms.CheckBox
    Friend WithEvents txtAutoShowWelcome As System.Windows.Forms.CheckBox
    Friend WithEvents txtAutoAnalyse As System.Windows.Forms.CheckBox
    Friend WithEvents txtAccRowZeroHilite As System.Windows.Forms.CheckBox
    Friend WithEvents txtSaveLoginLog As System.Windows.Forms.CheckBox
    Friend WithEvents txtAccRowAddDefaultExt As System.Windows.Forms.CheckBox
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AccCourseAdd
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
        Me.btnExit = New System.Windows.Forms.Button
        Me.GroupBoxAes = New System.Windows.Forms.GroupBox
        Me.txtsseColumn = New System.Windows.Forms.TextBox
        Me.LabelsseColumn = New System.Windows.Forms.Label
        Me.GroupBoxBase = New System.Windows.Forms.GroupBox
        Me.txtFKey = New System.Windows.Forms.ComboBox
        Me.LabelFKey = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtRemark = New System.Windows.Forms.TextBox
        Me.LabelRemark = New System.Windows.Forms.Label
        Me.txtTitle = New System.Windows.Forms.TextBox
        Me.LabelTitle = New System.Windows.Forms.Label
        Me.btnSave = New System.Windows.Forms.Button
        Me.GroupBoxAes.SuspendLayout()
        Me.GroupBoxBase.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(271, 376)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(93, 28)
        Me.btnExit.TabIndex = 13
        Me.btnExit.Text = "取 消"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'GroupBoxAes
        '
        Me.GroupBoxAes.Controls.Add(Me.txtsseColumn)
        Me.GroupBoxAes.Controls.Add(Me.LabelsseColumn)
        Me.GroupBoxAes.Location = New System.Drawing.Point(45, 227)
        Me.GroupBoxAes.Name = "GroupBoxAes"
        Me.GroupBoxAes.Size = New System.Drawing.Size(404, 125)
        Me.GroupBoxAes.TabIndex = 12
        Me.GroupBoxAes.TabStop = False
        Me.GroupBoxAes.Text = "数据强加密："
        '
        'txtsseColumn
        '
        Me.txtsseColumn.Location = New System.Drawing.Point(99, 24)
        Me.txtsseColumn.Multiline = True
        Me.txtsseColumn.Name = "txtsseColumn"
        Me.txtsseColumn.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtsseColumn.Size = New System.Drawing.Size(244, 87)
        Me.txtsseColumn.TabIndex = 9
        '
        'LabelsseColumn
        '
        Me.LabelsseColumn.Location = New System.Drawing.Point(4, 26)
        Me.LabelsseColumn.Name = "LabelsseColumn"
        Me.LabelsseColumn.Size = New System.Drawing.Size(92, 18)
        Me.LabelsseColumn.TabIndex = 8
        Me.LabelsseColumn.Text = "加密内容："
        Me.LabelsseColumn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBoxBase
        '
        Me.GroupBoxBase.Controls.Add(Me.txtFKey)
        Me.GroupBoxBase.Controls.Add(Me.LabelFKey)
        Me.GroupBoxBase.Controls.Add(Me.Label4)
        Me.GroupBoxBase.Controls.Add(Me.txtRemark)
        Me.GroupBoxBase.Controls.Add(Me.LabelRemark)
        Me.GroupBoxBase.Controls.Add(Me.txtTitle)
        Me.GroupBoxBase.Controls.Add(Me.LabelTitle)
        Me.GroupBoxBase.Location = New System.Drawing.Point(45, 25)
        Me.GroupBoxBase.Name = "GroupBoxBase"
        Me.GroupBoxBase.Size = New System.Drawing.Size(404, 188)
        Me.GroupBoxBase.TabIndex = 11
        Me.GroupBoxBase.TabStop = False
        Me.GroupBoxBase.Text = "基本信息："
        '
        'txtFKey
        '
        Me.txtFKey.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtFKey.FormattingEnabled = True
        Me.txtFKey.Location = New System.Drawing.Point(99, 38)
        Me.txtFKey.Name = "txtFKey"
        Me.txtFKey.Size = New System.Drawing.Size(244, 20)
        Me.txtFKey.TabIndex = 10
        '
        'LabelFKey
        '
        Me.LabelFKey.Location = New System.Drawing.Point(3, 38)
        Me.LabelFKey.Name = "LabelFKey"
        Me.LabelFKey.Size = New System.Drawing.Size(94, 17)
        Me.LabelFKey.TabIndex = 9
        Me.LabelFKey.Text = "父目录："
        Me.LabelFKey.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Red
        Me.Label4.Location = New System.Drawing.Point(349, 89)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(11, 12)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "*"
        '
        'txtRemark
        '
        Me.txtRemark.Location = New System.Drawing.Point(99, 121)
        Me.txtRemark.Multiline = True
        Me.txtRemark.Name = "txtRemark"
        Me.txtRemark.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtRemark.Size = New System.Drawing.Size(244, 53)
        Me.txtRemark.TabIndex = 7
        '
        'LabelRemark
        '
        Me.LabelRemark.Location = New System.Drawing.Point(4, 123)
        Me.LabelRemark.Name = "LabelRemark"
        Me.LabelRemark.Size = New System.Drawing.Size(92, 18)
        Me.LabelRemark.TabIndex = 6
        Me.LabelRemark.Text = "备注："
        Me.LabelRemark.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTitle
        '
        Me.txtTitle.Location = New System.Drawing.Point(99, 85)
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(244, 21)
        Me.txtTitle.TabIndex = 3
        '
        'LabelTitle
        '
        Me.LabelTitle.Location = New System.Drawing.Point(2, 87)
        Me.LabelTitle.Name = "LabelTitle"
        Me.LabelTitle.Size = New System.Drawing.Size(94, 17)
        Me.LabelTitle.TabIndex = 2
        Me.LabelTitle.Text = "名称："
        Me.LabelTitle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnSave
        '
        Me.btnSave.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnSave.Location = New System.Drawing.Point(144, 376)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(98, 29)
        Me.btnSave.TabIndex = 10
        Me.btnSave.Text = "保 存"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'AccCourseAdd
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(517, 454)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.GroupBoxAes)
        Me.Controls.Add(Me.GroupBoxBase)
        Me.Controls.Add(Me.btnSave)
        Me.Name = "AccCourseAdd"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "新增通用科目"
        Me.GroupBoxAes.ResumeLayout(False)
        Me.GroupBoxAes.PerformLayout()
        Me.GroupBoxBase.ResumeLayout(False)
        Me.GroupBoxBase.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents GroupBoxAes As System.Windows.Forms.GroupBox
    Friend WithEvents txtsseColumn As System.Windows.Forms.TextBox
    Friend WithEvents LabelsseColumn As System.Windows.Forms.Label
    Friend WithEvents GroupBoxBase As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtRemark As System.Windows.Forms.TextBox
    Friend WithEvents LabelRemark As System.Windows.Forms.Label
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents LabelTitle As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents LabelFKey As System.Windows.Forms.Label
    Friend WithEvents txtFKey As System.Windows.Forms.ComboBox
End Class

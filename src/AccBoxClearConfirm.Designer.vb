<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AccBoxClearConfirm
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
        Me.BtnBin = New System.Windows.Forms.Button()
        Me.delAccBoxData = New System.Windows.Forms.CheckBox()
        Me.delAccBoxBase = New System.Windows.Forms.CheckBox()
        Me.LabelExp = New System.Windows.Forms.Label()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'BtnBin
        '
        Me.BtnBin.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnBin.Location = New System.Drawing.Point(102, 175)
        Me.BtnBin.Name = "BtnBin"
        Me.BtnBin.Size = New System.Drawing.Size(86, 31)
        Me.BtnBin.TabIndex = 0
        Me.BtnBin.Text = "确定清理"
        Me.BtnBin.UseVisualStyleBackColor = True
        '
        'delAccBoxData
        '
        Me.delAccBoxData.AutoSize = True
        Me.delAccBoxData.Location = New System.Drawing.Point(46, 76)
        Me.delAccBoxData.Name = "delAccBoxData"
        Me.delAccBoxData.Size = New System.Drawing.Size(108, 16)
        Me.delAccBoxData.TabIndex = 1
        Me.delAccBoxData.Text = "清除账套内数据"
        Me.delAccBoxData.UseVisualStyleBackColor = True
        '
        'delAccBoxBase
        '
        Me.delAccBoxBase.AutoSize = True
        Me.delAccBoxBase.Location = New System.Drawing.Point(46, 109)
        Me.delAccBoxBase.Name = "delAccBoxBase"
        Me.delAccBoxBase.Size = New System.Drawing.Size(96, 16)
        Me.delAccBoxBase.TabIndex = 2
        Me.delAccBoxBase.Text = "同时删除账套"
        Me.delAccBoxBase.UseVisualStyleBackColor = True
        '
        'LabelExp
        '
        Me.LabelExp.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LabelExp.ForeColor = System.Drawing.Color.DarkRed
        Me.LabelExp.Location = New System.Drawing.Point(21, 9)
        Me.LabelExp.Name = "LabelExp"
        Me.LabelExp.Size = New System.Drawing.Size(335, 47)
        Me.LabelExp.TabIndex = 3
        Me.LabelExp.Text = "确定执行清除操作吗？清除后是不可恢复的。"
        Me.LabelExp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BtnCancel
        '
        Me.BtnCancel.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnCancel.Location = New System.Drawing.Point(200, 175)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(86, 31)
        Me.BtnCancel.TabIndex = 4
        Me.BtnCancel.Text = "取消"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'AccBoxClearConfirm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(382, 222)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.LabelExp)
        Me.Controls.Add(Me.delAccBoxBase)
        Me.Controls.Add(Me.delAccBoxData)
        Me.Controls.Add(Me.BtnBin)
        Me.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AccBoxClearConfirm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "确认"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BtnBin As System.Windows.Forms.Button
    Friend WithEvents delAccBoxData As System.Windows.Forms.CheckBox
    Friend WithEvents delAccBoxBase As System.Windows.Forms.CheckBox
    Friend WithEvents LabelExp As System.Windows.Forms.Label
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
End Class

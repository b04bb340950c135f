<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AccAccInfo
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
        Me.LabelExp = New System.Windows.Forms.Label()
        Me.txtExp = New System.Windows.Forms.TextBox()
        Me.resetExit = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LabelExp
        '
        Me.LabelExp.Location = New System.Drawing.Point(0, 28)
        Me.LabelExp.Name = "LabelExp"
        Me.LabelExp.Size = New System.Drawing.Size(89, 22)
        Me.LabelExp.TabIndex = 0
        Me.LabelExp.Text = "备注："
        Me.LabelExp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtExp
        '
        Me.txtExp.Location = New System.Drawing.Point(95, 30)
        Me.txtExp.Multiline = True
        Me.txtExp.Name = "txtExp"
        Me.txtExp.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtExp.Size = New System.Drawing.Size(290, 115)
        Me.txtExp.TabIndex = 10
        '
        'resetExit
        '
        Me.resetExit.Location = New System.Drawing.Point(222, 168)
        Me.resetExit.Name = "resetExit"
        Me.resetExit.Size = New System.Drawing.Size(93, 28)
        Me.resetExit.TabIndex = 15
        Me.resetExit.Text = "重 置"
        Me.resetExit.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnSave.Location = New System.Drawing.Point(95, 168)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(98, 29)
        Me.btnSave.TabIndex = 14
        Me.btnSave.Text = "保 存"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'AccAccInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(448, 237)
        Me.Controls.Add(Me.resetExit)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.txtExp)
        Me.Controls.Add(Me.LabelExp)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AccAccInfo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "账务信息"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelExp As System.Windows.Forms.Label
    Friend WithEvents resetExit As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Public WithEvents txtExp As System.Windows.Forms.TextBox
End Class

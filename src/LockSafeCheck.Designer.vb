<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LockSafeCheck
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
        Me.txtPwd = New System.Windows.Forms.TextBox
        Me.LabelPwd = New System.Windows.Forms.Label
        Me.btnCheck = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'txtPwd
        '
        Me.txtPwd.Location = New System.Drawing.Point(103, 37)
        Me.txtPwd.Name = "txtPwd"
        Me.txtPwd.Size = New System.Drawing.Size(169, 21)
        Me.txtPwd.TabIndex = 14
        Me.txtPwd.UseSystemPasswordChar = True
        '
        'LabelPwd
        '
        Me.LabelPwd.Location = New System.Drawing.Point(8, 37)
        Me.LabelPwd.Name = "LabelPwd"
        Me.LabelPwd.Size = New System.Drawing.Size(92, 21)
        Me.LabelPwd.TabIndex = 16
        Me.LabelPwd.Text = "登录密码："
        Me.LabelPwd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnCheck
        '
        Me.btnCheck.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnCheck.Location = New System.Drawing.Point(103, 80)
        Me.btnCheck.Name = "btnCheck"
        Me.btnCheck.Size = New System.Drawing.Size(87, 27)
        Me.btnCheck.TabIndex = 15
        Me.btnCheck.Text = "验 证"
        Me.btnCheck.UseVisualStyleBackColor = True
        '
        'LockSafeCheck
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(334, 144)
        Me.Controls.Add(Me.txtPwd)
        Me.Controls.Add(Me.LabelPwd)
        Me.Controls.Add(Me.btnCheck)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "LockSafeCheck"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "frm_LockSafeCheck"
        Me.Text = "锁定"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtPwd As System.Windows.Forms.TextBox
    Friend WithEvents LabelPwd As System.Windows.Forms.Label
    Friend WithEvents btnCheck As System.Windows.Forms.Button
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SettingSpace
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
        Me.PictureBoxFrm = New System.Windows.Forms.PictureBox()
        Me.ConfigPageBox = New System.Windows.Forms.PictureBox()
        CType(Me.PictureBoxFrm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ConfigPageBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBoxFrm
        '
        Me.PictureBoxFrm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBoxFrm.Location = New System.Drawing.Point(0, 24)
        Me.PictureBoxFrm.Name = "PictureBoxFrm"
        Me.PictureBoxFrm.Size = New System.Drawing.Size(646, 418)
        Me.PictureBoxFrm.TabIndex = 22
        Me.PictureBoxFrm.TabStop = False
        Me.PictureBoxFrm.Tag = "Frm_AccTypeUpdSpace"
        '
        'ConfigPageBox
        '
        Me.ConfigPageBox.Dock = System.Windows.Forms.DockStyle.Top
        Me.ConfigPageBox.Location = New System.Drawing.Point(0, 0)
        Me.ConfigPageBox.Name = "ConfigPageBox"
        Me.ConfigPageBox.Size = New System.Drawing.Size(646, 24)
        Me.ConfigPageBox.TabIndex = 21
        Me.ConfigPageBox.TabStop = False
        '
        'SettingSpace
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(646, 442)
        Me.Controls.Add(Me.PictureBoxFrm)
        Me.Controls.Add(Me.ConfigPageBox)
        Me.Name = "SettingSpace"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SettingSpace"
        CType(Me.PictureBoxFrm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ConfigPageBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents PictureBoxFrm As System.Windows.Forms.PictureBox
    Public WithEvents ConfigPageBox As System.Windows.Forms.PictureBox
End Class

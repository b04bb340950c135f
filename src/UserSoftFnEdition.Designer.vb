<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UserSoftFnEdition
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LabelFnEdition = New System.Windows.Forms.Label()
        Me.RadioFnStandard = New System.Windows.Forms.RadioButton()
        Me.RadioFnBasic = New System.Windows.Forms.RadioButton()
        Me.OK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.LabelFnEdition.Location = New System.Drawing.Point(20, 16)
        Me.LabelFnEdition.Name = "LabelFnEdition"
        Me.LabelFnEdition.Size = New System.Drawing.Size(260, 17)
        Me.LabelFnEdition.Text = "软件版本"
        Me.RadioFnStandard.Checked = True
        Me.RadioFnStandard.Location = New System.Drawing.Point(40, 44)
        Me.RadioFnStandard.Name = "RadioFnStandard"
        Me.RadioFnStandard.Size = New System.Drawing.Size(200, 20)
        Me.RadioFnStandard.Text = "标准版"
        Me.RadioFnBasic.Location = New System.Drawing.Point(40, 70)
        Me.RadioFnBasic.Name = "RadioFnBasic"
        Me.RadioFnBasic.Size = New System.Drawing.Size(200, 20)
        Me.RadioFnBasic.Text = "基础版"
        Me.OK.Location = New System.Drawing.Point(205, 104)
        Me.OK.Name = "OK"
        Me.OK.Size = New System.Drawing.Size(75, 23)
        Me.OK.Text = "确定"
        Me.AcceptButton = Me.OK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(300, 140)
        Me.Controls.Add(Me.LabelFnEdition)
        Me.Controls.Add(Me.RadioFnStandard)
        Me.Controls.Add(Me.RadioFnBasic)
        Me.Controls.Add(Me.OK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "UserSoftFnEdition"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents LabelFnEdition As System.Windows.Forms.Label
    Friend WithEvents RadioFnStandard As System.Windows.Forms.RadioButton
    Friend WithEvents RadioFnBasic As System.Windows.Forms.RadioButton
    Friend WithEvents OK As System.Windows.Forms.Button
End Class

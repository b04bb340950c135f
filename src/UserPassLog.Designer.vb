<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UserPassLog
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
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ColumnScPage = New System.Windows.Forms.ColumnHeader()
        Me.ColumnTitle = New System.Windows.Forms.ColumnHeader()
        Me.ColumnLSNo = New System.Windows.Forms.ColumnHeader()
        Me.ColumnTxt = New System.Windows.Forms.ColumnHeader()
        Me.ColumnAddTime = New System.Windows.Forms.ColumnHeader()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.LinkLabelPageP = New System.Windows.Forms.LinkLabel()
        Me.txtPage = New System.Windows.Forms.TextBox()
        Me.LinkLabelPageN = New System.Windows.Forms.LinkLabel()
        Me.LabelPageSize = New System.Windows.Forms.Label()
        Me.txtPageSize = New System.Windows.Forms.TextBox()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListView1
        '
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnScPage, Me.ColumnTitle, Me.ColumnLSNo, Me.ColumnTxt, Me.ColumnAddTime})
        Me.ListView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.Name = "ListView1"
        Me.ListView1.View = System.Windows.Forms.View.Details
        Me.ColumnScPage.Text = "页面"
        Me.ColumnScPage.Width = 160
        Me.ColumnTitle.Text = "标题"
        Me.ColumnTitle.Width = 160
        Me.ColumnLSNo.Text = "编号"
        Me.ColumnLSNo.Width = 100
        Me.ColumnTxt.Text = "内容"
        Me.ColumnTxt.Width = 200
        Me.ColumnAddTime.Text = "时间"
        Me.ColumnAddTime.Width = 140
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnSearch)
        Me.Panel1.Controls.Add(Me.LinkLabelPageP)
        Me.Panel1.Controls.Add(Me.txtPage)
        Me.Panel1.Controls.Add(Me.LinkLabelPageN)
        Me.Panel1.Controls.Add(Me.LabelPageSize)
        Me.Panel1.Controls.Add(Me.txtPageSize)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(784, 32)
        Me.btnSearch.Location = New System.Drawing.Point(6, 5)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(75, 23)
        Me.btnSearch.Text = "刷新"
        Me.LinkLabelPageP.Location = New System.Drawing.Point(95, 10)
        Me.LinkLabelPageP.Name = "LinkLabelPageP"
        Me.LinkLabelPageP.Size = New System.Drawing.Size(48, 16)
        Me.LinkLabelPageP.Text = "上一页"
        Me.txtPage.Location = New System.Drawing.Point(145, 6)
        Me.txtPage.Name = "txtPage"
        Me.txtPage.Size = New System.Drawing.Size(40, 21)
        Me.txtPage.Text = "1"
        Me.LinkLabelPageN.Location = New System.Drawing.Point(190, 10)
        Me.LinkLabelPageN.Name = "LinkLabelPageN"
        Me.LinkLabelPageN.Size = New System.Drawing.Size(48, 16)
        Me.LinkLabelPageN.Text = "下一页"
        Me.LabelPageSize.Location = New System.Drawing.Point(250, 10)
        Me.LabelPageSize.Name = "LabelPageSize"
        Me.LabelPageSize.Size = New System.Drawing.Size(60, 16)
        Me.LabelPageSize.Text = "每页行数"
        Me.txtPageSize.Location = New System.Drawing.Point(312, 6)
        Me.txtPageSize.Name = "txtPageSize"
        Me.txtPageSize.Size = New System.Drawing.Size(40, 21)
        '
        'UserPassLog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 461)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "UserPassLog"
        Me.Text = "日志"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ColumnScPage As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnTitle As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnLSNo As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnTxt As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnAddTime As System.Windows.Forms.ColumnHeader
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Public WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents LinkLabelPageP As System.Windows.Forms.LinkLabel
    Friend WithEvents txtPage As System.Windows.Forms.TextBox
    Friend WithEvents LinkLabelPageN As System.Windows.Forms.LinkLabel
    Friend WithEvents LabelPageSize As System.Windows.Forms.Label
    Friend WithEvents txtPageSize As System.Windows.Forms.TextBox
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UserSlt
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UserSlt))
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtIsEncrypt = New System.Windows.Forms.CheckBox()
        Me.txtIsPrecise = New System.Windows.Forms.CheckBox()
        Me.txtKeyWords = New System.Windows.Forms.TextBox()
        Me.txtSchType = New System.Windows.Forms.ComboBox()
        Me.LabelSchType = New System.Windows.Forms.Label()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnSlt = New System.Windows.Forms.Button()
        Me.PanelPage = New System.Windows.Forms.Panel()
        Me.txtPageSize = New System.Windows.Forms.TextBox()
        Me.LabelPageSize = New System.Windows.Forms.Label()
        Me.txtPage = New System.Windows.Forms.TextBox()
        Me.LinkLabelPageN = New System.Windows.Forms.LinkLabel()
        Me.LinkLabelPageP = New System.Windows.Forms.LinkLabel()
        Me.PicBoxPageP = New System.Windows.Forms.PictureBox()
        Me.PicBoxPageN = New System.Windows.Forms.PictureBox()
        Me.PicBoxPageLast = New System.Windows.Forms.PictureBox()
        Me.PicBoxPageFirst = New System.Windows.Forms.PictureBox()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.PanelPage.SuspendLayout()
        CType(Me.PicBoxPageP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBoxPageN, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBoxPageLast, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBoxPageFirst, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ListView1
        '
        Me.ListView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView1.Location = New System.Drawing.Point(0, 45)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(765, 336)
        Me.ListView1.TabIndex = 3
        Me.ListView1.UseCompatibleStateImageBehavior = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.txtIsEncrypt)
        Me.Panel1.Controls.Add(Me.txtIsPrecise)
        Me.Panel1.Controls.Add(Me.txtKeyWords)
        Me.Panel1.Controls.Add(Me.txtSchType)
        Me.Panel1.Controls.Add(Me.LabelSchType)
        Me.Panel1.Controls.Add(Me.btnSearch)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(765, 45)
        Me.Panel1.TabIndex = 4
        '
        'txtIsEncrypt
        '
        Me.txtIsEncrypt.AutoSize = True
        Me.txtIsEncrypt.Location = New System.Drawing.Point(601, 13)
        Me.txtIsEncrypt.Name = "txtIsEncrypt"
        Me.txtIsEncrypt.Size = New System.Drawing.Size(96, 16)
        Me.txtIsEncrypt.TabIndex = 7
        Me.txtIsEncrypt.Text = "搜索加密内容"
        Me.txtIsEncrypt.UseVisualStyleBackColor = True
        '
        'txtIsPrecise
        '
        Me.txtIsPrecise.AutoSize = True
        Me.txtIsPrecise.Location = New System.Drawing.Point(513, 13)
        Me.txtIsPrecise.Name = "txtIsPrecise"
        Me.txtIsPrecise.Size = New System.Drawing.Size(72, 16)
        Me.txtIsPrecise.TabIndex = 6
        Me.txtIsPrecise.Text = "精确搜索"
        Me.txtIsPrecise.UseVisualStyleBackColor = True
        '
        'txtKeyWords
        '
        Me.txtKeyWords.Location = New System.Drawing.Point(189, 12)
        Me.txtKeyWords.Name = "txtKeyWords"
        Me.txtKeyWords.Size = New System.Drawing.Size(227, 21)
        Me.txtKeyWords.TabIndex = 3
        '
        'txtSchType
        '
        Me.txtSchType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtSchType.FormattingEnabled = True
        Me.txtSchType.Location = New System.Drawing.Point(85, 12)
        Me.txtSchType.Name = "txtSchType"
        Me.txtSchType.Size = New System.Drawing.Size(88, 20)
        Me.txtSchType.TabIndex = 1
        '
        'LabelSchType
        '
        Me.LabelSchType.Location = New System.Drawing.Point(12, 12)
        Me.LabelSchType.Name = "LabelSchType"
        Me.LabelSchType.Size = New System.Drawing.Size(75, 23)
        Me.LabelSchType.TabIndex = 2
        Me.LabelSchType.Text = "搜索类型："
        Me.LabelSchType.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnSearch
        '
        Me.btnSearch.AutoSize = True
        Me.btnSearch.Location = New System.Drawing.Point(429, 9)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(63, 22)
        Me.btnSearch.TabIndex = 0
        Me.btnSearch.Text = "搜 索"
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btnSlt)
        Me.Panel2.Controls.Add(Me.PanelPage)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 381)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(765, 36)
        Me.Panel2.TabIndex = 10
        '
        'btnSlt
        '
        Me.btnSlt.Location = New System.Drawing.Point(26, 7)
        Me.btnSlt.Name = "btnSlt"
        Me.btnSlt.Size = New System.Drawing.Size(68, 23)
        Me.btnSlt.TabIndex = 1
        Me.btnSlt.Text = "选 择"
        Me.btnSlt.UseVisualStyleBackColor = True
        '
        'PanelPage
        '
        Me.PanelPage.Controls.Add(Me.txtPageSize)
        Me.PanelPage.Controls.Add(Me.LabelPageSize)
        Me.PanelPage.Controls.Add(Me.txtPage)
        Me.PanelPage.Controls.Add(Me.LinkLabelPageN)
        Me.PanelPage.Controls.Add(Me.LinkLabelPageP)
        Me.PanelPage.Controls.Add(Me.PicBoxPageP)
        Me.PanelPage.Controls.Add(Me.PicBoxPageN)
        Me.PanelPage.Controls.Add(Me.PicBoxPageLast)
        Me.PanelPage.Controls.Add(Me.PicBoxPageFirst)
        Me.PanelPage.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelPage.Location = New System.Drawing.Point(378, 0)
        Me.PanelPage.Name = "PanelPage"
        Me.PanelPage.Size = New System.Drawing.Size(387, 36)
        Me.PanelPage.TabIndex = 0
        '
        'txtPageSize
        '
        Me.txtPageSize.Location = New System.Drawing.Point(112, 8)
        Me.txtPageSize.Name = "txtPageSize"
        Me.txtPageSize.Size = New System.Drawing.Size(39, 21)
        Me.txtPageSize.TabIndex = 12
        Me.txtPageSize.Text = "20"
        '
        'LabelPageSize
        '
        Me.LabelPageSize.Location = New System.Drawing.Point(15, 12)
        Me.LabelPageSize.Name = "LabelPageSize"
        Me.LabelPageSize.Size = New System.Drawing.Size(102, 15)
        Me.LabelPageSize.TabIndex = 13
        Me.LabelPageSize.Text = "分页大小："
        Me.LabelPageSize.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPage
        '
        Me.txtPage.Location = New System.Drawing.Point(302, 7)
        Me.txtPage.Name = "txtPage"
        Me.txtPage.Size = New System.Drawing.Size(41, 21)
        Me.txtPage.TabIndex = 6
        Me.txtPage.Text = "1"
        '
        'LinkLabelPageN
        '
        Me.LinkLabelPageN.AutoSize = True
        Me.LinkLabelPageN.Location = New System.Drawing.Point(243, 12)
        Me.LinkLabelPageN.Name = "LinkLabelPageN"
        Me.LinkLabelPageN.Size = New System.Drawing.Size(41, 12)
        Me.LinkLabelPageN.TabIndex = 5
        Me.LinkLabelPageN.TabStop = True
        Me.LinkLabelPageN.Text = "下一页"
        '
        'LinkLabelPageP
        '
        Me.LinkLabelPageP.AutoSize = True
        Me.LinkLabelPageP.Location = New System.Drawing.Point(191, 12)
        Me.LinkLabelPageP.Name = "LinkLabelPageP"
        Me.LinkLabelPageP.Size = New System.Drawing.Size(41, 12)
        Me.LinkLabelPageP.TabIndex = 4
        Me.LinkLabelPageP.TabStop = True
        Me.LinkLabelPageP.Text = "上一页"
        '
        'PicBoxPageP
        '
        Me.PicBoxPageP.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBoxPageP.Image = CType(resources.GetObject("PicBoxPageP.Image"), System.Drawing.Image)
        Me.PicBoxPageP.Location = New System.Drawing.Point(185, 7)
        Me.PicBoxPageP.Name = "PicBoxPageP"
        Me.PicBoxPageP.Size = New System.Drawing.Size(6, 24)
        Me.PicBoxPageP.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicBoxPageP.TabIndex = 3
        Me.PicBoxPageP.TabStop = False
        '
        'PicBoxPageN
        '
        Me.PicBoxPageN.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBoxPageN.Image = CType(resources.GetObject("PicBoxPageN.Image"), System.Drawing.Image)
        Me.PicBoxPageN.Location = New System.Drawing.Point(284, 7)
        Me.PicBoxPageN.Name = "PicBoxPageN"
        Me.PicBoxPageN.Size = New System.Drawing.Size(6, 24)
        Me.PicBoxPageN.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicBoxPageN.TabIndex = 2
        Me.PicBoxPageN.TabStop = False
        '
        'PicBoxPageLast
        '
        Me.PicBoxPageLast.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBoxPageLast.Image = CType(resources.GetObject("PicBoxPageLast.Image"), System.Drawing.Image)
        Me.PicBoxPageLast.Location = New System.Drawing.Point(349, 12)
        Me.PicBoxPageLast.Name = "PicBoxPageLast"
        Me.PicBoxPageLast.Size = New System.Drawing.Size(17, 12)
        Me.PicBoxPageLast.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicBoxPageLast.TabIndex = 1
        Me.PicBoxPageLast.TabStop = False
        '
        'PicBoxPageFirst
        '
        Me.PicBoxPageFirst.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBoxPageFirst.Image = CType(resources.GetObject("PicBoxPageFirst.Image"), System.Drawing.Image)
        Me.PicBoxPageFirst.Location = New System.Drawing.Point(163, 7)
        Me.PicBoxPageFirst.Name = "PicBoxPageFirst"
        Me.PicBoxPageFirst.Size = New System.Drawing.Size(8, 24)
        Me.PicBoxPageFirst.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicBoxPageFirst.TabIndex = 0
        Me.PicBoxPageFirst.TabStop = False
        '
        'UserSlt
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(765, 417)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "UserSlt"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "选择客户"
        Me.TopMost = True
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.PanelPage.ResumeLayout(False)
        Me.PanelPage.PerformLayout()
        CType(Me.PicBoxPageP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBoxPageN, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBoxPageLast, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBoxPageFirst, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtKeyWords As System.Windows.Forms.TextBox
    Friend WithEvents txtSchType As System.Windows.Forms.ComboBox
    Friend WithEvents LabelSchType As System.Windows.Forms.Label
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents PanelPage As System.Windows.Forms.Panel
    Friend WithEvents txtPage As System.Windows.Forms.TextBox
    Friend WithEvents LinkLabelPageN As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabelPageP As System.Windows.Forms.LinkLabel
    Friend WithEvents PicBoxPageP As System.Windows.Forms.PictureBox
    Friend WithEvents PicBoxPageN As System.Windows.Forms.PictureBox
    Friend WithEvents PicBoxPageLast As System.Windows.Forms.PictureBox
    Friend WithEvents PicBoxPageFirst As System.Windows.Forms.PictureBox
    Friend WithEvents txtIsEncrypt As System.Windows.Forms.CheckBox
    Friend WithEvents txtIsPrecise As System.Windows.Forms.CheckBox
    Friend WithEvents btnSlt As System.Windows.Forms.Button
    Friend WithEvents txtPageSize As System.Windows.Forms.TextBox
    Friend WithEvents LabelPageSize As System.Windows.Forms.Label
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AccTypeItemAnalyse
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
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Me.txtBoxKey = New System.Windows.Forms.ComboBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.LabelAccBox = New System.Windows.Forms.Label()
        Me.txtmType = New System.Windows.Forms.ComboBox()
        Me.txtDateEnd = New System.Windows.Forms.DateTimePicker()
        Me.BtnBegin = New System.Windows.Forms.Button()
        Me.LabelTimeW = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtDateStart = New System.Windows.Forms.DateTimePicker()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusTitle = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Panel1.SuspendLayout()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtBoxKey
        '
        Me.txtBoxKey.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtBoxKey.FormattingEnabled = True
        Me.txtBoxKey.Location = New System.Drawing.Point(67, 13)
        Me.txtBoxKey.Name = "txtBoxKey"
        Me.txtBoxKey.Size = New System.Drawing.Size(121, 20)
        Me.txtBoxKey.TabIndex = 17
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.txtBoxKey)
        Me.Panel1.Controls.Add(Me.LabelAccBox)
        Me.Panel1.Controls.Add(Me.txtmType)
        Me.Panel1.Controls.Add(Me.txtDateEnd)
        Me.Panel1.Controls.Add(Me.BtnBegin)
        Me.Panel1.Controls.Add(Me.LabelTimeW)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txtDateStart)
        Me.Panel1.Controls.Add(Me.ShapeContainer1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 22)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(728, 45)
        Me.Panel1.TabIndex = 6
        '
        'LabelAccBox
        '
        Me.LabelAccBox.Location = New System.Drawing.Point(7, 13)
        Me.LabelAccBox.Name = "LabelAccBox"
        Me.LabelAccBox.Size = New System.Drawing.Size(63, 23)
        Me.LabelAccBox.TabIndex = 16
        Me.LabelAccBox.Text = "账套："
        Me.LabelAccBox.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtmType
        '
        Me.txtmType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtmType.FormattingEnabled = True
        Me.txtmType.Location = New System.Drawing.Point(478, 12)
        Me.txtmType.Name = "txtmType"
        Me.txtmType.Size = New System.Drawing.Size(89, 20)
        Me.txtmType.TabIndex = 7
        '
        'txtDateEnd
        '
        Me.txtDateEnd.CustomFormat = "yyyy-MM-dd"
        Me.txtDateEnd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txtDateEnd.Location = New System.Drawing.Point(374, 12)
        Me.txtDateEnd.Name = "txtDateEnd"
        Me.txtDateEnd.Size = New System.Drawing.Size(87, 21)
        Me.txtDateEnd.TabIndex = 1
        '
        'BtnBegin
        '
        Me.BtnBegin.Location = New System.Drawing.Point(587, 11)
        Me.BtnBegin.Name = "BtnBegin"
        Me.BtnBegin.Size = New System.Drawing.Size(65, 23)
        Me.BtnBegin.TabIndex = 4
        Me.BtnBegin.Text = "分析"
        Me.BtnBegin.UseVisualStyleBackColor = True
        '
        'LabelTimeW
        '
        Me.LabelTimeW.Location = New System.Drawing.Point(182, 13)
        Me.LabelTimeW.Name = "LabelTimeW"
        Me.LabelTimeW.Size = New System.Drawing.Size(79, 23)
        Me.LabelTimeW.TabIndex = 3
        Me.LabelTimeW.Text = "时间范围："
        Me.LabelTimeW.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(360, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(11, 12)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "-"
        '
        'txtDateStart
        '
        Me.txtDateStart.CustomFormat = "yyyy-MM-dd"
        Me.txtDateStart.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txtDateStart.Location = New System.Drawing.Point(267, 12)
        Me.txtDateStart.Name = "txtDateStart"
        Me.txtDateStart.Size = New System.Drawing.Size(87, 21)
        Me.txtDateStart.TabIndex = 0
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(728, 45)
        Me.ShapeContainer1.TabIndex = 5
        Me.ShapeContainer1.TabStop = False
        '
        'LineShape1
        '
        Me.LineShape1.BorderColor = System.Drawing.SystemColors.AppWorkspace
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 3
        Me.LineShape1.X2 = 224
        Me.LineShape1.Y1 = 41
        Me.LineShape1.Y2 = 41
        '
        'Chart1
        '
        ChartArea1.Name = "ChartArea1"
        Me.Chart1.ChartAreas.Add(ChartArea1)
        Me.Chart1.Dock = System.Windows.Forms.DockStyle.Fill
        Legend1.Name = "Legend1"
        Me.Chart1.Legends.Add(Legend1)
        Me.Chart1.Location = New System.Drawing.Point(0, 67)
        Me.Chart1.Name = "Chart1"
        Series1.ChartArea = "ChartArea1"
        Series1.Legend = "Legend1"
        Series1.Name = "Series1"
        Me.Chart1.Series.Add(Series1)
        Me.Chart1.Size = New System.Drawing.Size(728, 413)
        Me.Chart1.TabIndex = 7
        Me.Chart1.Text = "Chart1"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Dock = System.Windows.Forms.DockStyle.Top
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusTitle, Me.ToolStripStatusLabel2, Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 0)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.StatusStrip1.Size = New System.Drawing.Size(728, 22)
        Me.StatusStrip1.TabIndex = 9
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusTitle
        '
        Me.ToolStripStatusTitle.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ToolStripStatusTitle.Name = "ToolStripStatusTitle"
        Me.ToolStripStatusTitle.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.ToolStripStatusTitle.Size = New System.Drawing.Size(50, 17)
        Me.ToolStripStatusTitle.Text = "Title"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(647, 17)
        Me.ToolStripStatusLabel2.Spring = True
        Me.ToolStripStatusLabel2.Text = " "
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripStatusLabel1.Image = Global.WelmeFen.My.Resources.Resources.close2
        Me.ToolStripStatusLabel1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolStripStatusLabel1.IsLink = True
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(16, 17)
        Me.ToolStripStatusLabel1.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        '
        'AccTypeItemAnalyse
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(728, 480)
        Me.Controls.Add(Me.Chart1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Name = "AccTypeItemAnalyse"
        Me.Text = "AccTypeItemAnalyse"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents txtBoxKey As System.Windows.Forms.ComboBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents LabelAccBox As System.Windows.Forms.Label
    Friend WithEvents txtmType As System.Windows.Forms.ComboBox
    Friend WithEvents txtDateEnd As System.Windows.Forms.DateTimePicker
    Friend WithEvents BtnBegin As System.Windows.Forms.Button
    Friend WithEvents LabelTimeW As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtDateStart As System.Windows.Forms.DateTimePicker
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents Chart1 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusTitle As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
End Class

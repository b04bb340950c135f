<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Summary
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
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea
        Dim ChartArea3 As System.Windows.Forms.DataVisualization.Charting.ChartArea
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Legend2 As System.Windows.Forms.DataVisualization.Charting.Legend
        Dim Legend3 As System.Windows.Forms.DataVisualization.Charting.Legend
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series3 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series4 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        ChartArea2 = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Legend2 = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series5 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        ChartArea3 = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Legend3 = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series6 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtTopN = New System.Windows.Forms.TextBox()
        Me.LabelTopN = New System.Windows.Forms.Label()
        Me.BtnBegin = New System.Windows.Forms.Button()
        Me.LabelTimeW = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtDateEnd = New System.Windows.Forms.DateTimePicker()
        Me.txtDateStart = New System.Windows.Forms.DateTimePicker()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.ChartAccRow = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.ChartAccBox = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.ChartAccCourse = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.ChartAccRow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChartAccBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChartAccCourse, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.txtTopN)
        Me.Panel1.Controls.Add(Me.LabelTopN)
        Me.Panel1.Controls.Add(Me.BtnBegin)
        Me.Panel1.Controls.Add(Me.LabelTimeW)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txtDateEnd)
        Me.Panel1.Controls.Add(Me.txtDateStart)
        Me.Panel1.Controls.Add(Me.ShapeContainer1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(896, 45)
        Me.Panel1.TabIndex = 1
        '
        'txtTopN
        '
        Me.txtTopN.Location = New System.Drawing.Point(833, 11)
        Me.txtTopN.Name = "txtTopN"
        Me.txtTopN.Size = New System.Drawing.Size(51, 21)
        Me.txtTopN.TabIndex = 9
        Me.txtTopN.Text = "10"
        '
        'LabelTopN
        '
        Me.LabelTopN.Location = New System.Drawing.Point(720, 13)
        Me.LabelTopN.Name = "LabelTopN"
        Me.LabelTopN.Size = New System.Drawing.Size(107, 21)
        Me.LabelTopN.TabIndex = 8
        Me.LabelTopN.Text = "摘取数量："
        Me.LabelTopN.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnBegin
        '
        Me.BtnBegin.Location = New System.Drawing.Point(428, 10)
        Me.BtnBegin.Name = "BtnBegin"
        Me.BtnBegin.Size = New System.Drawing.Size(65, 23)
        Me.BtnBegin.TabIndex = 4
        Me.BtnBegin.Text = "分析"
        Me.BtnBegin.UseVisualStyleBackColor = True
        '
        'LabelTimeW
        '
        Me.LabelTimeW.Location = New System.Drawing.Point(6, 12)
        Me.LabelTimeW.Name = "LabelTimeW"
        Me.LabelTimeW.Size = New System.Drawing.Size(79, 23)
        Me.LabelTimeW.TabIndex = 3
        Me.LabelTimeW.Text = "时间范围："
        Me.LabelTimeW.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(245, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(11, 12)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "-"
        '
        'txtDateEnd
        '
        Me.txtDateEnd.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.txtDateEnd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txtDateEnd.Location = New System.Drawing.Point(262, 12)
        Me.txtDateEnd.Name = "txtDateEnd"
        Me.txtDateEnd.Size = New System.Drawing.Size(145, 21)
        Me.txtDateEnd.TabIndex = 1
        '
        'txtDateStart
        '
        Me.txtDateStart.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.txtDateStart.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txtDateStart.Location = New System.Drawing.Point(91, 12)
        Me.txtDateStart.Name = "txtDateStart"
        Me.txtDateStart.Size = New System.Drawing.Size(145, 21)
        Me.txtDateStart.TabIndex = 0
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(896, 45)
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
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoScroll = True
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.ChartAccRow, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.ChartAccBox, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ChartAccCourse, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 45)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33334!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(896, 561)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'ChartAccRow
        '
        Me.ChartAccRow.BorderlineColor = System.Drawing.SystemColors.ActiveBorder
        Me.ChartAccRow.BorderlineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        ChartArea1.Name = "ChartArea1"
        Me.ChartAccRow.ChartAreas.Add(ChartArea1)
        Me.TableLayoutPanel1.SetColumnSpan(Me.ChartAccRow, 2)
        Me.ChartAccRow.Dock = System.Windows.Forms.DockStyle.Fill
        Legend1.Name = "Legend1"
        Me.ChartAccRow.Legends.Add(Legend1)
        Me.ChartAccRow.Location = New System.Drawing.Point(3, 283)
        Me.ChartAccRow.Name = "ChartAccRow"
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
        Series1.EmptyPointStyle.MarkerSize = 3
        Series1.Legend = "Legend1"
        Series1.LegendText = "收"
        Series1.Name = "Series1"
        Series2.ChartArea = "ChartArea1"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
        Series2.Legend = "Legend1"
        Series2.LegendText = "支"
        Series2.Name = "Series2"
        Series3.ChartArea = "ChartArea1"
        Series3.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
        Series3.Legend = "Legend1"
        Series3.LegendText = "应收"
        Series3.Name = "Series3"
        Series4.ChartArea = "ChartArea1"
        Series4.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
        Series4.Legend = "Legend1"
        Series4.LegendText = "应支"
        Series4.Name = "Series4"
        Me.ChartAccRow.Series.Add(Series1)
        Me.ChartAccRow.Series.Add(Series2)
        Me.ChartAccRow.Series.Add(Series3)
        Me.ChartAccRow.Series.Add(Series4)
        Me.ChartAccRow.Size = New System.Drawing.Size(890, 275)
        Me.ChartAccRow.TabIndex = 9
        Me.ChartAccRow.Text = "收、支、应收、应支"
        '
        'ChartAccBox
        '
        Me.ChartAccBox.BorderlineColor = System.Drawing.SystemColors.ActiveBorder
        Me.ChartAccBox.BorderlineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        ChartArea2.Name = "ChartArea1"
        Me.ChartAccBox.ChartAreas.Add(ChartArea2)
        Me.ChartAccBox.Dock = System.Windows.Forms.DockStyle.Fill
        Legend2.Name = "Legend1"
        Me.ChartAccBox.Legends.Add(Legend2)
        Me.ChartAccBox.Location = New System.Drawing.Point(3, 3)
        Me.ChartAccBox.Name = "ChartAccBox"
        Series5.ChartArea = "ChartArea1"
        Series5.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Bar
        Series5.EmptyPointStyle.MarkerSize = 3
        Series5.Legend = "Legend1"
        Series5.Name = "Series1"
        Me.ChartAccBox.Series.Add(Series5)
        Me.ChartAccBox.Size = New System.Drawing.Size(442, 274)
        Me.ChartAccBox.TabIndex = 2
        Me.ChartAccBox.Text = "账套Top排行棒"
        '
        'ChartAccCourse
        '
        Me.ChartAccCourse.BorderlineColor = System.Drawing.SystemColors.ActiveBorder
        Me.ChartAccCourse.BorderlineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        ChartArea3.Name = "ChartArea1"
        Me.ChartAccCourse.ChartAreas.Add(ChartArea3)
        Me.ChartAccCourse.Dock = System.Windows.Forms.DockStyle.Fill
        Legend3.Name = "Legend1"
        Me.ChartAccCourse.Legends.Add(Legend3)
        Me.ChartAccCourse.Location = New System.Drawing.Point(451, 3)
        Me.ChartAccCourse.Name = "ChartAccCourse"
        Series6.ChartArea = "ChartArea1"
        Series6.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Bar
        Series6.EmptyPointStyle.MarkerSize = 3
        Series6.Legend = "Legend1"
        Series6.Name = "Series1"
        Me.ChartAccCourse.Series.Add(Series6)
        Me.ChartAccCourse.Size = New System.Drawing.Size(442, 274)
        Me.ChartAccCourse.TabIndex = 3
        Me.ChartAccCourse.Text = "项目Top排行棒"
        '
        'Summary
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(896, 606)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "Summary"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "Frm_Summary"
        Me.Text = "摘要"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.ChartAccRow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChartAccBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChartAccCourse, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtDateEnd As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtDateStart As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LabelTimeW As System.Windows.Forms.Label
    Friend WithEvents BtnBegin As System.Windows.Forms.Button
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ChartAccRow As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents ChartAccBox As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents ChartAccCourse As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents txtTopN As System.Windows.Forms.TextBox
    Friend WithEvents LabelTopN As System.Windows.Forms.Label
End Class

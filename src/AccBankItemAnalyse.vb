''' <summary>
''' Form that charts, as a spline, the daily sum of eMoney from AccAccRecord for one bank key and
''' the logged-in user over a chosen date range, optionally filtered by mType and box key. Load sets
''' up the date pickers and the two combo boxes, applies the language captions, and runs the
''' analysis at once when UserSoftSettings.AutoAnalyse is 1. accRankList rebuilds the chart and runs
''' the grouped query; the Begin button runs it again with the current filters. The bankKey field is
''' read by the query but never assigned here, so callers set it before the form loads.
''' </summary>
Public Class AccBankItemAnalyse
    Inherits System.Windows.Forms.Form

    Friend bankKey As String

    Private Sub AccBoxAnalyse_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.ToolStripStatusTitle.Text = Me.Text
        '-------起始开始时间
        With Me.txtDateStart
            ' The start date defaults to DayInterval days before today: with DayInterval 7, the
            ' range covers the last seven days up to today. The yyyy-MM-dd format matters because
            ' accRankList parses the picker text back with CDate.
            .Value = Date.Now.Date.AddDays(-UserSoftSettings.DayInterval)
            .Format = DateTimePickerFormat.Custom
            .CustomFormat = "yyyy-MM-dd"
        End With
        '-------结束时间
        With Me.txtDateEnd
            .Value = Today
            .Format = DateTimePickerFormat.Custom
            .CustomFormat = "yyyy-MM-dd"
        End With
        mTypeSltList(Me.txtmType, True, True, True, False, False)
        ' Selecting index 0 needs the fill call to have added at least one item, or setting it
        ' throws.
        Me.txtmType.SelectedIndex = 0
        txtBoxKeyList(Me.txtBoxKey)
        Me.txtBoxKey.SelectedIndex = 0
        If UserSoftSettings.AutoAnalyse = 1 Then
            Call Me.accRankList()
        End If
        Me.ToolStripStatusLabel1.Image = My.Resources.close1
        Call LoadFrmLanguage()
    End Sub
    Public Sub LoadFrmLanguage()
        Me.LabelAccBox.Text = GetLanguageData("Caption", "/Root/sFrm/AccBox/myBase")
        SetObjFontGUI(Me.LabelAccBox, "/Root/sFrm/AccBox/myBase")
        SetObjFontGUI(Me.txtBoxKey, "/Root/sFrm/AccBox/myBase")
        Me.LabelTimeW.Text = GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/Label.DT")
        SetObjFontGUI(Me.LabelTimeW, "/Root/sPbcOpn/FrmCry/Label.DT")
        Me.BtnBegin.Text = GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/Analyse")
        SetObjFontGUI(Me.BtnBegin, "/Root/sPbcOpn/FrmCry/Analyse")

    End Sub

    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint
        With Me.LineShape1
            .X1 = 0
            .X2 = Me.Width
            ' The separator line is drawn horizontally 4 pixels above the panel's bottom edge,
            ' across the full form width, and is recomputed on every repaint so it follows
            ' resizing.
            .Y1 = Me.Panel1.Height - 4
            .Y2 = .Y1
            .BorderColor = SystemColors.ActiveBorder
        End With
    End Sub

    Public Sub accRankList()
        Dim scriptWhereboxKey As String
        Dim scriptWheremType As String
        Dim scriptWherebankKey As String
        Dim gItem As GwItem
        Dim keyString As String
        With Me.Chart1
            ' The area and the series are cleared and rebuilt on each call, so repeated analyses
            ' do not stack old points or areas.
            .ChartAreas.Clear()
            Dim dayArea As New DataVisualization.Charting.ChartArea("accRank")
            .ChartAreas.Add(dayArea)
            .ChartAreas(0).AxisX.LineWidth = 1 '坐标轴的宽度
            .ChartAreas(0).AxisX.MajorGrid.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Dot '设置标线样式
            .ChartAreas(0).AxisX.MajorGrid.LineColor = SystemColors.Control
            .ChartAreas(0).AxisX.MajorTickMark.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Solid '大刻度.MajorTickMark  小刻度.MinorTickMark
            .ChartAreas(0).AxisX.MajorTickMark.LineColor = Color.Gray
            .ChartAreas(0).AxisX.MajorTickMark.Enabled = True 'MajorTickMark
            .ChartAreas(0).AxisX.MajorTickMark.Size = 1
            .ChartAreas(0).AxisX.MinorTickMark.Enabled = True
            .ChartAreas(0).AxisX.MinorTickMark.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Solid
            .ChartAreas(0).AxisX.MinorTickMark.LineColor = Color.Gray
            .ChartAreas(0).AxisX.MinorTickMark.Size = 0.5
            .ChartAreas(0).AxisX.Enabled = DataVisualization.Charting.AxisEnabled.True 'AxisX轴显示
            .ChartAreas(0).AxisX.LabelAutoFitMaxFontSize = 9 'ChartArea.AxisX.LabelAutoFitMaxFontSize A轴坐标自适应字体大小'
            ' X values are day indices, so an interval of 5 puts a label on every fifth day.
            .ChartAreas(0).AxisX.Interval = 5
            .ChartAreas(0).AxisY.LineWidth = 1 '坐标轴的宽度
            .ChartAreas(0).AxisY.MajorGrid.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Dot '设置标线样式
            .ChartAreas(0).AxisY.MajorGrid.LineColor = SystemColors.Control
            .ChartAreas(0).AxisY.MajorTickMark.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Solid '大刻度.MajorTickMark  小刻度.MinorTickMark
            .ChartAreas(0).AxisY.MajorTickMark.LineColor = Color.Gray
            .ChartAreas(0).AxisY.MajorTickMark.Enabled = True 'MajorTickMark
            .ChartAreas(0).AxisY.MajorTickMark.Size = 1
            .ChartAreas(0).AxisY.MinorTickMark.Enabled = True
            .ChartAreas(0).AxisY.MinorTickMark.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Solid
            .ChartAreas(0).AxisY.MinorTickMark.LineColor = Color.Gray
            .ChartAreas(0).AxisY.MinorTickMark.Size = 0.5
            .ChartAreas(0).AxisY.Enabled = DataVisualization.Charting.AxisEnabled.True 'AxisY轴显示
            .ChartAreas(0).AxisY.LabelAutoFitMaxFontSize = 9 'ChartArea.AxisY.LabelAutoFitMaxFontSize A轴坐标自适应字体大小'
            ' Legend 0 must already exist on the chart, because only areas and series are
            ' recreated here.
            .Legends.Item(0).Font = New Font("", 9, FontStyle.Bold)
            .Series.Clear()
            Dim daySpline As New DataVisualization.Charting.Series("daySpline")
            daySpline.ChartType = DataVisualization.Charting.SeriesChartType.Spline
            daySpline.BorderWidth = 3
            daySpline.LegendText = SysPublic.ClearNullValue(GetLanguageData("t", "/Root/sFrm/Analyse/Data/Data.1"))
            .Series.Add(daySpline)
            Dim i
            Dim sql As String
            Dim n As Date
            scriptWherebankKey = ""
            ' The bank-key condition is always present. The optional conditions each end in "And"
            ' so they chain straight into the date clause.
            scriptWherebankKey = " AccAccRecord.bankKey='" & SysPublic.SafeRequest(Me.bankKey, 1, 0) & "' And "

            keyString = ""
            If Me.txtmType.SelectedIndex >= 0 Then
                gItem = TryCast(Me.txtmType.Items(Me.txtmType.SelectedIndex), GwItem)
                If gItem IsNot Nothing Then
                    keyString = gItem.value
                End If
            End If
            ' A blank mType value adds no condition, so all mTypes are summed.
            scriptWheremType = IIf(SysPublic.IsBlank(keyString), "", " AccAccRecord.mType='" & SysPublic.SafeRequest(keyString, 1, 0) & "' And ")

            keyString = ""
            If Me.txtBoxKey.SelectedIndex >= 0 Then
                gItem = TryCast(Me.txtBoxKey.Items(Me.txtBoxKey.SelectedIndex), GwItem)
                If gItem IsNot Nothing Then
                    keyString = gItem.value
                End If
            End If
            ' A blank box key or the value "all" in any case drops the box filter.
            scriptWhereboxKey = IIf(SysPublic.IsBlank(keyString) Or LCase(keyString) = "all", "", " AccAccRecord.BoxKey='" & SysPublic.SafeRequest(keyString, 1, 0) & "' And ")

            ' Rows come back grouped by AccDay in ascending order, with one summed eSum per day.
            sql = "Select AccDay,sum(eMoney) as eSum From AccAccRecord Where " & scriptWherebankKey & scriptWheremType & scriptWhereboxKey & " (AccAccRecord.AccDay Between '" & _
            FormatSqlDateTime(SysPublic.SafeRequest(Me.txtDateStart.Text, 1, 0)) & "' And '" & _
            FormatSqlDateTime(SysPublic.SafeRequest(Me.txtDateEnd.Text, 1, 0)) & _
            "') And PassId='" & SysPublic.SafeRequest(LoginUser.PassID, 1, 0) & "' Group By AccDay order by AccDay Asc"
            ' Results are indexed as (column, row): column 0 is AccDay and column 1 is eSum. When
            ' the result is not an array, no points are added and the legend gets no total.
            i = GetRsRows(sql)
            If IsArray(i) Then
                Dim accResult As Double = 0
                Dim K_Day
                Dim K_i As Long
                Dim moneyValue As Double
                Dim dateValue As Date
                n = CDate(Me.txtDateStart.Text)
                ' One point is added per calendar day, including both ends. A start three days
                ' before the end gives X values 0 to 3, so four points, each starting at zero so
                ' days without records still appear.
                For K_i = 0 To DateDiff("d", n, Me.txtDateEnd.Text)
                    .Series("daySpline").Points.AddXY(K_i, 0)
                    ' The series was just cleared, so the index of the point just added equals
                    ' K_i.
                    .Series("daySpline").Points(K_i).AxisLabel = n.AddDays(K_i).ToShortDateString
                    ' Every result row is scanned for every day and matched by short date string.
                    ' A day with no matching row keeps its zero value.
                    For K_Day = 0 To UBound(i, 2)
                        moneyValue = SysPublic.BitValue(i(1, K_Day).ToString)
                        dateValue = SysPublic.ClearNullValue(i(0, K_Day))
                        If dateValue.ToShortDateString = n.AddDays(K_i).ToShortDateString Then
                            .Series("daySpline").Points(K_i).SetValueY(moneyValue)
                            ' Only rows whose day falls inside the plotted range add to the total
                            ' shown in the legend.
                            accResult = accResult + moneyValue
                        End If
                    Next
                Next
                ' The grand total is appended to the legend text. For example, daily sums of 10
                ' and 5 make the legend end in "(15)".
                daySpline.LegendText = daySpline.LegendText & "(" & accResult & ")"
            End If
            .Legends.Item(0).Docking = DataVisualization.Charting.Docking.Top

        End With
    End Sub

    Private Sub BtnBegin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBegin.Click
        Call Me.accRankList()
    End Sub

    ''' <summary>
    ''' The status-bar label works as a close button, and the two mouse handlers below swap its
    ''' image on hover.
    ''' </summary>
    Private Sub ToolStripStatusLabel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripStatusLabel1.Click
        Me.Close()
    End Sub

    Private Sub ToolStripStatusLabel1_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripStatusLabel1.MouseEnter
        ToolStripStatusLabel1.Image = My.Resources.close2
    End Sub

    Private Sub ToolStripStatusLabel1_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripStatusLabel1.MouseLeave
        ToolStripStatusLabel1.Image = My.Resources.close1
    End Sub
End Class

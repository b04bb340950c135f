' Builds three charts of account records for the logged-in user over the range set by two date
' pickers. The first is a daily spline of totals for each mType value. The other two are bar
' rankings of totals per box and per course. Loading sets a default range and then calls the Begin
' handler directly. That handler, and every later click, rebuilds each chart from fresh SQL
' queries whose rows come back from ConnMod.GetRsRows as a column-by-row array. Every chart gets
' one series for each of the mType values 's', 'z', 'ys' and 'yz', and the course chart is built
' and shown only when Settings.UserSoftFn.OpenUser is 1.
Imports GatherWealthSysPublicNet
Public Class Summary

    ''' <summary>
    ''' Joins the MDI parent sFrame and registers a page tab under Me.Tag, the same key Form_Closing
    ''' uses to remove it. The range runs from midnight DayInterval days ago up to the current
    ''' moment. The Begin handler then runs so the charts are filled without a click, and the
    ''' entrance effect and captions come after it.
    ''' </summary>
    Private Sub Form_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = sFrame
        sFrame.AddPageTabItem(Me.Tag, Me.Text)

        With txtDateStart
            ' Date.Now.Date drops the time part, so the start is always midnight; with DayInterval
            ' 7 it is midnight a week before today, and with 0 it is midnight today.
            .Value = Date.Now.Date.AddDays(-Settings.UserSoftSettings.DayInterval)
            .Format = DateTimePickerFormat.Custom
            ' The chart methods read the pickers' Text, which follows this custom format, and pass
            ' it both into the SQL and into CDate and DateDiff, so changing the format changes
            ' what reaches the queries.
            .CustomFormat = "yyyy-MM-dd HH:mm:ss"
        End With
        With txtDateEnd
            ' The end keeps the current time of day, so records stamped earlier today still fall
            ' inside the range.
            .Value = Now()
            .Format = DateTimePickerFormat.Custom
            .CustomFormat = "yyyy-MM-dd HH:mm:ss"
        End With
        ' The handler ignores its arguments, so passing EventArgs.Empty behaves exactly like a
        ' user click.
        BtnBegin_Click(BtnBegin, EventArgs.Empty)
        SysNet.FormEffect(Me, "in", Settings.SoftLocationSetting.FrmEffect)
        LoadFrmLanguage()
    End Sub

    ''' <summary>
    ''' Sets captions and fonts from the language data by path key. Chart titles and legend texts
    ''' are fetched inside each chart method instead, so they change only when the charts are
    ''' rebuilt.
    ''' </summary>
    Public Sub LoadFrmLanguage()
        LabelTopN.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Summary/DT.N")
        SysLanguageNet.SetObjFontGUI(LabelTopN, "/Root/sFrm/Summary/DT.N")
        SysLanguageNet.SetObjFontGUI(txtTopN, "/Root/sFrm/Summary/DT.N")

        ' The time label and the Begin button reuse keys under /Root/sPbcOpn/FrmCry rather than
        ' this form's own /Root/sFrm/Summary path.
        LabelTimeW.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/Label.DT")
        SysLanguageNet.SetObjFontGUI(LabelTimeW, "/Root/sPbcOpn/FrmCry/Label.DT")
        BtnBegin.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/Analyse")
        SysLanguageNet.SetObjFontGUI(BtnBegin, "/Root/sPbcOpn/FrmCry/Analyse")
    End Sub

    ''' <summary>
    ''' Plays the exit effect and then removes the tab that Form_Load registered under the same Tag.
    ''' </summary>
    Private Sub Form_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        SysNet.FormEffect(Me, "out", Settings.SoftLocationSetting.FrmEffect)
        sFrame.DelPageTabItem(Me.Tag)
    End Sub

    ''' <summary>
    ''' Runs on every repaint of Panel1, so the separator and the TopN controls follow the form as
    ''' it is resized. The line spans from X 0 to the form width and stays horizontal because Y1 is
    ''' copied into Y2. txtTopN sits 10 pixels in from the panel's right edge; for a panel 400 wide
    ''' and a box 60 wide, the box starts at X 330.
    ''' </summary>
    Private Sub Panel1_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint
        With LineShape1
            .X1 = 0 : .X2 = Me.Width : .Y2 = .Y1
            .BorderColor = SystemColors.ActiveBorder
        End With
        With txtTopN
            .Location = New Point(Panel1.Width - .Width - 10, .Location.Y)
        End With
        With LabelTopN
            ' The label is placed flush against the left side of txtTopN, so it depends on the box
            ' having been moved just above; the two steps must stay in this order.
            .Location = New Point(txtTopN.Location.X - .Width, .Location.Y)
        End With
    End Sub

    ''' <summary>
    ''' Rebuilds every chart from the current picker and TopN values. Each chart method clears its
    ''' own areas and series first, so repeated clicks replace the earlier series instead of
    ''' stacking new ones on top.
    ''' </summary>
    Private Sub BtnBegin_Click(sender As System.Object, e As System.EventArgs) Handles BtnBegin.Click
        AccBoxRankList()
        ' For any OpenUser value other than 1, the course chart is hidden and not queried, so it
        ' keeps whatever it showed before.
        If Settings.UserSoftFn.OpenUser = 1 Then
            ChartAccCourse.Visible = True
            AccCourseRankList()
        Else
            ChartAccCourse.Visible = False
        End If
        AccRowRankList()
    End Sub

    ''' <summary>
    ''' Draws one spline per mType value, with a point for every day in the range; days without
    ''' records stay at 0. Each series runs its own grouped query, then walks the days and scans
    ''' every returned row for one whose AccDay falls on that day, so the work grows as days times
    ''' rows. Each legend ends with the sum of the matched values in parentheses.
    ''' </summary>
    Sub AccRowRankList()
        With ChartAccRow
            ' The area is dropped and recreated as RankArea, so Item(0) below always refers to
            ' this fresh area.
            .ChartAreas.Clear()
            Dim RankArea As New DataVisualization.Charting.ChartArea("RankArea")
            .ChartAreas.Add(RankArea)

            With .ChartAreas.Item(0)
                ' The axis title goes through ClearNullValue, the same call used on every language
                ' lookup in this file.
                .AxisY.Title = SysPublic.ClearNullValue(SysLanguageNet.GetLanguageData("t", "/Root/sFrm/Analyse/Data/Data.2"))
                .AxisX.LineWidth = 1 : .AxisX.MajorGrid.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Dot : .AxisX.MajorGrid.LineColor = SystemColors.Control
                .AxisX.MajorTickMark.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Solid : .AxisX.MajorTickMark.LineColor = Color.Gray : .AxisX.MajorTickMark.Enabled = True : .AxisX.MajorTickMark.Size = 1.0#
                .AxisX.MinorTickMark.Enabled = True : .AxisX.MinorTickMark.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Solid : .AxisX.MinorTickMark.LineColor = Color.Gray : .AxisX.MinorTickMark.Size = 0.5!
                ' An interval of 5 labels every fifth day, which keeps long ranges readable; the
                ' ranking charts use 1 so every bar gets a label.
                .AxisX.Enabled = DataVisualization.Charting.AxisEnabled.True : .AxisX.LabelAutoFitMaxFontSize = 9 : .AxisX.Interval = 5
                .AxisY.LineWidth = 1 : .AxisY.MajorGrid.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Dot : .AxisY.MajorGrid.LineColor = SystemColors.Control
                .AxisY.MajorTickMark.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Solid : .AxisY.MajorTickMark.LineColor = Color.Gray : .AxisY.MajorTickMark.Enabled = True : .AxisY.MajorTickMark.Size = 1.0#
                .AxisY.MinorTickMark.Enabled = True : .AxisY.MinorTickMark.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Solid : .AxisY.MinorTickMark.LineColor = Color.Gray : .AxisY.MinorTickMark.Size = 0.5!
                .AxisY.Enabled = DataVisualization.Charting.AxisEnabled.True : .AxisY.LabelAutoFitMaxFontSize = 9
            End With


            ' Legends(0) must already exist on the chart, because only the areas and series are
            ' recreated here; Series.Clear leaves the legend and this font in place.
            .Legends(0).Font = New Font("", 9, FontStyle.Bold)
            ' Clearing removes the previous run's series, which lets the fixed names daySpline to
            ' daySpline4 be added again.
            .Series.Clear()

            Dim ChartHelper As DataVisualization.Charting.Series

#Region "====== 收入 ======"
            ' Later steps look this series up by name through Series.Item, so each name must stay
            ' unique within the chart.
            ChartHelper = New DataVisualization.Charting.Series("daySpline")
            ChartHelper.ChartType = DataVisualization.Charting.SeriesChartType.Spline
            ChartHelper.BorderWidth = 3
            ' The legend text set here gets the total appended once the points are filled.
            ChartHelper.LegendText = SysPublic.ClearNullValue(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Acc.mType/mType.s/mType.s.1"))
            .Series.Add(ChartHelper)

            Dim sSql As String
            Dim xRs
            ' Selects AccDay as column 0 and the grouped total as column 1, and the loop below
            ' reads the rows by those positions. The four queries in this method differ only in
            ' their mType value.
            sSql = "Select AccDay,sum(eMoney) as eSum From AccAccRecord Where mType='s' and (AccAccRecord.AccDay Between '" & MainMod.FormatSqlDateTime(SysPublic.SafeRequest(txtDateStart.Text, 1, 0)) & "' And '" & MainMod.FormatSqlDateTime(SysPublic.SafeRequest(txtDateEnd.Text, 1, 0)) & "')  And PassId='" & SysPublic.SafeRequest(Settings.LoginUser.PassID, 1, 0) & "' Group By AccDay order by AccDay Asc"
            xRs = ConnMod.GetRsRows(sSql)

            ' When GetRsRows returns anything other than an array, the series keeps no points and
            ' its legend gets no total.
            If IsArray(xRs) Then
                Dim Rec, RecCount
                Dim Day As Long, StartDay As Date, DataDay As Date, eSum As Double
                Dim xSum As Double = 0
                ' CDate reparses the picker text, time included; only the day offset matters
                ' below, because matching compares short date strings.
                StartDay = CDate(txtDateStart.Text)
                ' DateDiff gives the whole days between start and end. With the default start at
                ' midnight seven days back and the end at the current time it returns 7, so Day
                ' runs from 0 to 7 and eight points are drawn, the last for today. An end a day or
                ' more before the start gives a negative count and no points.
                For Day = 0 To DateDiff("d", StartDay, txtDateEnd.Text)
                    ' Each day gets a 0 point first, so the point index always equals Day and
                    ' Points(Day) below reaches the right point.
                    .Series.Item("daySpline").Points.AddXY(Day, 0)
                    ' The label uses the machine's short date format, the same format the
                    ' comparison below relies on.
                    .Series.Item("daySpline").Points(Day).AxisLabel = StartDay.AddDays(Day).ToShortDateString
                    ' UBound over dimension 2 gives the last row index, because the array is laid
                    ' out column by row.
                    RecCount = UBound(xRs, 2)
                    For Rec = 0 To RecCount
                        eSum = SysPublic.BitValue(xRs(1, Rec).ToString)
                        DataDay = CDate(SysPublic.ClearNullValue(xRs(0, Rec)))
                        ' Comparing short date strings ignores the time part of AccDay, so a
                        ' record stamped at any hour is counted on its calendar day.
                        If DataDay.ToShortDateString = StartDay.AddDays(Day).ToShortDateString Then
                            ' SetValueY replaces the placeholder 0 with the day's total, and the
                            ' same amount is added to the legend sum.
                            .Series.Item("daySpline").Points(Day).SetValueY(eSum)
                            xSum = xSum + eSum
                        End If
                    Next
                Next

                ' The sum is concatenated with default number formatting, so daily totals of 120
                ' and 30.5 give a legend ending in (150.5).
                ChartHelper.LegendText = ChartHelper.LegendText & "(" & xSum & ")"

            End If
#End Region

#Region "====== 支出 ======"
            ' The 'z' series repeats the daySpline steps, with its own query and its own running
            ' total.
            ChartHelper = New DataVisualization.Charting.Series("daySpline2")
            ChartHelper.ChartType = DataVisualization.Charting.SeriesChartType.Spline
            ChartHelper.BorderWidth = 3
            ChartHelper.LegendText = SysPublic.ClearNullValue(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Acc.mType/mType.s/mType.s.2"))
            .Series.Add(ChartHelper)

            sSql = "Select AccDay,sum(eMoney) as eSum From AccAccRecord Where mType='z' and (AccAccRecord.AccDay Between '" & MainMod.FormatSqlDateTime(SysPublic.SafeRequest(txtDateStart.Text, 1, 0)) & "' And '" & MainMod.FormatSqlDateTime(SysPublic.SafeRequest(txtDateEnd.Text, 1, 0)) & "') And PassId='" & SysPublic.SafeRequest(Settings.LoginUser.PassID, 1, 0) & "' Group By AccDay order by AccDay Asc"
            xRs = ConnMod.GetRsRows(sSql)
            If IsArray(xRs) Then
                Dim Rec, RecCount
                Dim Day As Long, StartDay As Date, DataDay As Date, eSum As Double
                Dim xSum As Double = 0
                StartDay = CDate(txtDateStart.Text)
                For Day = 0 To DateDiff("d", StartDay, txtDateEnd.Text)
                    .Series.Item("daySpline2").Points.AddXY(Day, 0)
                    .Series.Item("daySpline2").Points(Day).AxisLabel = StartDay.AddDays(Day).ToShortDateString
                    RecCount = UBound(xRs, 2)
                    For Rec = 0 To RecCount
                        eSum = SysPublic.BitValue(xRs(1, Rec).ToString)
                        DataDay = CDate(SysPublic.ClearNullValue(xRs(0, Rec)))
                        If DataDay.ToShortDateString = StartDay.AddDays(Day).ToShortDateString Then
                            .Series.Item("daySpline2").Points(Day).SetValueY(eSum)
                            xSum = xSum + eSum
                        End If
                    Next
                Next
                ChartHelper.LegendText = ChartHelper.LegendText & "(" & xSum & ")"
            End If
#End Region

#Region "====== 应收 ======"

            ' The 'ys' and 'yz' series are drawn as dotted gold and green-yellow lines with no
            ' width set, which sets them apart from the two solid lines of width 3 above.
            ChartHelper = New DataVisualization.Charting.Series("daySpline3")
            ChartHelper.ChartType = DataVisualization.Charting.SeriesChartType.Spline
            ChartHelper.BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Dot
            ChartHelper.BorderColor = Color.Gold
            ChartHelper.LegendText = SysPublic.ClearNullValue(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Acc.mType/mType.y/mType.y.1"))
            .Series.Add(ChartHelper)

            ' Same query as the first series, with the mType value changed to 'ys'.
            sSql = "Select AccDay,sum(eMoney) as eSum From AccAccRecord Where mType='ys' and (AccAccRecord.AccDay Between '" & MainMod.FormatSqlDateTime(SysPublic.SafeRequest(txtDateStart.Text, 1, 0)) & "' And '" & MainMod.FormatSqlDateTime(SysPublic.SafeRequest(txtDateEnd.Text, 1, 0)) & "')  And PassId='" & SysPublic.SafeRequest(Settings.LoginUser.PassID, 1, 0) & "' Group By AccDay order by AccDay Asc"
            xRs = ConnMod.GetRsRows(sSql)
            If IsArray(xRs) Then
                Dim Rec, RecCount
                Dim Day As Long, StartDay As Date, DataDay As Date, eSum As Double
                Dim xSum As Double = 0
                StartDay = CDate(txtDateStart.Text)
                For Day = 0 To DateDiff("d", StartDay, txtDateEnd.Text)
                    .Series.Item("daySpline3").Points.AddXY(Day, 0)
                    .Series.Item("daySpline3").Points(Day).AxisLabel = StartDay.AddDays(Day).ToShortDateString
                    RecCount = UBound(xRs, 2)
                    For Rec = 0 To RecCount
                        eSum = SysPublic.BitValue(xRs(1, Rec).ToString)
                        DataDay = CDate(SysPublic.ClearNullValue(xRs(0, Rec)))
                        If DataDay.ToShortDateString = StartDay.AddDays(Day).ToShortDateString Then
                            .Series.Item("daySpline3").Points(Day).SetValueY(eSum)
                            xSum = xSum + eSum
                        End If
                    Next
                Next
                ChartHelper.LegendText = ChartHelper.LegendText & "(" & xSum & ")"
            End If
#End Region

#Region "====== 应支 ======"
            ChartHelper = New DataVisualization.Charting.Series("daySpline4")
            ChartHelper.ChartType = DataVisualization.Charting.SeriesChartType.Spline
            ChartHelper.BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Dot
            ChartHelper.BorderColor = Color.GreenYellow
            ChartHelper.LegendText = SysPublic.ClearNullValue(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Acc.mType/mType.y/mType.y.2"))
            .Series.Add(ChartHelper)

            ' Same query again, with the mType value 'yz'.
            sSql = "Select AccDay,sum(eMoney) as eSum From AccAccRecord Where mType='yz' and (AccAccRecord.AccDay Between '" & MainMod.FormatSqlDateTime(SysPublic.SafeRequest(txtDateStart.Text, 1, 0)) & "' And '" & MainMod.FormatSqlDateTime(SysPublic.SafeRequest(txtDateEnd.Text, 1, 0)) & "') And PassId='" & SysPublic.SafeRequest(Settings.LoginUser.PassID, 1, 0) & "' Group By AccDay order by AccDay Asc"
            xRs = ConnMod.GetRsRows(sSql)
            If IsArray(xRs) Then
                Dim Rec, RecCount
                Dim Day As Long, StartDay As Date, DataDay As Date, eSum As Double
                Dim xSum As Double = 0
                StartDay = CDate(txtDateStart.Text)
                For Day = 0 To DateDiff("d", StartDay, txtDateEnd.Text)
                    .Series.Item("daySpline4").Points.AddXY(Day, 0)
                    .Series.Item("daySpline4").Points(Day).AxisLabel = StartDay.AddDays(Day).ToShortDateString
                    RecCount = UBound(xRs, 2)
                    For Rec = 0 To RecCount
                        eSum = SysPublic.BitValue(xRs(1, Rec).ToString)
                        DataDay = CDate(SysPublic.ClearNullValue(xRs(0, Rec)))
                        If DataDay.ToShortDateString = StartDay.AddDays(Day).ToShortDateString Then
                            .Series.Item("daySpline4").Points(Day).SetValueY(eSum)
                            xSum = xSum + eSum
                        End If
                    Next
                Next
                ChartHelper.LegendText = ChartHelper.LegendText & "(" & xSum & ")"
            End If
#End Region
            ' The legend is docked above the plot once all four series have been added.
            .Legends(0).Docking = DataVisualization.Charting.Docking.Top
        End With
    End Sub

    '计划排行榜
    Sub AccCourseRankList()
        ' Ranks AccCourse titles by total eMoney per cueKey over the range, with one Bar series
        ' per mType value. TopN is read from the text box through BitTrueValue and handed to
        ' FormatTopSql with the template, so all four series share that one value.
        Dim TopN As Integer = SysPublic.BitTrueValue(txtTopN.Text)
        With ChartAccCourse
            .ChartAreas.Clear()
            Dim RankArea As New DataVisualization.Charting.ChartArea("RankArea")
            .ChartAreas.Add(RankArea)

            With .ChartAreas.Item(0)
                ' The Data.3 key gives this chart an axis title of its own, apart from the daily
                ' chart's Data.2 and the box chart's Data.4.
                .AxisY.Title = SysPublic.ClearNullValue(SysLanguageNet.GetLanguageData("t", "/Root/sFrm/Analyse/Data/Data.3"))
                .AxisX.LineWidth = 1 : .AxisX.MajorGrid.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Dot : .AxisX.MajorGrid.LineColor = SystemColors.Control
                .AxisX.MajorTickMark.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Solid : .AxisX.MajorTickMark.LineColor = Color.Gray : .AxisX.MajorTickMark.Enabled = True : .AxisX.MajorTickMark.Size = 1.0#
                .AxisX.MinorTickMark.Enabled = True : .AxisX.MinorTickMark.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Solid : .AxisX.MinorTickMark.LineColor = Color.Gray : .AxisX.MinorTickMark.Size = 0.5!
                ' An interval of 1 gives every bar its own axis label.
                .AxisX.Enabled = DataVisualization.Charting.AxisEnabled.True : .AxisX.LabelAutoFitMaxFontSize = 9 : .AxisX.Interval = 1
                .AxisY.LineWidth = 1 : .AxisY.MajorGrid.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Dot : .AxisY.MajorGrid.LineColor = SystemColors.Control
                .AxisY.MajorTickMark.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Solid : .AxisY.MajorTickMark.LineColor = Color.Gray : .AxisY.MajorTickMark.Enabled = True : .AxisY.MajorTickMark.Size = 1.0#
                .AxisY.MinorTickMark.Enabled = True : .AxisY.MinorTickMark.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Solid : .AxisY.MinorTickMark.LineColor = Color.Gray : .AxisY.MinorTickMark.Size = 0.5!
                .AxisY.Enabled = DataVisualization.Charting.AxisEnabled.True : .AxisY.LabelAutoFitMaxFontSize = 9
            End With

            .Legends(0).Font = New Font("", 9, FontStyle.Bold)
            .Series.Clear()

            Dim sSql As String, TmpSql As String
            Dim xRs
            ' The inner query totals eMoney per cueKey and orders the totals largest first, and
            ' the outer query joins them back to AccCourse for the Title. {$TopN} sits right after
            ' the inner Select. {$mTypeTerm} sits just before the date condition, so any text put
            ' in its place must end with And.
            TmpSql = "Select AccCourse.Title,P.eSum From AccCourse Inner Join (Select {$TopN} cueKey,sum(eMoney) as eSum From AccAccRecord Where {$mTypeTerm} (AccAccRecord.AccDay Between '" & MainMod.FormatSqlDateTime(SysPublic.SafeRequest(txtDateStart.Text, 1, 0)) & "' And '" & MainMod.FormatSqlDateTime(SysPublic.SafeRequest(txtDateEnd.Text, 1, 0)) & "')  And PassId='" & SysPublic.SafeRequest(Settings.LoginUser.PassID, 1, 0) & "' Group By cueKey order by eSum Desc) as P On P.cueKey=AccCourse.cueKey"
            ' FormatTopSql turns TopN and the template into sSql, and {$mTypeTerm} is still in
            ' sSql afterwards; each series fills it in below.
            sSql = FormatTopSql(TopN, TmpSql)
            ' These names repeat the daily chart's, which causes no clash because each chart has
            ' its own series collection.
            Dim ChartHelper As New DataVisualization.Charting.Series("daySpline")
            ChartHelper.ChartType = DataVisualization.Charting.SeriesChartType.Bar
            ChartHelper.BorderWidth = 1
            ChartHelper.LegendText = SysPublic.ClearNullValue(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Acc.mType/mType.s/mType.s.1"))
            .Series.Add(ChartHelper)

            ' ReplaceXY inserts the mType filter with its trailing And, so the WHERE clause reads
            ' mType='s' And followed by the date range.
            xRs = ConnMod.GetRsRows(SysPublic.ReplaceXY(sSql, "{$mTypeTerm}", " mType='s' And ", 1))
            If IsArray(xRs) Then
                ' The DataSet only hosts the table, and the table exists so that DefaultView can
                ' sort and filter the rows before plotting.
                Dim Rs As New DataSet("dsName"), TabHelper As DataTable : TabHelper = Rs.Tables.Add("dataTab")
                Dim Rec, RecCount
                Dim NewRow As DataRow, eSum As Double, eTitle As String
                With TabHelper
                    .Columns.Add("eTitle", GetType(System.String))
                    .Columns.Add("eSum", GetType(System.Double))

                    ' Rows are read by position: column 0 is the title and column 1 the total, in
                    ' the order of the outer Select.
                    RecCount = UBound(xRs, 2)
                    For Rec = 0 To RecCount
                        NewRow = .NewRow
                        NewRow("eTitle") = SysPublic.ClearNullValue(xRs(0, Rec).ToString)
                        NewRow("eSum") = SysPublic.BitValue(xRs(1, Rec).ToString)
                        .Rows.Add(NewRow)
                    Next

                    ' A Bar series places point 0 at the bottom of its vertical category axis, so
                    ' sorting ascending puts the largest total at the top.
                    .DefaultView.Sort = "eSum Asc"
                    ' Only positive totals are plotted. For rows (A,120), (B,0) and (C,45), the
                    ' view yields C and then A, drawn at X 0 and X 1.
                    .DefaultView.RowFilter = "eSum>0"
                End With

                ' ToTable copies the view with the sort and filter applied, so the row index here
                ' follows the sorted order and becomes the bar's X value.
                Dim Tab As DataTable : Tab = TabHelper.DefaultView.ToTable
                For RowIndex As Integer = 0 To Tab.Rows.Count - 1
                    eSum = Tab.Rows(RowIndex).Item("eSum")
                    eTitle = Tab.Rows(RowIndex).Item("eTitle").ToString
                    .Series.Item("daySpline").Points.AddXY(RowIndex, eSum)
                    ' The axis label is the title passed through xLeft with 4, while the tooltip
                    ' keeps the full title for hovering.
                    .Series.Item("daySpline").Points.Item(RowIndex).AxisLabel = SysPublic.xLeft(eTitle, 4)
                    .Series.Item("daySpline").Points.Item(RowIndex).ToolTip = eTitle
                Next

            End If


            ChartHelper = New DataVisualization.Charting.Series("daySpline2")
            ChartHelper.ChartType = DataVisualization.Charting.SeriesChartType.Bar
            ChartHelper.BorderWidth = 1
            ChartHelper.LegendText = SysPublic.ClearNullValue(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Acc.mType/mType.s/mType.s.2"))
            .Series.Add(ChartHelper)

            ' The 'z' series builds its own table from its own query, so the four series never
            ' share rows.
            xRs = ConnMod.GetRsRows(SysPublic.ReplaceXY(sSql, "{$mTypeTerm}", " mType='z' And ", 1))
            If IsArray(xRs) Then
                Dim Rs As New DataSet("dsName"), TabHelper As DataTable : TabHelper = Rs.Tables.Add("dataTab")
                Dim Rec, RecCount
                Dim NewRow As DataRow, eSum As Double, eTitle As String
                With TabHelper
                    .Columns.Add("eTitle", GetType(System.String))
                    .Columns.Add("eSum", GetType(System.Double))

                    RecCount = UBound(xRs, 2)
                    For Rec = 0 To RecCount
                        NewRow = .NewRow
                        NewRow("eTitle") = SysPublic.ClearNullValue(xRs(0, Rec).ToString)
                        NewRow("eSum") = SysPublic.BitValue(xRs(1, Rec).ToString)
                        .Rows.Add(NewRow)
                    Next

                    .DefaultView.Sort = "eSum Asc"
                    .DefaultView.RowFilter = "eSum>0"
                End With

                Dim Tab As DataTable : Tab = TabHelper.DefaultView.ToTable
                For RowIndex As Integer = 0 To Tab.Rows.Count - 1
                    eSum = Tab.Rows(RowIndex).Item("eSum")
                    eTitle = Tab.Rows(RowIndex).Item("eTitle").ToString
                    .Series.Item("daySpline2").Points.AddXY(RowIndex, eSum)
                    .Series.Item("daySpline2").Points.Item(RowIndex).AxisLabel = SysPublic.xLeft(eTitle, 4)
                    .Series.Item("daySpline2").Points.Item(RowIndex).ToolTip = eTitle
                Next

            End If


            ChartHelper = New DataVisualization.Charting.Series("daySpline3")
            ChartHelper.ChartType = DataVisualization.Charting.SeriesChartType.Bar
            ChartHelper.BorderWidth = 1
            ChartHelper.LegendText = SysPublic.ClearNullValue(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Acc.mType/mType.y/mType.y.1"))
            .Series.Add(ChartHelper)

            ' Same steps for mType 'ys'.
            xRs = ConnMod.GetRsRows(SysPublic.ReplaceXY(sSql, "{$mTypeTerm}", " mType='ys' And ", 1))
            If IsArray(xRs) Then
                Dim Rs As New DataSet("dsName"), TabHelper As DataTable : TabHelper = Rs.Tables.Add("dataTab")
                Dim Rec, RecCount
                Dim NewRow As DataRow, eSum As Double, eTitle As String
                With TabHelper
                    .Columns.Add("eTitle", GetType(System.String))
                    .Columns.Add("eSum", GetType(System.Double))

                    RecCount = UBound(xRs, 2)
                    For Rec = 0 To RecCount
                        NewRow = .NewRow
                        NewRow("eTitle") = SysPublic.ClearNullValue(xRs(0, Rec).ToString)
                        NewRow("eSum") = SysPublic.BitValue(xRs(1, Rec).ToString)
                        .Rows.Add(NewRow)
                    Next

                    .DefaultView.Sort = "eSum Asc"
                    .DefaultView.RowFilter = "eSum>0"
                End With

                Dim Tab As DataTable : Tab = TabHelper.DefaultView.ToTable
                For RowIndex As Integer = 0 To Tab.Rows.Count - 1
                    eSum = Tab.Rows(RowIndex).Item("eSum")
                    eTitle = Tab.Rows(RowIndex).Item("eTitle").ToString
                    .Series.Item("daySpline3").Points.AddXY(RowIndex, eSum)
                    .Series.Item("daySpline3").Points.Item(RowIndex).AxisLabel = SysPublic.xLeft(eTitle, 4)
                    .Series.Item("daySpline3").Points.Item(RowIndex).ToolTip = eTitle
                Next

            End If


            ChartHelper = New DataVisualization.Charting.Series("daySpline4")
            ChartHelper.ChartType = DataVisualization.Charting.SeriesChartType.Bar
            ChartHelper.BorderWidth = 1
            ChartHelper.LegendText = SysPublic.ClearNullValue(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Acc.mType/mType.y/mType.y.2"))
            .Series.Add(ChartHelper)

            ' Same steps for mType 'yz'.
            xRs = ConnMod.GetRsRows(SysPublic.ReplaceXY(sSql, "{$mTypeTerm}", " mType='yz' And ", 1))
            If IsArray(xRs) Then
                Dim Rs As New DataSet("dsName"), TabHelper As DataTable : TabHelper = Rs.Tables.Add("dataTab")
                Dim Rec, RecCount
                Dim NewRow As DataRow, eSum As Double, eTitle As String
                With TabHelper
                    .Columns.Add("eTitle", GetType(System.String))
                    .Columns.Add("eSum", GetType(System.Double))

                    RecCount = UBound(xRs, 2)
                    For Rec = 0 To RecCount
                        NewRow = .NewRow
                        NewRow("eTitle") = SysPublic.ClearNullValue(xRs(0, Rec).ToString)
                        NewRow("eSum") = SysPublic.BitValue(xRs(1, Rec).ToString)
                        .Rows.Add(NewRow)
                    Next

                    .DefaultView.Sort = "eSum Asc"
                    .DefaultView.RowFilter = "eSum>0"
                End With

                Dim Tab As DataTable : Tab = TabHelper.DefaultView.ToTable
                For RowIndex As Integer = 0 To Tab.Rows.Count - 1
                    eSum = Tab.Rows(RowIndex).Item("eSum")
                    eTitle = Tab.Rows(RowIndex).Item("eTitle").ToString
                    .Series.Item("daySpline4").Points.AddXY(RowIndex, eSum)
                    .Series.Item("daySpline4").Points.Item(RowIndex).AxisLabel = SysPublic.xLeft(eTitle, 4)
                    .Series.Item("daySpline4").Points.Item(RowIndex).ToolTip = eTitle
                Next

            End If

            ' As in the daily chart, the legend is docked above the plot once all four series
            ' exist.
            .Legends(0).Docking = DataVisualization.Charting.Docking.Top
        End With
    End Sub

    ''' <summary>
    ''' Same ranking as AccCourseRankList, but grouped by BoxKey and joined to AccBox for the
    ''' titles. Unlike the course chart, it is built on every click whatever OpenUser holds, and it
    ''' runs first in the Begin handler.
    ''' </summary>
    Sub AccBoxRankList()
        ' TopN is read again here instead of being shared, so both rankings use whatever txtTopN
        ' holds when the button is clicked.
        Dim TopN As Integer = SysPublic.BitTrueValue(txtTopN.Text)
        With ChartAccBox
            .ChartAreas.Clear()
            Dim RankArea As New DataVisualization.Charting.ChartArea("RankArea")
            .ChartAreas.Add(RankArea)

            With .ChartAreas.Item(0)
                .AxisY.Title = SysPublic.ClearNullValue(SysLanguageNet.GetLanguageData("t", "/Root/sFrm/Analyse/Data/Data.4"))
                .AxisX.LineWidth = 1 : .AxisX.MajorGrid.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Dot : .AxisX.MajorGrid.LineColor = SystemColors.Control
                .AxisX.MajorTickMark.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Solid : .AxisX.MajorTickMark.LineColor = Color.Gray : .AxisX.MajorTickMark.Enabled = True : .AxisX.MajorTickMark.Size = 1.0#
                .AxisX.MinorTickMark.Enabled = True : .AxisX.MinorTickMark.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Solid : .AxisX.MinorTickMark.LineColor = Color.Gray : .AxisX.MinorTickMark.Size = 0.5!
                .AxisX.Enabled = DataVisualization.Charting.AxisEnabled.True : .AxisX.LabelAutoFitMaxFontSize = 9 : .AxisX.Interval = 1
                .AxisY.LineWidth = 1 : .AxisY.MajorGrid.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Dot : .AxisY.MajorGrid.LineColor = SystemColors.Control
                .AxisY.MajorTickMark.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Solid : .AxisY.MajorTickMark.LineColor = Color.Gray : .AxisY.MajorTickMark.Enabled = True : .AxisY.MajorTickMark.Size = 1.0#
                .AxisY.MinorTickMark.Enabled = True : .AxisY.MinorTickMark.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Solid : .AxisY.MinorTickMark.LineColor = Color.Gray : .AxisY.MinorTickMark.Size = 0.5!
                .AxisY.Enabled = DataVisualization.Charting.AxisEnabled.True : .AxisY.LabelAutoFitMaxFontSize = 9
            End With

            .Legends(0).Font = New Font("", 9, FontStyle.Bold)
            .Series.Clear()

            Dim sSql As String, TmpSql As String
            Dim xRs
            ' Only the grouping key and the joined table differ from the course template; both
            ' placeholders work the same way.
            TmpSql = "Select AccBox.Title,P.eSum From AccBox Inner Join (Select {$TopN} BoxKey,sum(eMoney) as eSum From AccAccRecord Where {$mTypeTerm} (AccAccRecord.AccDay Between '" & MainMod.FormatSqlDateTime(SysPublic.SafeRequest(txtDateStart.Text, 1, 0)) & "' And '" & MainMod.FormatSqlDateTime(SysPublic.SafeRequest(txtDateEnd.Text, 1, 0)) & "')  And PassId='" & SysPublic.SafeRequest(Settings.LoginUser.PassID, 1, 0) & "' Group By BoxKey order by eSum Desc) as P On P.BoxKey=AccBox.BoxKey"
            ' As before, {$mTypeTerm} survives FormatTopSql and is replaced separately for each
            ' series.
            sSql = FormatTopSql(TopN, TmpSql)
            Dim ChartHelper As New DataVisualization.Charting.Series("daySpline")
            ChartHelper.ChartType = DataVisualization.Charting.SeriesChartType.Bar
            ChartHelper.BorderWidth = 1
            ChartHelper.LegendText = SysPublic.ClearNullValue(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Acc.mType/mType.s/mType.s.1"))
            .Series.Add(ChartHelper)

            ' When the query returns no array, the 's' series still shows in the legend but has no
            ' bars.
            xRs = ConnMod.GetRsRows(SysPublic.ReplaceXY(sSql, "{$mTypeTerm}", " mType='s' And ", 1))
            If IsArray(xRs) Then
                ' A fresh DataSet and table are made for each series, so one series' rows never
                ' carry into the next.
                Dim Rs As New DataSet("dsName"), TabHelper As DataTable : TabHelper = Rs.Tables.Add("dataTab")
                Dim Rec, RecCount
                Dim NewRow As DataRow, eSum As Double, eTitle As String
                With TabHelper
                    .Columns.Add("eTitle", GetType(System.String))
                    .Columns.Add("eSum", GetType(System.Double))

                    RecCount = UBound(xRs, 2)
                    For Rec = 0 To RecCount
                        NewRow = .NewRow
                        NewRow("eTitle") = SysPublic.ClearNullValue(xRs(0, Rec).ToString)
                        NewRow("eSum") = SysPublic.BitValue(xRs(1, Rec).ToString)
                        .Rows.Add(NewRow)
                    Next

                    ' The ascending sort and the positive filter match the course chart, so both
                    ' rankings show their largest total at the top.
                    .DefaultView.Sort = "eSum Asc"
                    .DefaultView.RowFilter = "eSum>0"
                End With

                ' If every total is zero or negative, Tab is empty and the loop adds no points.
                Dim Tab As DataTable : Tab = TabHelper.DefaultView.ToTable
                For RowIndex As Integer = 0 To Tab.Rows.Count - 1
                    eSum = Tab.Rows(RowIndex).Item("eSum")
                    eTitle = Tab.Rows(RowIndex).Item("eTitle").ToString
                    .Series.Item("daySpline").Points.AddXY(RowIndex, eSum)
                    ' The label is shortened through xLeft with 4, and the full title stays in the
                    ' tooltip on the next line.
                    .Series.Item("daySpline").Points.Item(RowIndex).AxisLabel = SysPublic.xLeft(eTitle, 4)
                    .Series.Item("daySpline").Points.Item(RowIndex).ToolTip = eTitle
                Next

            End If


            ChartHelper = New DataVisualization.Charting.Series("daySpline2")
            ChartHelper.ChartType = DataVisualization.Charting.SeriesChartType.Bar
            ChartHelper.BorderWidth = 1
            ChartHelper.LegendText = SysPublic.ClearNullValue(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Acc.mType/mType.s/mType.s.2"))
            .Series.Add(ChartHelper)

            ' The 'z' series repeats the steps with its own filter and table.
            xRs = ConnMod.GetRsRows(SysPublic.ReplaceXY(sSql, "{$mTypeTerm}", " mType='z' And ", 1))
            If IsArray(xRs) Then
                Dim Rs As New DataSet("dsName"), TabHelper As DataTable : TabHelper = Rs.Tables.Add("dataTab")
                Dim Rec, RecCount
                Dim NewRow As DataRow, eSum As Double, eTitle As String
                With TabHelper
                    .Columns.Add("eTitle", GetType(System.String))
                    .Columns.Add("eSum", GetType(System.Double))

                    RecCount = UBound(xRs, 2)
                    For Rec = 0 To RecCount
                        NewRow = .NewRow
                        NewRow("eTitle") = SysPublic.ClearNullValue(xRs(0, Rec).ToString)
                        NewRow("eSum") = SysPublic.BitValue(xRs(1, Rec).ToString)
                        .Rows.Add(NewRow)
                    Next

                    .DefaultView.Sort = "eSum Asc"
                    .DefaultView.RowFilter = "eSum>0"
                End With

                Dim Tab As DataTable : Tab = TabHelper.DefaultView.ToTable
                For RowIndex As Integer = 0 To Tab.Rows.Count - 1
                    eSum = Tab.Rows(RowIndex).Item("eSum")
                    eTitle = Tab.Rows(RowIndex).Item("eTitle").ToString
                    .Series.Item("daySpline2").Points.AddXY(RowIndex, eSum)
                    .Series.Item("daySpline2").Points.Item(RowIndex).AxisLabel = SysPublic.xLeft(eTitle, 4)
                    .Series.Item("daySpline2").Points.Item(RowIndex).ToolTip = eTitle
                Next

            End If


            ChartHelper = New DataVisualization.Charting.Series("daySpline3")
            ChartHelper.ChartType = DataVisualization.Charting.SeriesChartType.Bar
            ChartHelper.BorderWidth = 1
            ChartHelper.LegendText = SysPublic.ClearNullValue(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Acc.mType/mType.y/mType.y.1"))
            .Series.Add(ChartHelper)

            ' Same steps for mType 'ys'.
            xRs = ConnMod.GetRsRows(SysPublic.ReplaceXY(sSql, "{$mTypeTerm}", " mType='ys' And ", 1))
            If IsArray(xRs) Then
                Dim Rs As New DataSet("dsName"), TabHelper As DataTable : TabHelper = Rs.Tables.Add("dataTab")
                Dim Rec, RecCount
                Dim NewRow As DataRow, eSum As Double, eTitle As String
                With TabHelper
                    .Columns.Add("eTitle", GetType(System.String))
                    .Columns.Add("eSum", GetType(System.Double))

                    RecCount = UBound(xRs, 2)
                    For Rec = 0 To RecCount
                        NewRow = .NewRow
                        NewRow("eTitle") = SysPublic.ClearNullValue(xRs(0, Rec).ToString)
                        NewRow("eSum") = SysPublic.BitValue(xRs(1, Rec).ToString)
                        .Rows.Add(NewRow)
                    Next

                    .DefaultView.Sort = "eSum Asc"
                    .DefaultView.RowFilter = "eSum>0"
                End With

                Dim Tab As DataTable : Tab = TabHelper.DefaultView.ToTable
                For RowIndex As Integer = 0 To Tab.Rows.Count - 1
                    eSum = Tab.Rows(RowIndex).Item("eSum")
                    eTitle = Tab.Rows(RowIndex).Item("eTitle").ToString
                    .Series.Item("daySpline3").Points.AddXY(RowIndex, eSum)
                    .Series.Item("daySpline3").Points.Item(RowIndex).AxisLabel = SysPublic.xLeft(eTitle, 4)
                    .Series.Item("daySpline3").Points.Item(RowIndex).ToolTip = eTitle
                Next

            End If


            ChartHelper = New DataVisualization.Charting.Series("daySpline4")
            ChartHelper.ChartType = DataVisualization.Charting.SeriesChartType.Bar
            ChartHelper.BorderWidth = 1
            ChartHelper.LegendText = SysPublic.ClearNullValue(SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/Acc.mType/mType.y/mType.y.2"))
            .Series.Add(ChartHelper)

            ' Same steps for mType 'yz', the last of the four series.
            xRs = ConnMod.GetRsRows(SysPublic.ReplaceXY(sSql, "{$mTypeTerm}", " mType='yz' And ", 1))
            If IsArray(xRs) Then
                Dim Rs As New DataSet("dsName"), TabHelper As DataTable : TabHelper = Rs.Tables.Add("dataTab")
                Dim Rec, RecCount
                Dim NewRow As DataRow, eSum As Double, eTitle As String
                With TabHelper
                    .Columns.Add("eTitle", GetType(System.String))
                    .Columns.Add("eSum", GetType(System.Double))

                    RecCount = UBound(xRs, 2)
                    For Rec = 0 To RecCount
                        NewRow = .NewRow
                        NewRow("eTitle") = SysPublic.ClearNullValue(xRs(0, Rec).ToString)
                        NewRow("eSum") = SysPublic.BitValue(xRs(1, Rec).ToString)
                        .Rows.Add(NewRow)
                    Next

                    .DefaultView.Sort = "eSum Asc"
                    .DefaultView.RowFilter = "eSum>0"
                End With

                Dim Tab As DataTable : Tab = TabHelper.DefaultView.ToTable
                For RowIndex As Integer = 0 To Tab.Rows.Count - 1
                    eSum = Tab.Rows(RowIndex).Item("eSum")
                    eTitle = Tab.Rows(RowIndex).Item("eTitle").ToString
                    .Series.Item("daySpline4").Points.AddXY(RowIndex, eSum)
                    .Series.Item("daySpline4").Points.Item(RowIndex).AxisLabel = SysPublic.xLeft(eTitle, 4)
                    .Series.Item("daySpline4").Points.Item(RowIndex).ToolTip = eTitle
                Next

            End If

            ' Docking is set last here too. The legend font was set before Series.Clear and
            ' survives it, because clearing series does not touch legends.
            .Legends(0).Docking = DataVisualization.Charting.Docking.Top
        End With
    End Sub

End Class

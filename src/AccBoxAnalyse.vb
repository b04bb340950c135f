' Charts money records for one box key and the logged-in user over a chosen date range. On load
' the form fills the date pickers from UserSoftSettings and may run the analysis at once. The
' Begin button then draws Chart1 and Chart2 from the AccAccRecord table. Chart1 has four spline
' series of per-day eMoney sums, one for each mType value 's', 'z', 'ys' and 'yz'. Chart2 has a
' bar series of the users with the highest eMoney totals. Every query filters on AccBoxKey and
' LoginUser.PassID, so AccBoxKey must be assigned before the form loads or Begin is clicked.
Imports CyteVelSysPublicNet.SysPublicClass
Imports System.Data.SQLite
Imports System
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Windows.Forms.DataVisualization

Public Class AccBoxAnalyse

    ''' <summary>
    ''' Box key that the caller sets; each of the five queries uses it in its BoxKey filter.
    ''' </summary>
    Friend AccBoxKey As String

    Private Sub AccBoxAnalyse_Load( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) _
        Handles MyBase.Load
        ' ****
        With txtDateStart
            ' The start date is today's date with no time part, minus DayInterval days. With
            ' DayInterval 7 the range covers eight calendar days, so each spline series gets eight
            ' points.
            .Value = Date.Now.Date.AddDays(- _
                  UserSoftSettings.DayInterval)
            .Format = DateTimePickerFormat.Custom
            ' The fixed yyyy-MM-dd format matters because the analysis reads the pickers' Text,
            ' not Value. That text goes to FormatSqlDateTime and is also converted back into a
            ' DateTime.
            .CustomFormat = "yyyy-MM-dd"
        End With
        ' ****
        With txtDateEnd
            .Value = Today
            .Format = DateTimePickerFormat.Custom
            .CustomFormat = "yyyy-MM-dd"
        End With
        '自动分析
        If UserSoftSettings.AutoAnalyse = 1 Then
            ' This runs before LoadFrmLanguage, so with AutoAnalyse set to 1 the charts are drawn
            ' before the labels and button get their localized captions. The chart legends read
            ' their own captions, so they are not affected.
            BtnBegin_Click(Me.BtnBegin, EventArgs.Empty)
        End If
        LoadFrmLanguage()
    End Sub


#Region "载入多语言 LoadFrmLanguage()"
    ''' <summary>
    ''' Reads the caption and font for each labelled control from the language data path for that
    ''' control. txtTopN gets only a font, taken from the same path as LabelTopN.
    ''' </summary>
    Public Sub LoadFrmLanguage()
        Me.LabelTopN.Text = GetLanguageData("Caption", _
                       "/Root/sFrm/AccBox/AccBoxAnalyse/DT.User")
        SetObjFontGUI(LabelTopN, _
                               "/Root/sFrm/AccBox/AccBoxAnalyse/DT.User")

        SetObjFontGUI(txtTopN, _
                               "/Root/sFrm/AccBox/AccBoxAnalyse/DT.User")

        Me.LabelTimeW.Text = GetLanguageData("Caption", _
                       "/Root/sPbcOpn/FrmCry/Label.DT")
        SetObjFontGUI(LabelTimeW, _
                               "/Root/sPbcOpn/FrmCry/Label.DT")

        Me.BtnBegin.Text = GetLanguageData("Caption", _
                       "/Root/sPbcOpn/FrmCry/Analyse")
        SetObjFontGUI(BtnBegin, _
                               "/Root/sPbcOpn/FrmCry/Analyse")

    End Sub
#End Region

    ''' <summary>
    ''' Recomputes the layout on every paint, so the controls stay placed after the panel is
    ''' resized.
    ''' </summary>
    Private Sub Panel1_Paint( _
        ByVal sender As Object, _
         ByVal e As System.Windows.Forms.PaintEventArgs) _
        Handles Panel1.Paint
        ' ****
        With LineShape1
            ' The separator line spans the form's full width and sits 4 pixels above the bottom of
            ' the panel.
            .X1 = 0 : .X2 = Me.Width
            .Y1 = Panel1.Height - 4 : .Y2 = .Y1
            .BorderColor = SystemColors.ActiveBorder
        End With
        ' ****
        With txtTopN
            ' Right-aligns txtTopN with a 10 pixel margin. This must come first, because the
            ' label's position below depends on txtTopN's new X.
            .Location = New Point(Panel1.Width _
          - .Width - 10, .Location.Y)
        End With
        ' ****
        With LabelTopN
            ' Places the label directly left of the text box, so the two stay touching whatever
            ' width the label's caption gives it.
            .Location = New Point(txtTopN.Location.X _
          - .Width, .Location.Y)
        End With
    End Sub

    ''' <summary>
    ''' Rebuilds Chart1 with four spline series, one per mType value. Each series gets one point per
    ''' calendar day in the range. Days with no records stay at zero, and each legend ends with the
    ''' series total in brackets.
    ''' </summary>
    Sub accBoxRankList()
        Dim Rs, Rs2, Rs3, Rs4 As Object
        Dim sSql, sSql2, sSql3, sSql4 As String
        Dim sType, sType2, sType3, sType4 As Series
        Dim iNo As Double : Dim dt As DateTime
        Dim i As Int64
        Dim rsDay As DateTime : Dim rsay As Object
        Dim n_j As Object : Dim n_Num As Double
        Dim dtj As DateTime
        With Chart1
            ' Clearing and re-adding the chart area lets a repeated run start from the same
            ' settings instead of stacking areas.
            .ChartAreas.Clear()
            Dim chArea As New ChartArea("accBoxRank") : .ChartAreas.Add(chArea)
            ' ****
            .ChartAreas(0).AxisX.LineWidth = 1
            .ChartAreas(0).AxisX.MajorGrid.LineDashStyle = ChartDashStyle.Dot
            .ChartAreas(0).AxisX.MajorGrid.LineColor = SystemColors.Control
            ' ****
            .ChartAreas(0).AxisX.MajorTickMark.LineDashStyle = ChartDashStyle.Solid
            .ChartAreas(0).AxisX.MajorTickMark.LineColor = Color.Gray
            .ChartAreas(0).AxisX.MajorTickMark.Enabled = True
            .ChartAreas(0).AxisX.MajorTickMark.Size = 1
            ' ****
            .ChartAreas(0).AxisX.MinorTickMark.Enabled = True
            .ChartAreas(0).AxisX.MinorTickMark.LineDashStyle = ChartDashStyle.Solid
            .ChartAreas(0).AxisX.MinorTickMark.LineColor = Color.Gray
            .ChartAreas(0).AxisX.MinorTickMark.Size = 0.5
            ' ****
            .ChartAreas(0).AxisX.Enabled = DataVisualization.Charting.AxisEnabled.True
            .ChartAreas(0).AxisX.LabelAutoFitMaxFontSize = 9
            ' An interval of 5 shows an axis label on every fifth day index. The other days still
            ' have points.
            .ChartAreas(0).AxisX.Interval = 5
            ' ****
            .ChartAreas(0).AxisY.LineWidth = 1
            .ChartAreas(0).AxisY.MajorGrid.LineDashStyle = ChartDashStyle.Dot
            .ChartAreas(0).AxisY.MajorGrid.LineColor = SystemColors.Control
            ' ****
            .ChartAreas(0).AxisY.MajorTickMark.LineDashStyle = ChartDashStyle.Solid
            .ChartAreas(0).AxisY.MajorTickMark.LineColor = Color.Gray
            .ChartAreas(0).AxisY.MajorTickMark.Enabled = True
            .ChartAreas(0).AxisY.MajorTickMark.Size = 1
            ' ****
            .ChartAreas(0).AxisY.MinorTickMark.Enabled = True
            .ChartAreas(0).AxisY.MinorTickMark.LineDashStyle = ChartDashStyle.Solid
            .ChartAreas(0).AxisY.MinorTickMark.LineColor = Color.Gray
            .ChartAreas(0).AxisY.MinorTickMark.Size = 0.5
            ' ****
            .ChartAreas(0).AxisY.Enabled = DataVisualization.Charting.AxisEnabled.True
            .ChartAreas(0).AxisY.LabelAutoFitMaxFontSize = 9
            ' ****
            .Legends(0).Font = New Font("", 9, FontStyle.Bold)
            ' ****
            .Series.Clear()
            ' The series is found again later by this name. Clearing the series above lets the
            ' same names be reused on each run.
            sType = New Series("daySpline")
            With sType
                .ChartType = SeriesChartType.Spline
                .BorderWidth = 3
                .LegendText = SysPublic.ClearNullValue(GetLanguageData("Caption", _
                 "/Root/sFrm/AccBox/AccBoxAnalyse/Type/type.1"))
            End With
            .Series.Add(sType)
            ' ****
            sSql = "Select AccDay,sum(eMoney) as eSum From AccAccRecord" & _
           " Where mType='s' and (AccAccRecord.AccDay Between '" & _
           FormatSqlDateTime(SysPublic.SafeRequest(txtDateStart.Text, 1, 0)) & _
           "' And '" & _
           FormatSqlDateTime(SysPublic.SafeRequest(txtDateEnd.Text, 1, 0)) & _
           "') And BoxKey='" & SysPublic.SafeRequest(AccBoxKey, 1, 0) & _
           "' And PassId='" & SysPublic.SafeRequest(LoginUser.PassID, 1, 0) & _
           "' Group By AccDay order by AccDay Asc"
            ' The result is indexed as (column, row): column 0 is AccDay and column 1 is the
            ' summed eMoney. If GetRsRows returns something that is not an array, the series keeps
            ' no points and its legend gets no total.
            Rs = GetRsRows(sSql)
            If IsArray(Rs) = True Then
                iNo = 0
                dt = txtDateStart.Text
                ' The loop bound is inclusive, so it makes one point per day from start to end. If
                ' the end is three days after the start, DateDiff gives 3 and i runs 0 to 3, which
                ' makes four points. Points(i) lines up with i because points are added in order.
                For i = 0 To DateDiff("d", dt, txtDateEnd.Text) Step 1
                    .Series("daySpline").Points.AddXY(i, 0)
                    rsDay = dt.AddDays(i)
                    .Series("daySpline").Points(i).AxisLabel = rsDay.ToShortDateString
                    ' Every result row is scanned again for each day. Matching compares short date
                    ' strings, so any time part stored in AccDay is ignored.
                    rsay = CLng(UBound(Rs, 2))
                    For n_j = 0 To rsay Step 1
                        n_Num = SysPublic.BitValue(Rs(1, n_j).ToString)
                        dtj = SysPublic.ClearNullValue(Rs(0, n_j))
                        If dtj.ToShortDateString = dt.AddDays(i).ToShortDateString Then
                            .Series("daySpline").Points(i).SetValueY(n_Num)
                            ' iNo sums only the rows that matched a day in the range. It is reset
                            ' before each series.
                            iNo += n_Num
                        End If
                    Next n_j
                Next i
                ' With matched sums of 100 and 250, the legend becomes the caption followed by
                ' "(350)".
                sType.LegendText &= "(" & iNo & ")"
            End If
            ' ****
            sType2 = New Series("daySpline2")
            With sType2
                .ChartType = SeriesChartType.Spline
                .BorderWidth = 3
                .LegendText = SysPublic.ClearNullValue(GetLanguageData("Caption", _
                 "/Root/sFrm/AccBox/AccBoxAnalyse/Type/type.2"))
            End With
            .Series.Add(sType2)
            ' ****
            sSql2 = "Select AccDay,sum(eMoney) as eSum From AccAccRecord" & _
           " Where mType='z' and (AccAccRecord.AccDay Between '" & _
           FormatSqlDateTime(SysPublic.SafeRequest(txtDateStart.Text, 1, 0)) & _
           "' And '" & _
           FormatSqlDateTime(SysPublic.SafeRequest(txtDateEnd.Text, 1, 0)) & _
           "') And BoxKey='" & SysPublic.SafeRequest(AccBoxKey, 1, 0) & _
           "' And PassId='" & SysPublic.SafeRequest(LoginUser.PassID, 1, 0) & _
           "' Group By AccDay order by AccDay Asc"
            ' Same steps as the first series, but for records with mType 'z'.
            Rs2 = GetRsRows(sSql2)
            If IsArray(Rs2) = True Then
                iNo = 0
                dt = txtDateStart.Text
                For i = 0 To DateDiff("d", dt, txtDateEnd.Text) Step 1
                    .Series("daySpline2").Points.AddXY(i, 0)
                    rsDay = dt.AddDays(i)
                    .Series("daySpline2").Points(i).AxisLabel = rsDay.ToShortDateString
                    rsay = CLng(UBound(Rs2, 2))
                    For n_j = 0 To rsay Step 1
                        n_Num = SysPublic.BitValue(Rs2(1, n_j).ToString)
                        dtj = SysPublic.ClearNullValue(Rs2(0, n_j))
                        If dtj.ToShortDateString = dt.AddDays(i).ToShortDateString Then
                            .Series("daySpline2").Points(i).SetValueY(n_Num)
                            iNo += n_Num
                        End If
                    Next n_j
                Next i
                sType2.LegendText &= "(" & iNo & ")"
            End If
            ' ****
            sType3 = New Series("daySpline3")
            With sType3
                .ChartType = SeriesChartType.Spline
                ' This series and the next are drawn dotted in their own colours. They have no
                ' BorderWidth setting, so they keep the default line width.
                .BorderDashStyle = ChartDashStyle.Dot
                .BorderColor = Color.Gold
                .LegendText = SysPublic.ClearNullValue(GetLanguageData("Caption", _
                 "/Root/sFrm/AccBox/AccBoxAnalyse/Type/type.3"))
            End With
            .Series.Add(sType3)
            ' ****
            sSql3 = "Select AccDay,sum(eMoney) as eSum From AccAccRecord" & _
           " Where mType='ys' and (AccAccRecord.AccDay Between '" & _
           FormatSqlDateTime(SysPublic.SafeRequest(txtDateStart.Text, 1, 0)) & _
           "' And '" & _
           FormatSqlDateTime(SysPublic.SafeRequest(txtDateEnd.Text, 1, 0)) & _
           "') And BoxKey='" & SysPublic.SafeRequest(AccBoxKey, 1, 0) & _
           "' And PassId='" & SysPublic.SafeRequest(LoginUser.PassID, 1, 0) & _
           "' Group By AccDay order by AccDay Asc"
            ' Same steps as the first series, but for records with mType 'ys'.
            Rs3 = GetRsRows(sSql3)
            If IsArray(Rs3) = True Then
                iNo = 0
                dt = txtDateStart.Text
                For i = 0 To DateDiff("d", dt, txtDateEnd.Text) Step 1
                    .Series("daySpline3").Points.AddXY(i, 0)
                    rsDay = dt.AddDays(i)
                    .Series("daySpline3").Points(i).AxisLabel = rsDay.ToShortDateString
                    rsay = CLng(UBound(Rs3, 2))
                    For n_j = 0 To rsay Step 1
                        n_Num = SysPublic.BitValue(Rs3(1, n_j).ToString)
                        dtj = SysPublic.ClearNullValue(Rs3(0, n_j))
                        If dtj.ToShortDateString = dt.AddDays(i).ToShortDateString Then
                            .Series("daySpline3").Points(i).SetValueY(n_Num)
                            iNo += n_Num
                        End If
                    Next n_j
                Next i
                sType3.LegendText &= "(" & iNo & ")"
            End If
            ' ****
            sType4 = New Series("daySpline4")
            With sType4
                .ChartType = SeriesChartType.Spline
                .BorderDashStyle = ChartDashStyle.Dot
                .BorderColor = Color.GreenYellow
                .LegendText = SysPublic.ClearNullValue(GetLanguageData("Caption", _
                 "/Root/sFrm/AccBox/AccBoxAnalyse/Type/type.4"))
            End With
            .Series.Add(sType4)
            ' ****
            sSql4 = "Select AccDay,sum(eMoney) as eSum From AccAccRecord" & _
           " Where mType='yz' and (AccAccRecord.AccDay Between '" & _
           FormatSqlDateTime(SysPublic.SafeRequest(txtDateStart.Text, 1, 0)) & _
           "' And '" & _
           FormatSqlDateTime(SysPublic.SafeRequest(txtDateEnd.Text, 1, 0)) & _
           "') And BoxKey='" & SysPublic.SafeRequest(AccBoxKey, 1, 0) & _
           "' And PassId='" & SysPublic.SafeRequest(LoginUser.PassID, 1, 0) & _
           "' Group By AccDay order by AccDay Asc"
            ' Same steps as the first series, but for records with mType 'yz'.
            Rs4 = GetRsRows(sSql4)
            If IsArray(Rs4) = True Then
                iNo = 0
                dt = txtDateStart.Text
                For i = 0 To DateDiff("d", dt, txtDateEnd.Text) Step 1
                    .Series("daySpline4").Points.AddXY(i, 0)
                    rsDay = dt.AddDays(i)
                    .Series("daySpline4").Points(i).AxisLabel = rsDay.ToShortDateString
                    rsay = CLng(UBound(Rs4, 2))
                    For n_j = 0 To rsay Step 1
                        n_Num = SysPublic.BitValue(Rs4(1, n_j).ToString)
                        dtj = SysPublic.ClearNullValue(Rs4(0, n_j))
                        If dtj.ToShortDateString = dt.AddDays(i).ToShortDateString Then
                            .Series("daySpline4").Points(i).SetValueY(n_Num)
                            iNo += n_Num
                        End If
                    Next n_j
                Next i
                sType4.LegendText &= "(" & iNo & ")"
            End If
            .Legends(0).Docking = Docking.Top
        End With
    End Sub

    ''' <summary>
    ''' Rebuilds Chart2 as a single bar series of users ranked by their summed eMoney. The query has
    ''' no mType filter, so every record type counts toward a user's total.
    ''' </summary>
    Sub accBoxUserRankList()
        With Chart2
            .ChartAreas.Clear()
            Dim chArea As New ChartArea("accBoxUserRank") : .ChartAreas.Add(chArea)
            ' ****
            .ChartAreas(0).AxisX.LineWidth = 1
            .ChartAreas(0).AxisX.MajorGrid.LineDashStyle = ChartDashStyle.Dot
            .ChartAreas(0).AxisX.MajorGrid.LineColor = SystemColors.Control
            ' ****
            .ChartAreas(0).AxisX.MajorTickMark.LineDashStyle = ChartDashStyle.Solid
            .ChartAreas(0).AxisX.MajorTickMark.LineColor = Color.Gray
            .ChartAreas(0).AxisX.MajorTickMark.Enabled = True
            .ChartAreas(0).AxisX.MajorTickMark.Size = 1
            ' ****
            .ChartAreas(0).AxisX.MinorTickMark.Enabled = True
            .ChartAreas(0).AxisX.MinorTickMark.LineDashStyle = ChartDashStyle.Solid
            .ChartAreas(0).AxisX.MinorTickMark.LineColor = Color.Gray
            .ChartAreas(0).AxisX.MinorTickMark.Size = 0.5
            ' ****
            .ChartAreas(0).AxisX.Enabled = DataVisualization.Charting.AxisEnabled.True
            .ChartAreas(0).AxisX.LabelAutoFitMaxFontSize = 9
            ' ****
            .ChartAreas(0).AxisY.LineWidth = 1
            .ChartAreas(0).AxisY.MajorGrid.LineDashStyle = ChartDashStyle.Dot
            .ChartAreas(0).AxisY.MajorGrid.LineColor = SystemColors.Control
            ' ****
            .ChartAreas(0).AxisY.MajorTickMark.LineDashStyle = ChartDashStyle.Solid
            .ChartAreas(0).AxisY.MajorTickMark.LineColor = Color.Gray
            .ChartAreas(0).AxisY.MajorTickMark.Enabled = True
            .ChartAreas(0).AxisY.MajorTickMark.Size = 1
            ' ****
            .ChartAreas(0).AxisY.MinorTickMark.Enabled = True
            .ChartAreas(0).AxisY.MinorTickMark.LineDashStyle = ChartDashStyle.Solid
            .ChartAreas(0).AxisY.MinorTickMark.LineColor = Color.Gray
            .ChartAreas(0).AxisY.MinorTickMark.Size = 0.5
            ' ****
            .ChartAreas(0).AxisY.Enabled = DataVisualization.Charting.AxisEnabled.True
            .ChartAreas(0).AxisY.LabelAutoFitMaxFontSize = 9
            ' ****
            .Legends(0).Font = New Font("", 9, FontStyle.Bold)
            .Series.Clear()

            Dim n_Int As Double : Dim sType As Series : Dim i As Integer
            Dim sSql As String : Dim TopN As Integer
            Dim dSet As DataSet : Dim dataTb As DataTable
            Dim tmpTb As DataTable : Dim row1 As DataRow : Dim cmi As Object : Dim m As Object : Dim n As Object
            Dim UserTitle As String
            ' ****
            sType = New Series("daySpline")
            With sType
                .ChartType = SeriesChartType.Bar
                .LegendText = SysPublic.ClearNullValue(GetLanguageData("Caption", _
                "/Root/sFrm/AccBox/AccBoxAnalyse/Type/type.5"))
            End With
            .Series.Add(sType)
            ' ****
            TopN = SysPublic.BitTrueValue(txtTopN.Text)
            ' The SQL holds a {$TopN} placeholder that FormatTopSql fills in from TopN. Grouping
            ' by UserID and UserTitle and sorting by sum descending means the limit keeps the
            ' largest totals.
            sSql = FormatTopSql(TopN, "Select {$TopN} UserTitle,sum(eMoney) as eSum From AccAccRecord" & _
                " Where (AccAccRecord.AccDay Between '" & _
                FormatSqlDateTime(SysPublic.SafeRequest(txtDateStart.Text, 1, 0)) & _
                "' And '" & _
                FormatSqlDateTime(SysPublic.SafeRequest(txtDateEnd.Text, 1, 0)) & _
                "') And BoxKey='" & SysPublic.SafeRequest(AccBoxKey, 1, 0) & _
                "' And PassId='" & SysPublic.SafeRequest(LoginUser.PassID, 1, 0) & _
                "' Group By UserID,UserTitle order by eSum Desc")
            cmi = GetRsRows(sSql)
            If IsArray(cmi) = True Then
                ' The rows are copied into a DataTable so its DefaultView can sort and filter them
                ' before plotting.
                dSet = New DataSet("dsName")
                tmpTb = dSet.Tables.Add("dataTab")
                With tmpTb
                    .Columns.Add("UserTitle", GetType(String))
                    .Columns.Add("eSum", GetType(Double))
                    n = CLng(UBound(cmi, 2))
                    For m = 0 To n Step 1
                        row1 = .NewRow
                        row1("UserTitle") = SysPublic.ClearNullValue(cmi(0, m).ToString)
                        row1("eSum") = SysPublic.BitValue(cmi(1, m).ToString)
                        .Rows.Add(row1)
                    Next
                    ' The ascending sort means the largest total is the last point added, which
                    ' reverses the descending order of the query.
                    .DefaultView.Sort = "eSum Asc"
                    ' Rows whose total is zero or negative are dropped. Totals of 500, 0 and -20
                    ' leave only the 500 bar.
                    .DefaultView.RowFilter = "eSum>0"
                End With
                ' ToTable copies the view with its sort and filter applied, so indexing by i
                ' follows that order.
                dataTb = tmpTb.DefaultView.ToTable
                For i = 0 To dataTb.Rows.Count - 1
                    n_Int = dataTb.Rows(i).Item("eSum")
                    UserTitle = dataTb.Rows(i).Item("UserTitle").ToString
                    .Series("daySpline").Points.AddXY(i, n_Int)
                    ' The axis label comes from SysPublic.xRight with a length of 4. The tooltip
                    ' keeps the full UserTitle.
                    .Series("daySpline").Points.Item(i).AxisLabel = SysPublic.xRight(UserTitle, 4)
                    .Series("daySpline").Points.Item(i).ToolTip = UserTitle
                Next i
            End If
            .Legends(0).Docking = Docking.Top
        End With
    End Sub

    Private Sub BtnBegin_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) _
        Handles BtnBegin.Click
        ' Each method clears and rebuilds only its own chart, so clicking again replaces both
        ' charts with results for the current date range and TopN value.
        accBoxRankList()
        accBoxUserRankList()
    End Sub
End Class

' Charts one user's daily total of eMoney from AccAccRecord over a chosen date range, optionally
' narrowed by mType and BoxKey, as a single spline series. Loading the form presets the date
' pickers and filter lists, and draws the chart at once when the AutoAnalyse setting is 1. The
' BtnBegin button redraws it on demand. accRankList rebuilds the chart from scratch each time,
' reading the filters from the controls and the UserID field, so UserID must be set before the
' first analysis runs. The status-bar label acts as a close button whose image changes on hover.
Imports CyteVelSysPublicNet
Imports System.Windows.Forms.DataVisualization

Public Class UserItemAnalyse
    ''' <summary>
    ''' Owner of the records charted; it forms the query's first condition.
    ''' </summary>
    Friend UserID As String

    Private Sub AccBoxAnalyse_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ToolStripStatusTitle.Text = Me.Text
        With txtDateStart
            ' The default range ends today and starts DayInterval days earlier; because both ends
            ' are included, DayInterval 30 gives 31 plotted days.
            .Value = Date.Now.Date.AddDays(-UserSoftSettings.DayInterval)
            .Format = DateTimePickerFormat.Custom
            .CustomFormat = "yyyy-MM-dd"
        End With
        With txtDateEnd
            .Value = Today()
            .Format = DateTimePickerFormat.Custom
            .CustomFormat = "yyyy-MM-dd"
        End With
        ' Both combos are filled and set to index 0 before any auto-run below, because accRankList
        ' reads their selected items.
        mTypeSltList(txtmType, True, True, True, True, True)
        txtmType.SelectedIndex = 0
        txtBoxKeyList(txtBoxKey)
        txtBoxKey.SelectedIndex = 0

        ' Only the value 1 triggers an immediate analysis; otherwise the chart stays empty until
        ' BtnBegin is clicked.
        If UserSoftSettings.AutoAnalyse = 1 Then
            accRankList()
        End If
        ToolStripStatusLabel1.Image = My.Resources.close1
        LoadFrmLanguage()
    End Sub

    Sub LoadFrmLanguage()
        LabelAccBox.Text = GetLanguageData("Caption", "/Root/sFrm/AccBox/myBase")
        SetObjFontGUI(LabelAccBox, "/Root/sFrm/AccBox/myBase")
        SetObjFontGUI(txtBoxKey, "/Root/sFrm/AccBox/myBase")

        LabelTimeW.Text = GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/Label.DT")
        SetObjFontGUI(LabelTimeW, "/Root/sPbcOpn/FrmCry/Label.DT")

        BtnBegin.Text = GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/Analyse")
        SetObjFontGUI(BtnBegin, "/Root/sPbcOpn/FrmCry/Analyse")
    End Sub

    ''' <summary>
    ''' Runs on every paint, so the separator follows the current form width; it sits 4 pixels above
    ''' the panel's bottom edge and stays horizontal because Y2 copies Y1.
    ''' </summary>
    Private Sub Panel1_Paint(sender As Object, e As PaintEventArgs) Handles Panel1.Paint
        With LineShape1
            .X1 = 0
            .X2 = Me.Width
            .Y1 = Panel1.Height - 4
            .Y2 = .Y1
            .BorderColor = SystemColors.ActiveBorder
        End With
    End Sub

    ''' <summary>
    ''' Builds a SQL sum grouped by AccDay and lays one point per calendar day of the range, so days
    ''' without records show as zero rather than being skipped.
    ''' </summary>
    Public Sub accRankList()
        Dim strBoxKey, strmType As String
        Dim findType As String
        Dim FindString, StrSql As String
        Dim strTmp

        ' Clearing the areas here and the series below means repeated runs never stack old
        ' settings or points.
        With Chart1
            .ChartAreas.Clear()
            Dim accRank As New System.Windows.Forms.DataVisualization.Charting.ChartArea("accRank")
            .ChartAreas.Add(accRank)
            .ChartAreas.Item(0).AxisX.LineWidth = 1
            .ChartAreas.Item(0).AxisX.MajorGrid.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Dot
            .ChartAreas.Item(0).AxisX.MajorGrid.LineColor = SystemColors.Control
            .ChartAreas.Item(0).AxisX.MajorTickMark.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Solid
            .ChartAreas.Item(0).AxisX.MajorTickMark.LineColor = Color.Gray
            .ChartAreas.Item(0).AxisX.MajorTickMark.Enabled = True
            .ChartAreas.Item(0).AxisX.MajorTickMark.Size = 1
            .ChartAreas.Item(0).AxisX.MinorTickMark.Enabled = True
            .ChartAreas.Item(0).AxisX.MinorTickMark.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Solid
            .ChartAreas.Item(0).AxisX.MinorTickMark.LineColor = Color.Gray
            .ChartAreas.Item(0).AxisX.MinorTickMark.Size = 0.5
            .ChartAreas.Item(0).AxisX.Enabled = DataVisualization.Charting.AxisEnabled.True
            .ChartAreas.Item(0).AxisX.LabelAutoFitMaxFontSize = 9
            ' Labels, grid lines and ticks fall on every fifth point, which is every fifth day.
            .ChartAreas.Item(0).AxisX.Interval = 5
            'Y坐标,
            .ChartAreas.Item(0).AxisY.LineWidth = 1
            .ChartAreas.Item(0).AxisY.MajorGrid.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Dot
            .ChartAreas.Item(0).AxisY.MajorGrid.LineColor = SystemColors.Control
            .ChartAreas.Item(0).AxisY.MajorTickMark.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Solid
            .ChartAreas.Item(0).AxisY.MajorTickMark.LineColor = Color.Gray
            .ChartAreas.Item(0).AxisY.MajorTickMark.Enabled = True
            .ChartAreas.Item(0).AxisY.MajorTickMark.Size = 1
            .ChartAreas.Item(0).AxisY.MinorTickMark.Enabled = True
            .ChartAreas.Item(0).AxisY.MinorTickMark.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Solid
            .ChartAreas.Item(0).AxisY.MinorTickMark.LineColor = Color.Gray
            .ChartAreas.Item(0).AxisY.MinorTickMark.Size = 0.5
            .ChartAreas.Item(0).AxisY.Enabled = DataVisualization.Charting.AxisEnabled.True
            .ChartAreas.Item(0).AxisY.LabelAutoFitMaxFontSize = 9

            '图例
            .Legends.Item(0).Font = New Font("", 9, FontStyle.Bold)

            .Series.Clear()
            Dim daySpline As New System.Windows.Forms.DataVisualization.Charting.Series("daySpline")
            daySpline.ChartType = DataVisualization.Charting.SeriesChartType.Spline
            daySpline.BorderWidth = 3
            daySpline.LegendText = SysPublic.ClearNullValue(GetLanguageData("t", "/Root/sFrm/Analyse/Data/Data.1"))
            .Series.Add(daySpline)

            FindString = ""
            ' Each filter fragment ends in " And ", so the fragments concatenate directly before
            ' the date-range condition that always follows.
            FindString = " AccAccRecord.UserID='" & SysPublic.SafeRequest(UserID, 1, 0) & "' And "
            findType = ""
            If txtmType.SelectedIndex >= 0 Then
                Dim itemTmp = TryCast(txtmType.Items(txtmType.SelectedIndex), GwItem)
                If itemTmp IsNot Nothing Then
                    findType = itemTmp.value
                End If
            End If
            ' A blank mType choice adds no condition, so all types are summed.
            strmType = IIf(SysPublic.IsBlank(findType), "", " AccAccRecord.mType='" & SysPublic.SafeRequest(findType, 1, 0) & "' And ")
            strBoxKey = ""
            If txtBoxKey.SelectedIndex >= 0 Then
                Dim itemTmp = TryCast(txtBoxKey.Items(txtBoxKey.SelectedIndex), GwItem)
                If itemTmp IsNot Nothing Then
                    strBoxKey = itemTmp.value
                End If
            End If
            ' BoxKey is dropped from the filter when it is blank or equals "all" in any letter
            ' case.
            strBoxKey = IIf(SysPublic.IsBlank(strBoxKey) Or LCase(strBoxKey) = "all", "", " AccAccRecord.BoxKey='" & SysPublic.SafeRequest(strBoxKey, 1, 0) & "' And ")

            StrSql = "Select AccDay,sum(eMoney) as eSum From AccAccRecord Where " & FindString & strmType & strBoxKey &
                " (AccAccRecord.AccDay Between '" & FormatSqlDateTime(SysPublic.SafeRequest(txtDateStart.Text, 1, 0)) & "' And '" & FormatSqlDateTime(SysPublic.SafeRequest(txtDateEnd.Text, 1, 0)) & "') And PassId='" _
                    & SysPublic.SafeRequest(Settings.LoginUser.PassID, 1, 0) & "'" _
                    & " Group By AccDay order by AccDay Asc"
            ' The result is indexed as (column, row), with column 0 holding AccDay and column 1
            ' holding eSum. When no array comes back, nothing is plotted and the legend keeps its
            ' base text.
            strTmp = GetRsRows(StrSql)
            If IsArray(strTmp) Then
                Dim amount As Double = 0
                Dim dateBegin As Date = txtDateStart.Text
                ' Counts whole days between the pickers. With a start on the 1st and an end on the
                ' 3rd it is 2, and the loop makes points 0, 1 and 2. An end before the start gives
                ' a negative count and no points.
                Dim days As Long = DateDiff(DateInterval.Day, dateBegin, CDate(txtDateEnd.Text))
                Dim dayi As Long
                For dayi = 0 To days
                    ' Every day first gets a zero point, so the point index equals dayi and
                    ' Points.Item(dayi) addresses the right day.
                    .Series("daySpline").Points.AddXY(dayi, 0)
                    .Series("daySpline").Points.Item(dayi).AxisLabel = dateBegin.AddDays(dayi).ToShortDateString
                    Dim lastI As Object
                    lastI = CLng(UBound(strTmp, 2))
                    Dim iTmp As Object
                    ' Each day scans all returned rows, so the work grows with days times rows.
                    For iTmp = 0 To lastI Step 1
                        Dim value As Double = SysPublic.BitValue(strTmp(1, iTmp).ToString)
                        Dim dayTmp As Date = SysPublic.ClearNullValue(strTmp(0, iTmp))
                        ' Matching compares short-date strings, which ignores any time part of
                        ' AccDay.
                        If dayTmp.ToShortDateString = dateBegin.AddDays(dayi).ToShortDateString Then
                            .Series("daySpline").Points.Item(dayi).SetValueY(value)
                            amount += value
                        End If
                    Next
                Next
                ' The legend shows the total of all matched values; for example, sums of 10 and 5
                ' on two days give "(15)".
                daySpline.LegendText += "(" & amount & ")"
            End If

            .Legends.Item(0).Docking = DataVisualization.Charting.Docking.Top
        End With
    End Sub

    Private Sub BtnBegin_Click(sender As Object, e As EventArgs) Handles BtnBegin.Click
        accRankList()
    End Sub
    ''' <summary>
    ''' Clicking the status label closes the form; the two handlers below swap its image between
    ''' close1 and close2 on hover.
    ''' </summary>
    Private Sub ToolStripStatusLabel1_Click(sender As Object, e As EventArgs) Handles ToolStripStatusLabel1.Click
        Me.Close()
    End Sub

    Private Sub ToolStripStatusLabel1_MouseEnter(sender As Object, e As EventArgs) Handles ToolStripStatusLabel1.MouseEnter
        ToolStripStatusLabel1.Image = My.Resources.close2
    End Sub

    Private Sub ToolStripStatusLabel1_MouseLeave(sender As Object, e As EventArgs) Handles ToolStripStatusLabel1.MouseLeave
        ToolStripStatusLabel1.Image = My.Resources.close1
    End Sub
End Class

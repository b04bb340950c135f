' Charts the daily totals of account records for one chosen item, limited by currency, account
' box, date range and the logged-in user. The caller sets dataAccType and dataAccTypeKey before
' the form loads, because both Load and accRankList read them. Load sets the date range, fills the
' currency and box lists, and may draw the chart right away. accRankList builds the chart, runs
' one grouped query and plots one point per day. The Analyse button runs it again with the current
' filters.
Imports gwMultiColHeaderDgvFn.basefrom_dgvcell
Imports gwMultiColHeaderDgv.cellToDgv
Imports System.Windows.Forms.DataVisualization.Charting
Imports gwSplitButton.splitButtonFrom_sc
Imports System.Data.SQLite
Imports System.Data.SqlClient

Public Class AccTypeItemAnalyse
    ''' <summary>
    ''' Decides which column accRankList filters on, compared case-insensitively: "inc" and "outc"
    ''' use subjectkey, and "handler", "paytype" and "voucher" use their own key columns. Any other
    ''' value adds no key filter.
    ''' </summary>
    Friend dataAccType As String
    ''' <summary>
    ''' Value matched against the column chosen by dataAccType. It goes through SafeRequest before
    ''' being joined into the SQL text.
    ''' </summary>
    Friend dataAccTypeKey As String
    Private Sub AccBoxAnalyse_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ToolStripStatusTitle.Text = Me.Text
        With txtDateStart
            ' The start date is DayInterval days before today. With DayInterval 30 the inclusive
            ' range covers 31 days.
            .Value = Date.Now.Date.AddDays(-UserSoftSettings.DayInterval) '设置时间段
            .Format = DateTimePickerFormat.Custom : .CustomFormat = "yyyy-MM-dd"
        End With
        With txtDateEnd
            .Value = Today
            .Format = DateTimePickerFormat.Custom : .CustomFormat = "yyyy-MM-dd"
        End With

        ' These four flags go to mTypeSltList. "inc" clears InAble and PayAble, "outc" clears
        ' LendAble and BorrowAble, and every other type keeps all four true.
        Dim InAble As Boolean = True
        Dim PayAble As Boolean = True
        Dim LendAble As Boolean = True
        Dim BorrowAble As Boolean = True
        Select Case LCase(Me.dataAccType)
            Case "inc"   '收入'
                InAble = False
                PayAble = False
            Case "outc"   '支出'
                LendAble = False
                BorrowAble = False
        End Select
        Call mTypeSltList(txtmType, True, LendAble, InAble, BorrowAble, PayAble)
        '设置默认币种
        txtmType.SelectedIndex = 0
        '设置默认账套
        Call txtBoxKeyList(Me.txtBoxKey)
        txtBoxKey.SelectedIndex = 0
        ' Only a setting of exactly 1 draws the chart on load. Otherwise the chart stays empty
        ' until BtnBegin is clicked.
        If UserSoftSettings.AutoAnalyse = 1 Then
            Call accRankList()
        End If
        ' close1 is the idle image. The MouseEnter and MouseLeave handlers below swap it with
        ' close2.
        ToolStripStatusLabel1.Image = My.Resources.close1
        Call LoadFrmLanguage()
    End Sub

    ''' <summary>
    ''' Each control takes its caption and font from the language data under a fixed path key.
    ''' </summary>
    Public Sub LoadFrmLanguage()
        Me.LabelAccBox.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccBox/myBase")
        Call SysLanguageNet.SetObjFontGUI(Me.LabelAccBox, "/Root/sFrm/AccBox/myBase")
        Call SysLanguageNet.SetObjFontGUI(Me.txtBoxKey, "/Root/sFrm/AccBox/myBase")
        Me.LabelTimeW.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/Label.DT")
        Call SysLanguageNet.SetObjFontGUI(Me.LabelTimeW, "/Root/sPbcOpn/FrmCry/Label.DT")
        Me.BtnBegin.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/Analyse")
        Call SysLanguageNet.SetObjFontGUI(Me.BtnBegin, "/Root/sPbcOpn/FrmCry/Analyse")
    End Sub

    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint
        With LineShape1
            ' Setting the line here on every paint keeps it as wide as the form and 4 pixels above
            ' the panel's bottom edge.
            .X1 = 0 : .X2 = Me.Width : .Y1 = Panel1.Height - 4 : .Y2 = .Y1
            .BorderColor = SystemColors.ActiveBorder
        End With
    End Sub
    ''' <summary>
    ''' Clears and rebuilds the chart areas and series on every call, so repeated runs replace the
    ''' old curve instead of adding to it.
    ''' </summary>
    Public Sub accRankList()
        With Chart1
            .ChartAreas.Clear()
            Dim ChartArea1 As New ChartArea("accRank") ' 区域
            .ChartAreas.Add(ChartArea1)
            '设置坐标轴
            With .ChartAreas(0).AxisX
                .LineWidth = 1
                .MajorGrid.LineDashStyle = ChartDashStyle.Dot
                .MajorGrid.LineColor = SystemColors.Control
                .MajorTickMark.LineDashStyle = ChartDashStyle.Solid
                .MajorTickMark.LineColor = Color.Gray
                .MajorTickMark.Enabled = True
                .MajorTickMark.Size = 1
                .MinorTickMark.Enabled = True
                .MinorTickMark.LineDashStyle = ChartDashStyle.Solid
                .MinorTickMark.LineColor = Color.Gray
                .MinorTickMark.Size = 0.5

                .Enabled = DataVisualization.Charting.AxisEnabled.True
                .LabelAutoFitMaxFontSize = 9
                ' Labels every fifth day on the X axis, since there is one point per day.
                .Interval = 5   '点间隔
            End With

            With .ChartAreas(0).AxisY
                .LineWidth = 1
                .MajorGrid.LineDashStyle = ChartDashStyle.Dot
                .MajorGrid.LineColor = SystemColors.Control
                .MajorTickMark.LineDashStyle = ChartDashStyle.Solid
                .MajorTickMark.LineColor = Color.Gray
                .MajorTickMark.Enabled = True
                .MajorTickMark.Size = 1
                .MinorTickMark.Enabled = True
                .MinorTickMark.LineDashStyle = ChartDashStyle.Solid
                .MinorTickMark.LineColor = Color.Gray
                .MinorTickMark.Size = 0.5

                .Enabled = DataVisualization.Charting.AxisEnabled.True
                .LabelAutoFitMaxFontSize = 9
            End With
            ' Uses Legends(0) as it is, so the chart must already hold one legend.
            .Legends(0).Font = New Font("", 9, FontStyle.Bold)
            .Series.Clear()

            ' The query loop below looks this series up by its name "daySpline".
            Dim SeriesDaySpline As New Series("daySpline") '折线单位
            SeriesDaySpline.ChartType = DataVisualization.Charting.SeriesChartType.Spline
            SeriesDaySpline.BorderWidth = 3
            SeriesDaySpline.LegendText = SysPublic.ClearNullValue(SysLanguageNet.GetLanguageData("t", "/Root/sFrm/Analyse/Data/Data.1"))
            .Series.Add(SeriesDaySpline)
            '开始统计
            Dim sAccType As String, sAccTypeKey As String, sMoneyType As String, tBoxKey As String, sWhereSql As String
            ' Each filter piece ends in " And " so the pieces can be joined in front of the date
            ' clause. An empty piece simply drops that filter.
            sWhereSql = ""
            sAccTypeKey = ""
            Select Case LCase(dataAccType)
                Case "inc", "outc"
                    sWhereSql = " AccAccRecord.subjectkey='" & SysPublic.SafeRequest(Me.dataAccTypeKey, 1, 0) & "' And "
                Case "handler"
                    sWhereSql = " AccAccRecord.handlerkey='" & SysPublic.SafeRequest(Me.dataAccTypeKey, 1, 0) & "' And "
                Case "paytype"
                    sWhereSql = " AccAccRecord.payTypekey='" & SysPublic.SafeRequest(Me.dataAccTypeKey, 1, 0) & "' And "
                Case "voucher"
                    sWhereSql = " AccAccRecord.voucherkey='" & SysPublic.SafeRequest(Me.dataAccTypeKey, 1, 0) & "' And "
            End Select
            sMoneyType = ""
            ' The currency is the value of the selected GwItem. If it is blank, no mType filter is
            ' added.
            If Me.txtmType.SelectedIndex >= 0 Then
                Dim x As GwItem = TryCast(Me.txtmType.Items(Me.txtmType.SelectedIndex), GwItem)
                If x IsNot Nothing Then
                    sMoneyType = x.value
                End If
            End If
            sAccType = IIf(SysPublic.IsBlank(sMoneyType), "", " AccAccRecord.mType='" & sMoneyType & "' And ")

            tBoxKey = ""
            If Me.txtBoxKey.SelectedIndex >= 0 Then
                Dim x As GwItem = TryCast(Me.txtBoxKey.Items(Me.txtBoxKey.SelectedIndex), GwItem)
                If x IsNot Nothing Then
                    tBoxKey = x.value
                End If
            End If
            '汇总选择的帐户有帐目
            Dim tBox As String
            ' The box filter is skipped when the key is blank or equals "all" in any case.
            tBox = IIf(SysPublic.IsBlank(tBoxKey) Or LCase(tBoxKey) = "all", "", " AccAccRecord.BoxKey='" & tBoxKey & "' And ")

            ' Sums eMoney per AccDay within the inclusive date range for the logged-in user's
            ' PassID, in ascending day order.
            Dim sSql As String = "Select AccDay,sum(eMoney) as eSum From AccAccRecord Where " & sWhereSql & sAccType & tBox & " (AccAccRecord.AccDay Between '" & _
                FormatSqlDateTime(SysPublic.SafeRequest(Me.txtDateStart.Text, 1, 0)) & "' And '" & FormatSqlDateTime(SysPublic.SafeRequest(Me.txtDateEnd.Text, 1, 0)) & "') And " & _
                "PassId='" & SysPublic.SafeRequest(CStr(LoginUser.PassID), 1, 0) & "' Group By AccDay order by AccDay Asc"

            ' The result is used as a two-dimensional array: the first index is the column (0 is
            ' AccDay, 1 is eSum) and the second is the row. If it is not an array, no points are
            ' added and the legend shows no total.
            Dim rsAccRank As Object = GetRsRows(sSql)
            If IsArray(rsAccRank) Then
                Dim top As Double = 0
                Dim tempDate As Date = CType(Me.txtDateStart.Text, Date)
                ' Adds one point per day, counting both ends. If the end date is 2 days after the
                ' start, DateDiff returns 2 and i runs 0, 1, 2.
                For i As Long = 0 To DateDiff("d", tempDate, Me.txtDateEnd.Text, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) '按天循环
                    ' Every day starts at zero, so days with no records still show on the curve as
                    ' 0.
                    .Series("daySpline").Points.AddXY(i, 0)
                    .Series("daySpline").Points(i).AxisLabel = tempDate.AddDays(i).ToShortDateString() '从开始日期自增天
                    ' Each day scans all rows. Days are compared as short date strings, so any
                    ' time part of AccDay is ignored.
                    Dim RecCount As Long = UBound(rsAccRank, 2)
                    For j As Object = 0 To RecCount
                        Dim eSum As Double = SysPublic.BitValue(rsAccRank(1, j).ToString)
                        Dim AccDay As Date = SysPublic.ClearNullValue(rsAccRank(0, j))
                        Dim rsAccDaystr As String = AccDay.ToShortDateString()
                        Dim tStr As String = tempDate.AddDays(i).ToShortDateString()
                        If rsAccDaystr = tStr Then
                            ' A matching row sets that day's Y value and adds to the running
                            ' total.
                            .Series("daySpline").Points(i).SetValueY(eSum) '修改第i点y的值
                            top += eSum
                        End If
                    Next


                Next
                ' Appends the grand total of the plotted sums to the base legend text, for example
                ' "(150)". The text does not keep growing across runs, because the series is
                ' created new each time.
                SeriesDaySpline.LegendText &= "(" & top & ")"
            End If

            .Legends(0).Docking = DataVisualization.Charting.Docking.Top
        End With
    End Sub

    Private Sub BtnBegin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBegin.Click
        ' Redraws the chart with the filters currently on screen.
        Call accRankList()
    End Sub

    Private Sub ToolStripStatusLabel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripStatusLabel1.Click
        ' The status-bar close label closes the form.
        Me.Close()
    End Sub

    Private Sub ToolStripStatusLabel1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripStatusLabel1.MouseEnter
        ToolStripStatusLabel1.Image = My.Resources.close2
    End Sub

    Private Sub ToolStripStatusLabel1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripStatusLabel1.MouseLeave
        ToolStripStatusLabel1.Image = My.Resources.close1
    End Sub
End Class

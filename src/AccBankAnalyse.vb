''' <summary>
''' Shows a pie chart of money totals per bank account for the logged-in user over a chosen date
''' range, optionally filtered by record type and account box. Loading the form sets the dates and
''' fills both drop-downs, then runs the analysis at once when the AutoAnalyse setting is 1, and the
''' Begin button runs it again on demand. accBankRankList reads the current date pickers and combo
''' selections, builds one SQL query, and rebuilds Chart1's area and series from the rows it
''' returns.
''' </summary>
Public Class AccBankAnalyse

    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        '显示日期时间
        With txtDateStart
            ' The start date is DayInterval days before today, and the SQL Between is inclusive,
            ' so an interval of 30 gives a 31-day span ending today.
            .Value = Date.Now.Date.AddDays(0 - UserSoftSettings.DayInterval)
            .Format = DateTimePickerFormat.Custom
            .CustomFormat = "yyyy-MM-dd"
        End With
        With txtDateEnd
            .Value = Today
            .Format = DateTimePickerFormat.Custom
            .CustomFormat = "yyyy-MM-dd"
        End With

        '收支类型
        mTypeSltList(txtmType, True, True, True, False, False)
        ' Selecting index 0 needs the list filled above to hold at least one item, since WinForms
        ' rejects index 0 on an empty list.
        txtmType.SelectedIndex = 0

        '填充账套账本数据
        txtBoxKeyList(txtBoxKey)
        ' The same one-item requirement holds for the box list filled just above.
        txtBoxKey.SelectedIndex = 0

        '自动
        If UserSoftSettings.AutoAnalyse = 1 Then accBankRankList()

        '加载语言文件
        LoadFrmLanguage()

    End Sub

    Sub LoadFrmLanguage()

        '账套账本
        LabelAccBox.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccBox/myBase")
        SysLanguageNet.SetObjFontGUI(LabelAccBox, "/Root/sFrm/AccBox/myBase")
        SysLanguageNet.SetObjFontGUI(txtBoxKey, "/Root/sFrm/AccBox/myBase")

        '时间范围
        LabelTimeW.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/Label.DT")
        SysLanguageNet.SetObjFontGUI(LabelTimeW, "/Root/sPbcOpn/FrmCry/Label.DT")

        '分析
        BtnBegin.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/Analyse")
        SysLanguageNet.SetObjFontGUI(BtnBegin, "/Root/sPbcOpn/FrmCry/Analyse")

    End Sub

    Private Sub Panel1_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint
        '---------------------
        '分割线
        With Me.LineShape1
            .X1 = 0
            ' X2 uses the form width rather than the panel's, and the line is placed again on
            ' every paint so it follows resizing, with Y1 sitting 4 pixels above the panel's
            ' bottom edge.
            .X2 = Me.Width
            .Y1 = Panel1.Height - 4
            .Y2 = .Y1
            .BorderColor = SystemColors.ActiveBorder
        End With

    End Sub

    Sub accBankRankList()
        Dim accTypeWhere As String
        Dim txtBoxKeyWhere As String
        Dim accBoxUserRank As System.Windows.Forms.DataVisualization.Charting.ChartArea

        '图表
        With Chart1
            '清空
            .ChartAreas.Clear()
            ' The area and series are cleared and recreated on each run, so repeated analyses
            ' never stack old data on the chart.
            accBoxUserRank = New System.Windows.Forms.DataVisualization.Charting.ChartArea("accBoxUserRank") '实例化一个ChartArea
            .ChartAreas.Add(accBoxUserRank)

            '字体
            .Legends(0).Font = New Font("", 9, FontStyle.Bold)

            '清空
            .Series.Clear()

            '日账户分析
            Dim spline As New System.Windows.Forms.DataVisualization.Charting.Series("daySpline")
            ' One pie series named daySpline holds one slice per bank, and the loop below looks it
            ' up by this name.
            spline.ChartType = DataVisualization.Charting.SeriesChartType.Pie
            .Series.Add(spline)

            '账户type类型
            Dim typeS As String
            typeS = ""
            If txtmType.SelectedIndex >= 0 Then '验证 txtmType.SelectedIndex 有效
                Dim gItem As GwItem
                gItem = TryCast(txtmType.Items.Item(txtmType.SelectedIndex), GwItem)
                If gItem IsNot Nothing Then
                    typeS = gItem.value
                End If
            End If
            ' Each filter fragment ends in " And " so it can sit directly before the date clause,
            ' or is empty when unused, and quotes are doubled, so a type O'K becomes 'O''K'.
            accTypeWhere = IIf(SysPublic.IsBlank(typeS), "", " AccAccRecord.mType='" & Replace(typeS, "'", "''") & "' And ")

            '账套 - 账本
            txtBoxKeyWhere = ""
            If txtBoxKey.SelectedIndex >= 0 Then '验证 txtBoxKey.SelectedIndex 有效
                Dim gItem As GwItem
                gItem = TryCast(txtBoxKey.Items.Item(txtBoxKey.SelectedIndex), GwItem)
                If gItem IsNot Nothing Then
                    txtBoxKeyWhere = gItem.value
                End If
            End If
            ' A blank box key, or "all" in any letter case, drops the box filter so every box is
            ' counted.
            txtBoxKeyWhere = IIf(SysPublic.IsBlank(txtBoxKeyWhere) Or LCase(txtBoxKeyWhere) = "all", "", " AccAccRecord.BoxKey='" & Replace(txtBoxKeyWhere, "'", "''") & "' And ")

            'accAccRecord
            Dim rs_Sql As String
            Dim rs As Object
            ' The inner query sums eMoney per BankKey for the logged-in user's matching records,
            ' the join adds each bank's Title, and rows come out largest total first, while banks
            ' with no records in range get no row.
            rs_Sql = "Select AccBank.Title,p.eSum" &
                " From AccBank Inner Join (Select AccAccRecord.BankKey as KeyField,sum(AccAccRecord.eMoney) as eSum" &
                " From AccAccRecord where " & accTypeWhere & txtBoxKeyWhere & " (AccAccRecord.AccDay Between '" & FormatSqlDateTime(SysPublic.SafeRequest(txtDateStart.Text, 1, 0)) & "' And '" & FormatSqlDateTime(SysPublic.SafeRequest(txtDateEnd.Text, 1, 0)) & "') And AccAccRecord.PassId='" & SysPublic.SafeRequest(LoginUser.PassID, 1, 0) & "' Group By BankKey) as p On p.KeyField=AccBank.BankKey order by eSum Desc"

            ' The result is read as a two-dimensional array indexed column first, where rs(0, i)
            ' is the title and rs(1, i) the sum of row i.
            rs = GetRsRows(rs_Sql)
            Dim nMoney As Double
            Dim nTitle As String
            If IsArray(rs) Then
                For i = 0 To UBound(rs, 2)
                    nMoney = SysPublic.BitValue(rs(1, i).ToString)
                    '系列数据
                    nTitle = SysPublic.ClearNullValue(rs(0, i))
                    ' The X value is only the row position, so slices keep the descending order of
                    ' the sums.
                    .Series("daySpline").Points.AddXY(i, nMoney)
                    ' The label passes the title through xLeft with 10 and appends the amount,
                    ' while the tooltip keeps the full title.
                    .Series("daySpline").Points(i).AxisLabel = SysPublic.xLeft(nTitle, 10) & "(" & nMoney & ")"
                    .Series("daySpline").Points(i).ToolTip = nTitle & "(" & CStr(nMoney) & ")"
                Next
            Else
                ' Reached when the query gives no array, which leaves the chart with a cleared,
                ' empty series.
                MsgBox(SysLanguageNet.GetLanguageData("text", "/Root/sFrm/Analyse/Msg.Frm/Err.1"), vbOKOnly, SysLanguageNet.GetLanguageData("t", "/Root/sFrm/Analyse/Msg.Frm/Err.1"))
            End If

            '图例变更
            .Legends(0).Docking = DataVisualization.Charting.Docking.Right

        End With
    End Sub

    ''' <summary>
    ''' Runs the same analysis as auto mode, using whatever dates and filters are selected at that
    ''' moment.
    ''' </summary>
    Private Sub BtnBegin_Click(sender As System.Object, e As System.EventArgs) Handles BtnBegin.Click
        '分析数据
        accBankRankList()
    End Sub
End Class

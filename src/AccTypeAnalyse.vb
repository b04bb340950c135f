' Draws a pie chart of summed account-record money per category key for the logged-in user over a
' chosen date range. On load the form sets the date pickers, fills the mType and book dropdowns,
' optionally runs the analysis at once, and then applies language captions and fonts. The caller
' must set dataAccType before the form loads, because both Load and accBoxUserRankList read it.
' The Begin button reruns the same query with whatever the controls hold at that moment.
Imports CyteVelSysPublicNet

Public Class AccTypeAnalyse
    ''' <summary>
    ''' Matched case-insensitively. Load adjusts the mType list flags from it, and the analysis uses
    ''' it to pick the grouped column and the AccType.Type value to join on.
    ''' </summary>
    Friend dataAccType As String

    Private Sub AccBoxAnalyse_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        With txtDateStart
            ' The start date defaults to DayInterval days before today, so an interval of 30 gives
            ' today minus 30 days; the end date is today.
            .Value = Date.Now.Date.AddDays(-UserSoftSettings.DayInterval)
            ' The yyyy-MM-dd format fixes the .Text that the query later reads from both pickers.
            .Format = DateTimePickerFormat.Custom
            .CustomFormat = "yyyy-MM-dd"
        End With
        With txtDateEnd
            .Value = Today()
            .Format = DateTimePickerFormat.Custom
            .CustomFormat = "yyyy-MM-dd"
        End With
        Dim Inc As Boolean = True
        Dim InOther As Boolean = True
        Dim Outc As Boolean = True
        Dim OutOther As Boolean = True
        ' "inc" clears both incoming flags and "outc" clears both outgoing flags. Any other type
        ' passes all four flags as True.
        Select Case LCase(Me.dataAccType)
            Case "inc"
                Inc = False
                InOther = False
            Case "outc"
                Outc = False
                OutOther = False
        End Select
        mTypeSltList(txtmType, True, Outc, Inc, OutOther, InOther)
        ' Selecting index 0 assumes the list filler added at least one item.
        txtmType.SelectedIndex = 0
        'AccBox SolList
        txtBoxKeyList(txtBoxKey)
        txtBoxKey.SelectedIndex = 0
        '开始分析
        If UserSoftSettings.AutoAnalyse = 1 Then
            ' Runs automatically only when AutoAnalyse is exactly 1; otherwise the user must press
            ' Begin.
            accBoxUserRankList()
        End If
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
    Private Sub Panel1_Paint(sender As Object, e As PaintEventArgs) Handles Panel1.Paint
        With LineShape1
            .X1 = 0
            .X2 = Me.Width
            ' The separator runs across the full form width, 4 pixels above the panel bottom, and
            ' is recomputed on every paint.
            .Y1 = Me.Panel1.Height - 4
            .Y2 = .Y1
            .BorderColor = SystemColors.ActiveBorder
        End With
    End Sub
    Sub accBoxUserRankList()
        With Chart1
            ' Chart areas and series are cleared so a rerun starts fresh. Legends(0) relies on a
            ' legend already existing on the chart.
            .ChartAreas.Clear()
            Dim chartAreaAll As New System.Windows.Forms.DataVisualization.Charting.ChartArea("accBoxUserRank")
            .ChartAreas.Add(chartAreaAll)
            .Legends(0).Font = New System.Drawing.Font("", 9, System.Drawing.FontStyle.Bold)
            .Series.Clear()
            Dim FieldKey As String = ""
            Dim AccHowType As String = ""
            ' For example, "handler" groups records by handlerkey and joins only AccType rows
            ' whose Type is 'Handler'.
            Select Case LCase(Me.dataAccType)
                Case "inc"
                    FieldKey = "subjectkey"
                    AccHowType = " AccType.Type='InC' "
                Case "outc"
                    FieldKey = "subjectkey"
                    AccHowType = " AccType.Type='OutC' "
                Case "handler"
                    FieldKey = "handlerkey"
                    AccHowType = " AccType.Type='Handler' "
                Case "paytype"
                    FieldKey = "payTypekey"
                    AccHowType = " AccType.Type='payType' "
                Case "voucher"
                    FieldKey = "voucherkey"
                    AccHowType = " AccType.Type='Voucher' "
            End Select
            Dim seriesName As String = "daySpline"
            Dim SeriesAccUserX1 As New System.Windows.Forms.DataVisualization.Charting.Series(seriesName)
            SeriesAccUserX1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Pie
            .Series.Add(SeriesAccUserX1)
            '判断帐务心情过滤
            Dim mTypVal As String = ""
            If txtmType.SelectedIndex >= 0 Then
                Dim Gitm As GwItem = TryCast(txtmType.Items(txtmType.SelectedIndex), GwItem)
                If Gitm IsNot Nothing Then
                    mTypVal = Gitm.value
                End If
            End If
            ' This filter is added only for a non-blank mType, with single quotes doubled. It ends
            ' in " And " so it chains directly before the date clause.
            Dim InStr_Filter_mType As String = IIf(SysPublic.IsBlank(mTypVal), "", " AccAccRecord.mType='" & Replace(mTypVal, "'", "''") & "' And ")
            '判断账簿选择
            Dim BoxKeyVal As String = ""
            If txtBoxKey.SelectedIndex >= 0 Then
                Dim Gitm As GwItem = TryCast(txtBoxKey.Items(txtBoxKey.SelectedIndex), GwItem)
                If Gitm IsNot Nothing Then
                    BoxKeyVal = Gitm.value
                End If
            End If
            ' A blank book value or "all" in any case drops the book filter.
            Dim InStr_Filter_BoxKey As String = IIf(SysPublic.IsBlank(BoxKeyVal) Or LCase(BoxKeyVal) = "all", "", " AccAccRecord.BoxKey='" & Replace(BoxKeyVal, "'", "''") & "' And ")
            '拼接成SQL语句
            Dim InsSQL As String = "Select AccType.Title,p.eSum From AccType Inner Join (Select AccAccRecord." & FieldKey _
                                               & " as KeyField,sum(AccAccRecord.eMoney) as eSum From AccAccRecord where " _
                                               & InStr_Filter_mType & InStr_Filter_BoxKey _
                                               & " (AccAccRecord.AccDay Between '" & FormatSqlDateTime(SysPublic.SafeRequest(Me.txtDateStart.Text, 1, 0)) _
                                               & "' And '" & FormatSqlDateTime(SysPublic.SafeRequest(Me.txtDateEnd.Text, 1, 0)) _
                                               & "') And AccAccRecord.PassId='" & SysPublic.SafeRequest(LoginUser.PassID, 1, 0) _
                                               & "' Group By " & FieldKey & ") as p On p.KeyField=AccType.TypeKey And " & AccHowType & " order by eSum Desc"
            Dim tRows As Object = GetRsRows(InsSQL)
            ' A non-array result is treated as no data, and the error message is shown.
            If IsArray(tRows) Then
                Dim rVal As Double
                Dim KeysVal As String
                ' Rows are indexed as (column, row), so the second dimension bounds the loop;
                ' column 0 is the title and column 1 is the sum.
                For i As Object = 0 To CLng(UBound(tRows, 2))
                    rVal = SysPublic.BitValue(tRows(1, i).ToString)
                    KeysVal = SysPublic.ClearNullValue(tRows(0, i))
                    .Series(seriesName).Points.AddXY(i, rVal)
                    ' The axis label holds a shortened title from xLeft(…, 6) plus the sum, while
                    ' the tooltip keeps the full title.
                    .Series(seriesName).Points(i).AxisLabel = SysPublic.xLeft(KeysVal, 6) & "(" & rVal & ")"
                    .Series(seriesName).Points(i).ToolTip = KeysVal & "(" & rVal & ")"
                Next
            Else
                MsgBox(GetLanguageData("text", "/Root/sFrm/Analyse/Msg.Frm/Err.1"), vbOKOnly, GetLanguageData("t", "/Root/sFrm/Analyse/Msg.Frm/Err.1"))
            End If
            .Legends(0).Docking = DataVisualization.Charting.Docking.Right
        End With
    End Sub

    Private Sub BtnBegin_Click(sender As Object, e As EventArgs) Handles BtnBegin.Click
        ' Reruns the analysis with the current filters and dates.
        accBoxUserRankList()
    End Sub
End Class

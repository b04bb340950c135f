''' <summary>
''' Builds a pie chart of per-user money totals for the logged-in pass ID over a date range, with
''' optional filters on record type and box key. On load, the form sets both date pickers, fills the
''' two filter lists and applies localized captions and fonts. It runs the analysis at once only
''' when the AutoAnalyse setting is 1. The Begin button reruns the same analysis. Each run rebuilds
''' the chart area and series before querying, so results never stack.
''' </summary>
Public Class UserAnalyse
    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The start date is today minus the configured day interval, so an interval of 30 gives a
        ' window from 30 days ago to today. The yyyy-MM-dd format matters because the pickers'
        ' Text is what goes into the SQL date range.
        Me.txtDateStart.Value = DateTime.Now.Date.AddDays(-UserSoftSettings.DayInterval) : With Me.txtDateStart : .Format = DateTimePickerFormat.Custom : .CustomFormat = "yyyy-MM-dd" : End With
        With Me.txtDateEnd : .Value = Today : .Format = DateTimePickerFormat.Custom : .CustomFormat = "yyyy-MM-dd" : End With
        ' Selecting index 0 relies on the list helpers adding at least one item.
        mTypeSltList(txtmType, True, True, True, True, True) : txtmType.SelectedIndex = 0
        txtBoxKeyList(txtBoxKey) : txtBoxKey.SelectedIndex = 0

        If UserSoftSettings.AutoAnalyse = 1 Then accBankRankList()
        LoadFrmLanguage()
    End Sub
    Public Sub LoadFrmLanguage()
        Me.LabelAccBox.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sFrm/AccBox/myBase")
        SysLanguageNet.SetObjFontGUI(Me.LabelAccBox, "/Root/sFrm/AccBox/myBase")
        SysLanguageNet.SetObjFontGUI(txtBoxKey, "/Root/sFrm/AccBox/myBase")

        Me.LabelTimeW.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/Label.DT")
        SysLanguageNet.SetObjFontGUI(LabelTimeW, "/Root/sPbcOpn/FrmCry/Label.DT")

        Me.BtnBegin.Text = SysLanguageNet.GetLanguageData("Caption", "/Root/sPbcOpn/FrmCry/Analyse")
        SysLanguageNet.SetObjFontGUI(BtnBegin, "/Root/sPbcOpn/FrmCry/Analyse")
    End Sub
    Private Sub Panel1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint
        With Me.LineShape1
            ' The separator line is redrawn on every panel paint, so it spans the full form width
            ' and stays 4 pixels above the panel bottom after a resize.
            .X1 = 0 : .X2 = Me.Width : .Y1 = Me.Panel1.Height - 4 : .Y2 = .Y1
            .BorderColor = System.Drawing.SystemColors.ActiveBorder
        End With
    End Sub
    Public Sub accBankRankList()
        With Me.Chart1
            .ChartAreas.Clear()
            Dim ChartArea As New System.Windows.Forms.DataVisualization.Charting.ChartArea("accBoxUserRank") : .ChartAreas.Add(ChartArea)
            .Legends(0).Font = New Font("", 9, FontStyle.Bold)
            .Series.Clear()
            Dim sSeries As New DataVisualization.Charting.Series("daySpline") : sSeries.ChartType = DataVisualization.Charting.SeriesChartType.Pie : .Series.Add(sSeries)

            Dim mType As String = ""
            If txtmType.SelectedIndex >= 0 Then
                Dim Sel As GwItem = TryCast(txtmType.Items(txtmType.SelectedIndex), GwItem)
                If Sel IsNot Nothing Then mType = Sel.value
            End If
            ' A blank type drops this condition. Otherwise single quotes are doubled, and the
            ' trailing "And" lets the clause chain into the date condition.
            Dim sMType As String = IIf(SysPublic.IsBlank(mType), "", " AccAccRecord.mType='" & Replace(mType, "'", "''") & "' And ")

            Dim BoxKey As String = ""
            If txtBoxKey.SelectedIndex >= 0 Then
                Dim Sel As GwItem = TryCast(txtBoxKey.Items(txtBoxKey.SelectedIndex), GwItem)
                If Sel IsNot Nothing Then BoxKey = Sel.value
            End If
            ' A blank key, or "all" in any letter case, means no box filter.
            Dim sBoxKey As String = IIf(SysPublic.IsBlank(BoxKey) Or LCase(BoxKey) = "all", "", " AccAccRecord.BoxKey='" & Replace(BoxKey, "'", "''") & "' And ")

            ' The query sums eMoney per UserTitle in descending order, so the slices come out from
            ' largest to smallest.
            Dim sSQL As String = "Select AccAccRecord.UserTitle,sum(AccAccRecord.eMoney) as eSum From AccAccRecord where " & sMType & sBoxKey & " (AccAccRecord.AccDay Between '" & FormatSqlDateTime(SysPublic.SafeRequest(txtDateStart.Text, 1, 0)) & "' And '" & FormatSqlDateTime(SysPublic.SafeRequest(txtDateEnd.Text, 1, 0)) & "') And AccAccRecord.PassId='" & SysPublic.SafeRequest(CStr(LoginUser.PassID), 1, 0) & "' Group By UserTitle order by eSum Desc"
            Dim RsArray As Object = GetRsRows(sSQL)
            If IsArray(RsArray) Then
                Dim Cols, iCell As Object
                ' The result array is indexed (column, row), with column 0 as the title and column
                ' 1 as the sum. Dimension 2's upper bound is the last row index.
                Cols = UBound(RsArray, 2)
                For iCell = 0 To Cols
                    Dim eSum As Double = SysPublic.BitValue(RsArray(1, iCell).ToString)
                    ' The row index is the X value. Because the series was just cleared,
                    ' Points(iCell) is the point added here.
                    Dim UserTitle As String = SysPublic.ClearNullValue(RsArray(0, iCell)) : .Series("daySpline").Points.AddXY(iCell, eSum)
                    .Series("daySpline").Points(iCell).AxisLabel = SysPublic.xLeft(UserTitle, 10) & "(" & eSum & ")"
                    .Series("daySpline").Points(iCell).ToolTip = UserTitle & "(" & eSum & ")"
                Next
            Else
                ' A non-array result shows a localized message and leaves the pie empty.
                MsgBox(SysLanguageNet.GetLanguageData("text", "/Root/sFrm/Analyse/Msg.Frm/Err.1"), MsgBoxStyle.OkOnly, SysLanguageNet.GetLanguageData("t", "/Root/sFrm/Analyse/Msg.Frm/Err.1"))
            End If
            .Legends(0).Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Right
        End With
    End Sub
    Private Sub BtnBegin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBegin.Click
        accBankRankList()
    End Sub
End Class

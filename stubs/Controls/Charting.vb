' Stand-in for System.Windows.Forms.DataVisualization.Charting (the Chart control): Mono's assembly is
' unimplemented (adding a ChartArea throws NotImplementedException) and no served package has it for net48.
' The chart renderer is not rebuilt: the Chart paints what the code puts in plainly (line/spline: polylines
' over the points with their labels under them; pie: sectors; bar: bars), its legend and axis titles as text.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing.Drawing2D

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Enum SeriesChartType
        Column ' the default; painted as bars, like Bar
        Spline
        Bar
        Pie
    End Enum

    Public Enum ChartDashStyle
        NotSet
        Dot
        Solid
    End Enum

    Public Enum Docking
        Top
        Right
    End Enum

    Public Enum AxisEnabled
        Auto
        [True]
    End Enum

    Public Class ChartNamedElement
        Public Property Name As String = ""
        Friend Owner As Chart
    End Class

    ''' <summary>Elements by index or by name; any change repaints the owning chart.</summary>
    Public Class ChartNamedElementCollection(Of T As ChartNamedElement)
        Inherits Collection(Of T)
        Private ReadOnly chart As Chart
        Friend Sub New(ByVal owner As Chart)
            chart = owner
        End Sub
        Default Public Overloads ReadOnly Property Item(ByVal name As String) As T
            Get
                For Each e As T In Me
                    If e.Name = name Then Return e
                Next
                Throw New ArgumentException("No chart element named '" & name & "'.")
            End Get
        End Property
        ''' <summary>
        ''' Names are not checked here, so two elements may share one and the name indexer then
        ''' returns the first; the Chart control refuses a duplicate name with an ArgumentException.
        ''' </summary>
        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As T)
            item.Owner = chart
            MyBase.InsertItem(index, item)
            chart.Invalidate()
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            chart.Invalidate()
        End Sub
    End Class

    Public Class Grid
        Public Property LineColor As Color = Color.Black
        Public Property LineDashStyle As ChartDashStyle = ChartDashStyle.Solid
    End Class

    Public Class TickMark
        Inherits Grid
        Public Property Enabled As Boolean = True
        Public Property Size As Single = 1
    End Class

    Public Class Axis
        Public Property Title As String = ""
        Public Property Enabled As AxisEnabled = AxisEnabled.Auto
        Public Property LineWidth As Integer = 1
        Public Property Interval As Double
        Public Property LabelAutoFitMaxFontSize As Integer = 10
        Public ReadOnly Property MajorGrid As New Grid
        ''' <summary>
        ''' Neither tick mark is ever painted here, and their settings are only stored, while the
        ''' Chart control draws tick marks along the axis from them.
        ''' </summary>
        Public ReadOnly Property MajorTickMark As New TickMark
        Public ReadOnly Property MinorTickMark As New TickMark
    End Class

    Public Class ChartArea
        Inherits ChartNamedElement
        Public ReadOnly Property AxisX As New Axis
        Public ReadOnly Property AxisY As New Axis
        Public Sub New()
        End Sub
        Public Sub New(ByVal name As String)
            Me.Name = name
        End Sub
    End Class

    Public Class Legend
        Inherits ChartNamedElement
        Private _font As Font, _docking As Docking = Docking.Right
        Public Property Font As Font
            Get
                Return If(_font, Control.DefaultFont)
            End Get
            Set(ByVal value As Font)
                _font = value : If Owner IsNot Nothing Then Owner.Invalidate()
            End Set
        End Property
        Public Property Docking As Docking
            Get
                Return _docking
            End Get
            Set(ByVal value As Docking)
                _docking = value : If Owner IsNot Nothing Then Owner.Invalidate()
            End Set
        End Property
    End Class

    Public Class DataPointCustomProperties
        Public Property AxisLabel As String = ""
        Public Property ToolTip As String = ""
        ''' <summary>
        ''' MarkerSize, like EmptyPointStyle, is kept but unused: no markers are drawn on lines,
        ''' unlike the Chart control.
        ''' </summary>
        Public Property MarkerSize As Integer = 5
    End Class

    Public Class DataPoint
        Inherits DataPointCustomProperties
        Friend Series As Series
        Friend Property XValue As Double
        Friend Property YValues As Double() = {0}
        Public Sub SetValueY(ByVal ParamArray yValue() As Object)
            YValues = Array.ConvertAll(yValue, Function(v) CDbl(v))
            If Series IsNot Nothing AndAlso Series.Owner IsNot Nothing Then Series.Owner.Invalidate()
        End Sub
        ''' <summary>What the axis or legend shows for this point: its AxisLabel, else its X value.</summary>
        Friend ReadOnly Property Label As String
            Get
                Return If(AxisLabel <> "", AxisLabel, CStr(XValue))
            End Get
        End Property
    End Class

    Public Class DataPointCollection
        Inherits Collection(Of DataPoint)
        Private ReadOnly series As Series
        Friend Sub New(ByVal owner As Series)
            series = owner
        End Sub
        Public Function AddXY(ByVal xValue As Object, ByVal ParamArray yValue() As Object) As Integer
            Dim p As New DataPoint With {.XValue = CDbl(xValue)}
            Add(p) : p.SetValueY(yValue)
            Return Count - 1
        End Function
        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As DataPoint)
            item.Series = series
            MyBase.InsertItem(index, item)
        End Sub
    End Class

    Public Class Series
        Inherits ChartNamedElement
        Public Property ChartArea As String = ""
        Public Property Legend As String = ""
        Public Property LegendText As String = ""
        Public Property ChartType As SeriesChartType = SeriesChartType.Column
        Public Property BorderWidth As Integer = 1
        Public Property BorderColor As Color = Color.Empty
        Public Property BorderDashStyle As ChartDashStyle = ChartDashStyle.Solid
        Public ReadOnly Property EmptyPointStyle As New DataPointCustomProperties
        Public ReadOnly Property Points As DataPointCollection
        Public Sub New()
            Points = New DataPointCollection(Me)
        End Sub
        Public Sub New(ByVal name As String)
            Me.New() : Me.Name = name
        End Sub
    End Class

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Private Shared ReadOnly Palette As Color() = {Color.RoyalBlue, Color.DarkOrange, Color.Firebrick, Color.SeaGreen,
            Color.MediumPurple, Color.SaddleBrown, Color.DeepPink, Color.Teal, Color.Olive, Color.SlateGray}
        Private ReadOnly tip As New ToolTip
        Private tipText As String = ""
        Private ReadOnly hits As New List(Of KeyValuePair(Of GraphicsPath, String))

        Public ReadOnly Property ChartAreas As ChartNamedElementCollection(Of ChartArea)
        Public ReadOnly Property Legends As ChartNamedElementCollection(Of Legend)
        Public ReadOnly Property Series As ChartNamedElementCollection(Of Series)
        Public Property BorderlineColor As Color = Color.Black
        Public Property BorderlineDashStyle As ChartDashStyle = ChartDashStyle.NotSet

        Public Sub New()
            ChartAreas = New ChartNamedElementCollection(Of ChartArea)(Me)
            Legends = New ChartNamedElementCollection(Of Legend)(Me)
            Series = New ChartNamedElementCollection(Of Series)(Me)
            BackColor = Color.White
            DoubleBuffered = True
            ResizeRedraw = True
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Invalidate()
        End Sub

        Private Shared Function PenOf(ByVal c As Color, ByVal width As Single, ByVal style As ChartDashStyle) As Pen
            Return New Pen(c, width) With {.DashStyle = If(style = ChartDashStyle.Dot, DashStyle.Dot, DashStyle.Solid), .LineJoin = LineJoin.Round}
        End Function

        Private Function SeriesColor(ByVal s As Series) As Color
            ' BorderColor sets a colour only for spline series here; every other series takes the
            ' palette colour by its index and its bars get no outline, which BorderColor would
            ' draw in the Chart control.
            If s.BorderColor <> Color.Empty AndAlso s.ChartType = SeriesChartType.Spline Then Return s.BorderColor
            Return Palette(Series.IndexOf(s) Mod Palette.Length)
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            For Each h In hits : h.Key.Dispose() : Next
            hits.Clear()
            If BorderlineDashStyle <> ChartDashStyle.NotSet Then
                Using p As Pen = PenOf(BorderlineColor, 1, BorderlineDashStyle)
                    g.DrawRectangle(p, 0, 0, Width - 1, Height - 1)
                End Using
            End If
            Dim pie As Series = Series.FirstOrDefault(Function(s) s.ChartType = SeriesChartType.Pie)
            ' Legend entries: a pie lists its points, other charts list their series.
            Dim entries As New List(Of KeyValuePair(Of String, Color))
            If pie IsNot Nothing Then
                For i As Integer = 0 To pie.Points.Count - 1
                    entries.Add(New KeyValuePair(Of String, Color)(pie.Points(i).Label, Palette(i Mod Palette.Length)))
                Next
            Else
                For Each s As Series In Series
                    entries.Add(New KeyValuePair(Of String, Color)(If(s.LegendText <> "", s.LegendText, s.Name), SeriesColor(s)))
                Next
            End If
            Dim r As New RectangleF(6, 6, Width - 12, Height - 12)
            ' Only the first legend and the first chart area are used, and each series' ChartArea
            ' and Legend names are ignored, whereas the Chart control places every series in the
            ' area and legend it names.
            If Legends.Count > 0 AndAlso entries.Count > 0 Then r = DrawLegend(g, Legends(0), entries, r)
            If ChartAreas.Count = 0 OrElse r.Width < 20 OrElse r.Height < 20 Then Return
            Dim area As ChartArea = ChartAreas(0)
            ' Only the Y axis title is drawn, as plain text at the top left above the plot; the X
            ' title, Axis.Enabled and LabelAutoFitMaxFontSize have no effect here, unlike the
            ' Chart control.
            If area.AxisY.Title <> "" Then
                g.DrawString(area.AxisY.Title, Font, Brushes.Black, r.Location)
                r = New RectangleF(r.X, r.Y + Font.Height + 2, r.Width, r.Height - Font.Height - 2)
            End If
            If pie IsNot Nothing Then
                DrawPie(g, pie, r)
            ElseIf Series.Any(Function(s) s.ChartType <> SeriesChartType.Spline) Then
                DrawBars(g, area, r)
            Else
                DrawLines(g, area, r)
            End If
        End Sub

        ''' <summary>Draws the legend docked at the top (one row, wrapping) or right (one column) and returns what is left.</summary>
        Private Function DrawLegend(ByVal g As Graphics, ByVal lg As Legend, ByVal entries As List(Of KeyValuePair(Of String, Color)), ByVal r As RectangleF) As RectangleF
            Dim f As Font = lg.Font, h As Single = f.GetHeight(g) + 4, sw As Single = h - 6
            Dim sizes = entries.Select(Function(en) g.MeasureString(en.Key, f).Width + sw + 12).ToList()
            Dim x As Single, y As Single
            If lg.Docking = Docking.Top Then
                x = r.X : y = r.Y
                For i As Integer = 0 To entries.Count - 1
                    If x > r.X AndAlso x + sizes(i) > r.Right Then x = r.X : y += h
                    DrawEntry(g, f, entries(i), x, y, sw) : x += sizes(i)
                Next
                Return RectangleF.FromLTRB(r.X, y + h + 4, r.Right, r.Bottom)
            End If
            Dim w As Single = Math.Min(sizes.Max(), r.Width / 2)
            x = r.Right - w : y = r.Y
            For i As Integer = 0 To entries.Count - 1
                If y + h > r.Bottom Then Exit For
                DrawEntry(g, f, entries(i), x, y, sw) : y += h
            Next
            Return RectangleF.FromLTRB(r.X, r.Y, x - 6, r.Bottom)
        End Function

        Private Shared Sub DrawEntry(ByVal g As Graphics, ByVal f As Font, ByVal en As KeyValuePair(Of String, Color), ByVal x As Single, ByVal y As Single, ByVal sw As Single)
            Using b As New SolidBrush(en.Value)
                g.FillRectangle(b, x, y + 3, sw, sw)
            End Using
            g.DrawString(en.Key, f, Brushes.Black, x + sw + 4, y + 2)
        End Sub

        Private Sub AddHit(ByVal path As GraphicsPath, ByVal p As DataPoint)
            If p.ToolTip <> "" Then hits.Add(New KeyValuePair(Of GraphicsPath, String)(path, p.ToolTip)) Else path.Dispose()
        End Sub

        Private Sub DrawPie(ByVal g As Graphics, ByVal s As Series, ByVal r As RectangleF)
            Dim total As Double = s.Points.Sum(Function(p) Math.Abs(p.YValues(0)))
            If total = 0 Then Return
            Dim d As Single = Math.Min(r.Width, r.Height) - 4
            Dim c As New RectangleF(r.X + (r.Width - d) / 2, r.Y + (r.Height - d) / 2, d, d)
            Dim start As Single = -90
            g.SmoothingMode = SmoothingMode.AntiAlias
            For i As Integer = 0 To s.Points.Count - 1
                Dim sweep As Single = CSng(Math.Abs(s.Points(i).YValues(0)) / total * 360)
                If sweep > 0 Then
                    Using b As New SolidBrush(Palette(i Mod Palette.Length))
                        g.FillPie(b, c.X, c.Y, c.Width, c.Height, start, sweep)
                    End Using
                    g.DrawPie(Pens.White, c.X, c.Y, c.Width, c.Height, start, sweep)
                    Dim path As New GraphicsPath : path.AddPie(c.X, c.Y, c.Width, c.Height, start, sweep)
                    AddHit(path, s.Points(i))
                End If
                start += sweep
            Next
        End Sub

        ''' <summary>Value range from 0 (or the lowest value) to the highest, rounded to a step of 1, 2 or 5 times a power of ten.</summary>
        Private Shared Function NiceRange(ByVal values As IEnumerable(Of Double), ByRef lo As Double, ByRef hi As Double) As Double
            lo = Math.Min(0, If(values.Any(), values.Min(), 0)) : hi = Math.Max(0, If(values.Any(), values.Max(), 0))
            If hi = lo Then hi = lo + 1
            Dim raw As Double = (hi - lo) / 5, mag As Double = Math.Pow(10, Math.Floor(Math.Log10(raw)))
            Dim stp As Double = If(raw / mag <= 1, 1, If(raw / mag <= 2, 2, If(raw / mag <= 5, 5, 10))) * mag
            lo = Math.Floor(lo / stp) * stp : hi = Math.Ceiling(hi / stp) * stp
            Return stp
        End Function

        Private Sub DrawLines(ByVal g As Graphics, ByVal area As ChartArea, ByVal r As RectangleF)
            Dim n As Integer = If(Series.Count = 0, 0, Series.Max(Function(s) s.Points.Count))
            If n = 0 Then Return
            Dim lo, hi As Double
            Dim stp As Double = NiceRange(Series.SelectMany(Function(s) s.Points).Select(Function(p) p.YValues(0)).ToList(), lo, hi)
            Dim yw As Single = 0
            For v As Double = lo To hi + stp / 2 Step stp
                yw = Math.Max(yw, g.MeasureString(v.ToString("#,0.##"), Font).Width)
            Next
            Dim fh As Single = Font.GetHeight(g)
            Dim plot As RectangleF = RectangleF.FromLTRB(r.X + yw + 4, r.Y + fh / 2, r.Right - 4, r.Bottom - fh - 6)
            If plot.Width < 10 OrElse plot.Height < 10 Then Return
            Dim yOf = Function(v As Double) CSng(plot.Bottom - (v - lo) / (hi - lo) * plot.Height)
            Dim xOf = Function(i As Integer) CSng(plot.X + (i + 0.5) * plot.Width / n)
            ' Value grid with its labels on the left.
            Using gp As Pen = PenOf(area.AxisY.MajorGrid.LineColor, 1, area.AxisY.MajorGrid.LineDashStyle)
                For v As Double = lo To hi + stp / 2 Step stp
                    g.DrawLine(gp, plot.X, yOf(v), plot.Right, yOf(v))
                    Dim t As String = v.ToString("#,0.##")
                    g.DrawString(t, Font, Brushes.Black, plot.X - 2 - g.MeasureString(t, Font).Width, yOf(v) - fh / 2)
                Next
            End Using
            Using ap As New Pen(Color.Gray, area.AxisX.LineWidth)
                g.DrawLine(ap, plot.X, plot.Bottom, plot.Right, plot.Bottom)
                g.DrawLine(ap, plot.X, plot.Y, plot.X, plot.Bottom)
            End Using
            ' Point labels under the axis, every Interval-th point (more apart if they would overlap).
            Dim first As Series = Series.First(Function(s) s.Points.Count = n)
            Dim lw As Single = first.Points.Max(Function(p) g.MeasureString(p.Label, Font).Width) + 6
            Dim every As Integer = Math.Max(CInt(Math.Max(area.AxisX.Interval, 1)), CInt(Math.Ceiling(lw * n / plot.Width)))
            Dim labelEnd As Single = Single.MinValue
            For i As Integer = 0 To n - 1 Step every
                Dim t As String = first.Points(i).Label
                g.DrawLine(Pens.Gray, xOf(i), plot.Bottom, xOf(i), plot.Bottom + 3)
                Dim tw As Single = g.MeasureString(t, Font).Width
                Dim x As Single = Math.Max(r.X, Math.Min(xOf(i) - tw / 2, r.Right - tw))
                If x >= labelEnd Then g.DrawString(t, Font, Brushes.Black, x, plot.Bottom + 4) : labelEnd = x + tw
            Next
            g.SmoothingMode = SmoothingMode.AntiAlias
            ' No hit paths are recorded for line points, so a point's ToolTip shows only on pie
            ' sectors and bars here, while the Chart control also shows it on line points.
            For Each s As Series In Series
                If s.Points.Count = 0 Then Continue For
                Dim pts As PointF() = s.Points.Select(Function(p, i) New PointF(xOf(i), yOf(p.YValues(0)))).ToArray()
                Using p As Pen = PenOf(SeriesColor(s), s.BorderWidth, s.BorderDashStyle)
                    If pts.Length > 1 Then g.DrawLines(p, pts) Else g.DrawEllipse(p, pts(0).X - 2, pts(0).Y - 2, 4, 4)
                End Using
            Next
        End Sub

        ''' <summary>Horizontal bars, one row per point of each series (point by point, the first at the bottom), its label on the left.</summary>
        Private Sub DrawBars(ByVal g As Graphics, ByVal area As ChartArea, ByVal r As RectangleF)
            Dim rows As New List(Of KeyValuePair(Of Series, DataPoint))
            Dim n As Integer = If(Series.Count = 0, 0, Series.Max(Function(s) s.Points.Count))
            For i As Integer = 0 To n - 1
                For Each s As Series In Series
                    If i < s.Points.Count Then rows.Add(New KeyValuePair(Of Series, DataPoint)(s, s.Points(i)))
                Next
            Next
            If rows.Count = 0 Then Return
            Dim lo, hi As Double
            Dim stp As Double = NiceRange(rows.Select(Function(kv) kv.Value.YValues(0)).ToList(), lo, hi)
            Dim fh As Single = Font.GetHeight(g)
            Dim lw As Single = Math.Min(rows.Max(Function(kv) g.MeasureString(kv.Value.Label, Font).Width), r.Width / 3)
            Dim plot As RectangleF = RectangleF.FromLTRB(r.X + lw + 6, r.Y, r.Right - 20, r.Bottom - fh - 4)
            If plot.Width < 10 OrElse plot.Height < 10 Then Return
            Dim xOf = Function(v As Double) CSng(plot.X + (v - lo) / (hi - lo) * plot.Width)
            Using gp As Pen = PenOf(area.AxisY.MajorGrid.LineColor, 1, area.AxisY.MajorGrid.LineDashStyle)
                For v As Double = lo To hi + stp / 2 Step stp
                    Dim t As String = v.ToString("#,0.##")
                    g.DrawLine(gp, xOf(v), plot.Y, xOf(v), plot.Bottom)
                    g.DrawString(t, Font, Brushes.Black, xOf(v) - g.MeasureString(t, Font).Width / 2, plot.Bottom + 2)
                Next
            End Using
            Dim rh As Single = plot.Height / rows.Count, labelEnd As Single = Single.MinValue
            For k As Integer = rows.Count - 1 To 0 Step -1
                Dim y As Single = plot.Bottom - (k + 1) * rh, v As Double = rows(k).Value.YValues(0)
                Dim bar As RectangleF = RectangleF.FromLTRB(Math.Min(xOf(0), xOf(v)), y + rh * 0.15F, Math.Max(xOf(0), xOf(v)), y + rh * 0.85F)
                Using b As New SolidBrush(SeriesColor(rows(k).Key))
                    g.FillRectangle(b, bar)
                End Using
                Dim path As New GraphicsPath : path.AddRectangle(bar) : AddHit(path, rows(k).Value)
                If y + rh / 2 - fh / 2 >= labelEnd Then
                    Dim t As String = rows(k).Value.Label
                    g.DrawString(t, Font, Brushes.Black, RectangleF.FromLTRB(r.X, y + rh / 2 - fh / 2, plot.X - 4, y + rh / 2 + fh),
                                 New StringFormat With {.Alignment = StringAlignment.Far, .FormatFlags = StringFormatFlags.NoWrap})
                    labelEnd = y + rh / 2 + fh / 2
                End If
            Next
            Using ap As New Pen(Color.Gray, area.AxisX.LineWidth)
                g.DrawLine(ap, plot.X, plot.Y, plot.X, plot.Bottom)
                g.DrawLine(ap, plot.X, plot.Bottom, plot.Right, plot.Bottom)
            End Using
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            Dim text As String = If(hits.FirstOrDefault(Function(h) h.Key.IsVisible(e.Location)).Value, "")
            If text = tipText Then Return
            tipText = text
            If text = "" Then tip.Hide(Me) Else tip.Show(text, Me, e.X + 12, e.Y + 16)
        End Sub

        Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
            MyBase.OnMouseLeave(e)
            tipText = "" : tip.Hide(Me)
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then tip.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class
End Namespace

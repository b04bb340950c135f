' Stand-in for Microsoft.Reporting.WinForms (ReportViewer, LocalReport); the report renderer is not rebuilt:
' the viewer shows the parameters and the data table, and Render writes the same as plain text, one EMF per page.
Imports System.Drawing.Drawing2D
Imports System.IO

Namespace Microsoft.Reporting.WinForms
    Public Class ReportParameter
        Public ReadOnly Name As String, Value As String
        Sub New(ByVal name As String, ByVal value As String)
            Me.Name = name : Me.Value = value
        End Sub
    End Class

    Public Class ReportDataSource
        ''' <summary>
        ''' Value is typed DataTable here, while the library's ReportDataSource.Value is an Object
        ''' that also accepts other enumerable data.
        ''' </summary>
        Public ReadOnly Name As String, Value As DataTable
        Sub New(ByVal name As String, ByVal value As DataTable)
            Me.Name = name : Me.Value = value
        End Sub
    End Class

    ''' <summary>
    ''' Has no members here, while the library's Warning carries a code, message and severity.
    ''' </summary>
    Public Class Warning
    End Class

    Public Delegate Function CreateStreamCallback(ByVal name As String, ByVal extension As String, ByVal encoding As System.Text.Encoding, ByVal mimeType As String, ByVal willSeek As Boolean) As Stream

    Public Class LocalReport
        Implements IDisposable
        ''' <summary>
        ''' This stub never reads ReportEmbeddedResource or ReportPath, so the report definition
        ''' does not change the output. The library lays the report out from that definition.
        ''' </summary>
        Public Property ReportEmbeddedResource As String
        Public Property ReportPath As String
        Public ReadOnly Property DataSources As New List(Of ReportDataSource)
        Friend ReadOnly Parameters As New List(Of ReportParameter)

        Public Sub SetParameters(ByVal values As IEnumerable(Of ReportParameter))
            For Each p As ReportParameter In values
                Parameters.RemoveAll(Function(q) q.Name = p.Name)
                Parameters.Add(p)
            Next
        End Sub

        ''' <summary>"name: value" for each parameter, then each data table's captions and rows.</summary>
        Friend Function TextLines() As List(Of String)
            Dim lines As List(Of String) = Parameters.Select(Function(p) p.Name & ": " & p.Value).ToList()
            For Each ds As ReportDataSource In DataSources
                lines.Add(String.Join("  ", ds.Value.Columns.Cast(Of DataColumn).Select(Function(c) c.Caption)))
                For Each r As DataRow In ds.Value.Rows
                    lines.Add(String.Join("  ", r.ItemArray.Select(Function(v) Convert.ToString(v))))
                Next
            Next
            Return lines
        End Function

        ''' <summary>Hands one EMF page per stream asked of createStream; page size and margins come from deviceInfo (in, cm or mm).</summary>
        Public Sub Render(ByVal format As String, ByVal deviceInfo As String, ByVal createStream As CreateStreamCallback, ByRef warnings As Warning())
            ' The format argument is never used, so the output is EMF pages whatever format is
            ' asked for. The library renders in the named format, such as PDF or Excel.
            Dim info As New Xml.XmlDocument
            info.LoadXml(deviceInfo)
            Dim dots = Function(n As String)
                           ' Here PageWidth, PageHeight and all four margins must be present in
                           ' deviceInfo, or this lookup fails. The library falls back to the
                           ' report's own page settings for any that are left out.
                           Dim v As String = info.DocumentElement(n).InnerText.Trim().ToLowerInvariant()
                           Dim k As Double = If(v.EndsWith("cm"), 1 / 2.54, If(v.EndsWith("mm"), 1 / 25.4, 1))
                           Return CInt(Val(v) * k * EmfText.Dpi)
                       End Function
            Dim h As Integer = dots("PageHeight"), top As Integer = dots("MarginTop")
            Dim perPage As Integer = Math.Max(1, (h - top - dots("MarginBottom")) \ EmfText.LineHeight)
            Dim lines As List(Of String) = TextLines()
            For p As Integer = 0 To Math.Max(0, lines.Count - 1) \ perPage
                Dim s As Stream = createStream("page" & (p + 1), "emf", Nothing, "image/x-emf", True)
                EmfText.Write(s, lines.Skip(p * perPage).Take(perPage).ToList(), dots("PageWidth"), h, dots("MarginLeft"), top, dots("MarginRight"))
            Next
            ' Always an empty array here, while the library returns its rendering warnings through
            ' this argument.
            warnings = New Warning() {}
        End Sub

        ''' <summary>Holds nothing unmanaged: the pages live in the caller's streams.</summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    ''' <summary>Writes text as an Enhanced Metafile of filled glyph outlines (POLYGON16 records), which Mono's Metafile can play back.</summary>
    Friend Module EmfText
        Public Const Dpi As Integer = 600, FontSize As Single = 10 * Dpi / 72.0F, LineHeight As Integer = CInt(FontSize * 1.5)

        Public Sub Write(ByVal s As Stream, ByVal lines As List(Of String), ByVal w As Integer, ByVal h As Integer, ByVal left As Integer, ByVal top As Integer, ByVal right As Integer)
            Dim recs As New MemoryStream, r As New BinaryWriter(recs), count As Integer = 0
            Rec(r, count, 37, &H80000008)  ' SELECTOBJECT NULL_PEN (stock objects only: Mono plays no more than one created one)
            For i As Integer = 0 To lines.Count - 1
                Using gp As New GraphicsPath
                    gp.AddString(lines(i), FontFamily.GenericSansSerif, 0, FontSize, New PointF(left, top + i * LineHeight), StringFormat.GenericTypographic)
                    gp.Flatten()
                    If gp.PointCount = 0 Then Continue For
                    ' Split into contours; fill them largest first: outer ones (turning the way the largest does) black, holes white.
                    Dim pts As PointF() = gp.PathPoints, types As Byte() = gp.PathTypes, polys As New List(Of PointF())
                    Dim start As Integer = 0
                    For j As Integer = 1 To pts.Length
                        If j < pts.Length AndAlso (types(j) And 7) <> 0 Then Continue For
                        Dim poly As PointF() = pts.Skip(start).Take(j - start).ToArray()
                        If poly.Length > 2 AndAlso poly.All(Function(q) q.X < w - right) Then polys.Add(poly)   ' text past the right margin is left out
                        start = j
                    Next
                    If polys.Count = 0 Then Continue For
                    polys = polys.OrderByDescending(Function(p) Math.Abs(Area(p))).ToList()
                    Dim outer As Integer = Math.Sign(Area(polys(0))), brush As Integer = 0
                    For Each p As PointF() In polys
                        Dim b As Integer = If(Math.Sign(Area(p)) = outer, &H80000004, &H80000000)   ' BLACK_BRUSH, WHITE_BRUSH
                        If b <> brush Then Rec(r, count, 37, b) : brush = b
                        Dim xs = p.Select(Function(q) CInt(q.X)), ys = p.Select(Function(q) CInt(q.Y))
                        r.Write(86) : r.Write(28 + 4 * p.Length)   ' POLYGON16
                        r.Write(xs.Min()) : r.Write(ys.Min()) : r.Write(xs.Max()) : r.Write(ys.Max()) : r.Write(p.Length)
                        For Each q As PointF In p : r.Write(CShort(q.X)) : r.Write(CShort(q.Y)) : Next
                        count += 1
                    Next
                End Using
            Next
            Rec(r, count, 14, 0, 16, 20)             ' EOF
            r.Flush()
            Dim o As New BinaryWriter(s)   ' EMR_HEADER: bounds, frame (0.01 mm), signature, version, size, records, handles, device size
            o.Write(1) : o.Write(88)
            o.Write(0) : o.Write(0) : o.Write(w - 1) : o.Write(h - 1)
            o.Write(0) : o.Write(0) : o.Write(CInt(w * 2540L \ Dpi)) : o.Write(CInt(h * 2540L \ Dpi))
            o.Write(&H464D4520) : o.Write(&H10000) : o.Write(CInt(88 + recs.Length)) : o.Write(count + 1)
            o.Write(CShort(1)) : o.Write(CShort(0)) : o.Write(0) : o.Write(0) : o.Write(0)
            o.Write(w) : o.Write(h) : o.Write(CInt(w * 254L \ (Dpi * 10))) : o.Write(CInt(h * 254L \ (Dpi * 10)))
            recs.WriteTo(s)
            o.Flush()
        End Sub

        ''' <summary>One record: type, size, then the values.</summary>
        Private Sub Rec(ByVal r As BinaryWriter, ByRef count As Integer, ByVal type As Integer, ParamArray v As Integer())
            r.Write(type) : r.Write(8 + v.Length * 4)
            For Each x As Integer In v : r.Write(x) : Next
            count += 1
        End Sub

        Private Function Area(ByVal p As PointF()) As Double
            Dim a As Double = 0
            For i As Integer = 0 To p.Length - 1
                Dim q As PointF = p((i + 1) Mod p.Length)
                a += p(i).X * q.Y - q.X * p(i).Y
            Next
            Return a
        End Function
    End Module

    ''' <summary>Shows the report's parameters above its first data table.</summary>
    Public Class ReportViewer
        Inherits Control
        Private ReadOnly info As New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Vertical, .Dock = DockStyle.Top, .Height = 120}
        Private ReadOnly grid As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False}
        Public ReadOnly Property LocalReport As New LocalReport

        Sub New()
            Controls.Add(grid)
            Controls.Add(info)
        End Sub

        Public Sub RefreshReport()
            info.Text = String.Join(vbCrLf, LocalReport.Parameters.Select(Function(p) p.Name & ": " & p.Value))
            grid.DataSource = If(LocalReport.DataSources.Count > 0, LocalReport.DataSources(0).Value, Nothing)
        End Sub
    End Class
End Namespace

' Stand-in for the maker's shared library (GatherWealthSysPublicNet, also spelled CyteVelSysPublicNet), which can't be had.
Imports System.Drawing.Printing
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("WelmeFen.Tests")>

Namespace GatherWealthSysPublicNet
    ''' <summary>Prints a DataTable as a grid of text under its column captions, with the page setup saved by gwPrintPageSetup.</summary>
    Public Class PrintDataTableClass
        Private ReadOnly Data As DataTable, StartupPathV As String
        Private Setting As Integer()
        Private ErrPrintSettingV As String = "Error: 打印设置有误."
        Private PageTxtV As String = "Page "
        Private ReadOnly ErrNoPrinterV As String = "Error: 没有找到默认的打印机."
        Private widths As Single(), fontSize As Single, rowIndex As Integer, pageNo As Integer

        Sub New(ByVal dt As DataTable, ByVal startupPath As String)
            Data = dt : StartupPathV = startupPath
        End Sub

        Public WriteOnly Property LanguageErrPrintSetting As String
            Set(ByVal value As String)
                ErrPrintSettingV = value
            End Set
        End Property

        ''' <summary>Text before the page number in each page's footer.</summary>
        Public WriteOnly Property LanguagePageTxt As String
            Set(ByVal value As String)
                PageTxtV = value
            End Set
        End Property

        ''' <summary>Reads the page setup saved under "PrintCfg_Grid_" + ePage in configFile; False (after a message) when it is damaged.</summary>
        Public Function PrintSettingBin(ByVal eObj As Object, ByVal ePage As String, ByVal configFile As String) As Boolean
            Setting = gwPrintPageSetup.ClassPageSetup.ReadSetting(configFile, StartupPathV, "PrintCfg_Grid_" & ePage)
            If Setting Is Nothing OrElse (Setting.All(Function(v) v >= 0) AndAlso Setting(0) > 0 AndAlso Setting(1) > 0) Then Return True
            Setting = Nothing
            MsgBox(ErrPrintSettingV, MsgBoxStyle.Exclamation, Application.ProductName)
            Return False
        End Function

        ''' <summary>quietly = 1 prints on the default printer at once; otherwise the print dialog asks first.</summary>
        Public Sub Print(ByVal quietly As Integer)
            Using doc As PrintDocument = Document()
                If Not doc.PrinterSettings.IsValid Then MsgBox(ErrNoPrinterV, MsgBoxStyle.Exclamation, Application.ProductName) : Return
                If quietly = 1 Then doc.Print() : Return
                Using dlg As New PrintDialog With {.Document = doc, .UseEXDialog = True}
                    If dlg.ShowDialog() = DialogResult.OK Then doc.Print()
                End Using
            End Using
        End Sub

        ''' <summary>The table's pages as a document, laid out with the page setup that PrintSettingBin read.</summary>
        Friend Function Document() As PrintDocument
            Dim doc As New PrintDocument With {.DocumentName = Data.TableName}
            If Setting IsNot Nothing Then gwPrintPageSetup.ClassPageSetup.Apply(Setting, doc.DefaultPageSettings)
            AddHandler doc.BeginPrint, Sub()
                                           rowIndex = 0 : pageNo = 0 : widths = Nothing
                                       End Sub
            AddHandler doc.PrintPage, AddressOf PrintPage
            Return doc
        End Function

        Private Sub PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs)
            ' Drawn in points: Mono's printer graphics places text right only in that unit.
            Dim g As Graphics = e.Graphics, cols As Integer = Data.Columns.Count, b As Rectangle = e.MarginBounds
            g.PageUnit = GraphicsUnit.Point
            Dim m As New RectangleF(b.X * 0.72F, b.Y * 0.72F, b.Width * 0.72F, b.Height * 0.72F)
            If widths Is Nothing Then
                ' Each column as wide as its longest text, measured in the type that prints it; when they don't fit across
                ' the page, the type shrinks down to 5 points, then the widest columns give way (their texts cut short).
                Dim measure = Function(size As Single) As Single()
                                  Using f As New Font(FontFamily.GenericSansSerif, size), fb As New Font(f, FontStyle.Bold)
                                      Return Enumerable.Range(0, cols).Select(Function(c) Math.Max(Data.Rows.Cast(Of DataRow).Select(Function(r) g.MeasureString(Convert.ToString(r(c)), f).Width).
                                          DefaultIfEmpty(0).Max(), g.MeasureString(Data.Columns(c).Caption, fb).Width) + size * 2 / 3).ToArray()
                                  End Using
                              End Function
                fontSize = 9 : widths = measure(fontSize)
                Do While fontSize > 5 AndAlso widths.Sum() > m.Width
                    fontSize = Math.Max(5, Math.Min(fontSize - 0.25F, fontSize * m.Width / widths.Sum()))
                    widths = measure(fontSize)
                Loop
                Dim cap As Single = widths.DefaultIfEmpty(0).Max()
                Do While cap > 10 AndAlso widths.Sum(Function(w) Math.Min(w, cap)) > m.Width
                    cap -= 1
                Loop
                widths = widths.Select(Function(w) Math.Min(w, cap)).ToArray()
            End If
            Using f As New Font(FontFamily.GenericSansSerif, fontSize), fb As New Font(f, FontStyle.Bold)
                Dim h As Single = f.SizeInPoints * 2
                pageNo += 1
                Dim y As Single = m.Top
                Dim drawRow = Sub(cells As IEnumerable(Of String), font As Font)
                                  Dim x As Single = m.Left
                                  For Each t In cells.Select(Function(s, c) New With {s, c})
                                      g.DrawString(Fit(g, t.s, font, widths(t.c) - fontSize * 2 / 3), font, Brushes.Black, x, y + 2)
                                      x += widths(t.c)
                                  Next
                                  y += h
                                  g.DrawLine(Pens.Gray, m.Left, y, x, y)
                              End Sub
                drawRow(Data.Columns.Cast(Of DataColumn).Select(Function(c) c.Caption), fb)
                Do While rowIndex < Data.Rows.Count   ' at least one row a page, then as many as fit
                    drawRow(Data.Rows(rowIndex).ItemArray.Select(Function(v) Convert.ToString(v)), f)
                    rowIndex += 1
                    If y + h > m.Bottom Then Exit Do
                Loop
                Dim footer As String = PageTxtV & pageNo
                g.DrawString(footer, f, Brushes.Black, m.Left + (m.Width - g.MeasureString(footer, f).Width) / 2, m.Bottom + 4)
            End Using
            e.HasMorePages = rowIndex < Data.Rows.Count
        End Sub

        ''' <summary>s, cut short with "…" when wider than w (w = a column's width less its padding, give or take rounding).</summary>
        Private Shared Function Fit(ByVal g As Graphics, ByVal s As String, ByVal f As Font, ByVal w As Single) As String
            If g.MeasureString(s, f).Width <= w + 0.01F Then Return s
            Do While s.Length > 0 AndAlso g.MeasureString(s & "…", f).Width > w
                s = s.Remove(s.Length - 1)
            Loop
            Return s & "…"
        End Function
    End Class
End Namespace

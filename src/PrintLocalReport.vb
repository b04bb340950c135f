' Renders a LocalReport into in-memory page images and sends them to the default printer. Print
' drives the sequence. First, Export fills m_streams through the CreateStream callback, one stream
' per page, and rewinds them. Then PrintBin starts a PrintDocument whose PrintPage handler draws
' one stream per event, advancing m_currentPageIndex until every stream is printed. Export must
' run before PrintBin, since PrintBin throws when no streams exist, and Dispose closes the page
' streams.
Imports System.Drawing.Printing
Imports System.Drawing.Imaging
Imports Microsoft.Reporting.WinForms
Imports System.IO

Public Class PrintLocalReport : Implements IDisposable
      ''' <summary>
      ''' Default message for the exception PrintBin throws when the PrintDocument reports invalid
      ''' printer settings; setting MsgErrNoDefaultPrinter replaces it.
      ''' </summary>
      Private ErrMsgNoDefaultPrinterV As String = "Error: 没有找到默认的打印机."
      Public WriteOnly Property MsgErrNoDefaultPrinter() As String
            Set(ByVal Value As String)
                  ErrMsgNoDefaultPrinterV = Value
            End Set
      End Property
      ''' <summary>
      ''' Default message for the exception PrintBin throws when there are no page streams; setting
      ''' the write-only ErrMsgNoData replaces it.
      ''' </summary>
      Private ErrMsgNoDataV As String = "Error: 没有可打印的数据流."
      Public WriteOnly Property ErrMsgNoData() As String
            Set(ByVal Value As String)
                  ErrMsgNoDataV = Value
            End Set
      End Property

      ''' <summary>
      ''' Zero-based index of the next page stream PrintPage draws; PrintBin resets it to 0 before
      ''' each print job.
      ''' </summary>
      Private m_currentPageIndex As Integer
      ''' <summary>
      ''' Page images from the last Export, in render order; PrintPage reads them and Dispose closes
      ''' them.
      ''' </summary>
      Private m_streams As IList(Of Stream)

      ' Routine to provide to the report renderer, in order to
      ' save an image for each page of the report.
      Private Function CreateStream(ByVal name As String, ByVal fileNameExtension As String, ByVal encoding As System.Text.Encoding, ByVal mimeType As String, ByVal willSeek As Boolean) As Stream
            ' The name, extension, encoding and MIME type are ignored; each call appends a new
            ' MemoryStream, so list order follows the order in which the renderer asks for pages.
            Dim stream As Stream = New MemoryStream()
            m_streams.Add(stream)
            Return stream
      End Function

      ' Export the given report as an EMF (Enhanced Metafile) file.
      Private Sub Export(ByVal report As LocalReport, Optional ByVal printDeviceInfo As printDeviceInfoType = Nothing)
            ' Errors while building the custom device info are skipped, so if a concatenation
            ' fails, devInfo keeps the default letter-size layout below.
            On Error Resume Next

            Dim devInfo As String = _
            "<DeviceInfo><OutputFormat>EMF</OutputFormat>" + _
            "<PageWidth>8.5in</PageWidth>" + _
            "<PageHeight>11in</PageHeight>" + _
            "<MarginTop>0.25in</MarginTop>" + _
            "<MarginLeft>0.25in</MarginLeft>" + _
            "<MarginRight>0.25in</MarginRight>" + _
            "<MarginBottom>0.25in</MarginBottom>" + _
            "</DeviceInfo>"


            ' Caller values replace the defaults only when SysPublic.IsBlank says OutputFormat is
            ' non-blank. The other fields go into the XML as raw text, so each needs its unit, as
            ' in "8.5in" or "0.25in".
            If Not SysPublicMod.SysPublic.IsBlank(printDeviceInfo.OutputFormat) Then
                  devInfo = "<DeviceInfo>" + _
                  "<OutputFormat>" + printDeviceInfo.OutputFormat + "</OutputFormat>" + _
                  "<PageWidth>" + printDeviceInfo.PageWidth + "</PageWidth>" + _
                  "<PageHeight>" + printDeviceInfo.PageHeight + "</PageHeight>" + _
                  "<MarginTop>" + printDeviceInfo.MarginTop + "</MarginTop>" + _
                  "<MarginLeft>" + printDeviceInfo.MarginLeft + "</MarginLeft>" + _
                  "<MarginRight>" + printDeviceInfo.MarginRight + "</MarginRight>" + _
                  "<MarginBottom>" + printDeviceInfo.MarginBottom + "</MarginBottom>" + _
                  "</DeviceInfo>"

            End If

            Dim warnings() As Warning = Nothing
            ' Normal error handling resumes here, so a render failure reaches the caller instead
            ' of being skipped.
            On Error GoTo 0
            ' A fresh list per export keeps pages from an earlier call out of this job.
            m_streams = New List(Of Stream)()
            ' The renderer calls CreateStream once per page. If rendering fails, the error is
            ' raised to the caller.
            report.Render("Image", devInfo, New CreateStreamCallback(AddressOf CreateStream), warnings)
            ' Rewinding each stream lets the Metafile constructor in PrintPage read the page from
            ' its start.
            For Each stream As Stream In m_streams
                  stream.Position = 0
            Next
      End Sub

      ' Handler for PrintPageEvents
      Private Sub PrintPage(ByVal sender As Object, ByVal ev As PrintPageEventArgs)
            ' Errors while drawing a page are skipped, so the index below still advances and the
            ' job moves on to the next page.
            On Error Resume Next
            ' Loads the current page's image. The rectangle below is shifted left and up by the
            ' printer's hard margins so the image origin lands on the paper edge; for example,
            ' HardMarginX 25 with a page left of 0 starts drawing at -25 hundredths of an inch.
            Dim pageImage As New Metafile(m_streams(m_currentPageIndex))

            ' Adjust rendering area for the print margin.
            Dim adjustedRect = New Rectangle( _
                    ev.PageBounds.Left - CInt(ev.PageSettings.HardMarginX), _
                    ev.PageBounds.Top - CInt(ev.PageSettings.HardMarginY), _
                    ev.PageBounds.Width, _
                    ev.PageBounds.Height)
            ' Draw a white background for the report. 
            ev.Graphics.FillRectangle(Brushes.White, adjustedRect)
            ' Draw the report content. 
            ev.Graphics.DrawImage(pageImage, adjustedRect)
            ' Each page image is disposed right after drawing, before the next event loads
            ' another.
            pageImage.Dispose()
            ' Prepare for the next page. Make sure we haven't hit the end.
            m_currentPageIndex += 1
            ' With 3 pages, the third event sets the index to 3, so HasMorePages becomes false and
            ' the job ends.
            ev.HasMorePages = (m_currentPageIndex < m_streams.Count)
      End Sub

      Private Sub PrintBin(Optional ByVal printDeviceInfo As printDeviceInfoType = Nothing)
            ' A missing list and an empty render both count as no data.
            If (m_streams Is Nothing OrElse m_streams.Count = 0) Then
                  Throw New Exception(ErrMsgNoDataV)
            End If

            '==== setup PrintDocument object.
            Dim printDoc As New PrintDocument()
            ' A new PrintDocument targets the default printer; if its settings are invalid, the
            ' configurable message is thrown.
            If (Not printDoc.PrinterSettings.IsValid) Then
                  Throw New Exception(ErrMsgNoDefaultPrinterV)
            Else
                  AddHandler printDoc.PrintPage, AddressOf PrintPage
                  m_currentPageIndex = 0
                  ' Print runs the job, raising PrintPage once per page until HasMorePages is
                  ' false.
                  printDoc.Print()
            End If
      End Sub

      Public Sub Print(ByRef Report As Object, ByVal printDeviceInfo As Object)
            Export(DirectCast(Report, LocalReport), If(printDeviceInfo Is Nothing, Nothing, CType(printDeviceInfo, printDeviceInfoType)))
            ' PrintBin must follow Export because it prints the streams Export has just filled.
            PrintBin(If(printDeviceInfo Is Nothing, Nothing, CType(printDeviceInfo, printDeviceInfoType)))
      End Sub

      Public Sub Dispose() Implements IDisposable.Dispose
            ' Each stream is closed and the list is dropped, so a second Dispose does nothing.
            If m_streams IsNot Nothing Then
                  For Each stream As Stream In m_streams
                        stream.Close()
                  Next
                  m_streams = Nothing
            End If
      End Sub
End Class

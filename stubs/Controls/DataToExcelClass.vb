' Stand-in for the maker's shared library (GatherWealthSysPublicNet, also spelled CyteVelSysPublicNet), which can't be had.
Imports OfficeOpenXml

Namespace GatherWealthSysPublicNet
    ''' <summary>Saves a DataTable (captions, then rows) as an .xlsx file the user names, through EPPlus.</summary>
    Public Class DataToExcelClass
        Public Property LanguageDialogSaveToTitle As String = "Save to"
        Public Property LanguageMsgOk As String = "OK"
        Public Property LanguageMsgErr As String = "Error"
        ''' <summary>1 adds the error's own description to the error message.</summary>
        Public Property LanguageMsgErrDescription As Integer

        Public Sub DataTableToExcel(ByVal dt As DataTable)
            Using dlg As New SaveFileDialog With {.Title = LanguageDialogSaveToTitle, .Filter = "Excel (*.xlsx)|*.xlsx", .DefaultExt = "xlsx", .FileName = dt.TableName}
                If dlg.ShowDialog() <> DialogResult.OK Then Return
                Try
                    Using p As New ExcelPackage()
                        Dim ws As ExcelWorksheet = p.Workbook.Worksheets.Add(If(dt.TableName = "", "Sheet1", dt.TableName))
                        For c As Integer = 0 To dt.Columns.Count - 1
                            ws.Cells(1, c + 1).Value = dt.Columns(c).Caption
                            For r As Integer = 0 To dt.Rows.Count - 1
                                ws.Cells(r + 2, c + 1).Value = If(IsDBNull(dt.Rows(r)(c)), Nothing, dt.Rows(r)(c))
                            Next
                        Next
                        p.SaveAs(New IO.FileInfo(dlg.FileName))
                    End Using
                    MsgBox(LanguageMsgOk, MsgBoxStyle.Information, Application.ProductName)
                Catch ex As Exception
                    MsgBox(LanguageMsgErr & If(LanguageMsgErrDescription = 1, vbCrLf & ex.Message, ""), MsgBoxStyle.Exclamation, Application.ProductName)
                End Try
            End Using
        End Sub
    End Class
End Namespace

' Stand-in for the maker's page-setup COM add-in (ProgId "gwPrintPageSetup.ClassPageSetup"), which can't be had.
Imports System.Drawing.Printing
Imports GatherWealthSysPublicNet

Namespace gwPrintPageSetup
    ''' <summary>Shows a page-setup dialog and keeps the choice as section [key] of an ini file (hundredths of an inch),
    ''' which PrintDataTableClass reads back.</summary>
    <System.Runtime.InteropServices.ProgId("gwPrintPageSetup.ClassPageSetup")>
    Public Class ClassPageSetup
        Friend Shared ReadOnly Keys As String() = {"PaperWidth", "PaperHeight", "Landscape", "MarginLeft", "MarginRight", "MarginTop", "MarginBottom"}

        ''' <summary>The saved values in Keys order (-1 for a missing one); Nothing when no paper is saved under key.</summary>
        Friend Shared Function ReadSetting(ByVal configFile As String, ByVal startupPath As String, ByVal key As String) As Integer()
            Dim ini As New eIniClass(startupPath)
            Dim v As Integer() = Keys.Select(Function(k) ini.GetINI(key, k, -1, configFile)).ToArray()
            Return If(v(0) = -1, Nothing, v)
        End Function

        Friend Shared Sub Apply(ByVal v As Integer(), ByVal pg As PageSettings)
            ' The printer's own paper of that size when there is a printer (with none, Mono lists no papers).
            Dim named As PaperSize = If(pg.PrinterSettings.IsValid, pg.PrinterSettings.PaperSizes.Cast(Of PaperSize).FirstOrDefault(Function(p) p.Width = v(0) AndAlso p.Height = v(1)), Nothing)
            pg.PaperSize = If(named, New PaperSize("Custom", v(0), v(1)))
            pg.Landscape = v(2) = 1
            pg.Margins = New Margins(v(3), v(4), v(5), v(6))
        End Sub

        Public Sub PageSetStr(ByVal configFile As String, ByVal startupPath As String, ByVal key As String)
            Try
                Dim pg As New PageSettings
                Dim v As Integer() = ReadSetting(configFile, startupPath, key)
                If v IsNot Nothing Then Apply(v, pg)
                Using dlg As New PageSetupDialog With {.PageSettings = pg}
                    If dlg.ShowDialog() <> DialogResult.OK Then Return
                End Using
                Dim ini As New eIniClass(startupPath), m As Margins = pg.Margins
                Dim values As Integer() = {pg.PaperSize.Width, pg.PaperSize.Height, If(pg.Landscape, 1, 0), m.Left, m.Right, m.Top, m.Bottom}
                For i As Integer = 0 To Keys.Length - 1
                    ini.WriteINI(key, Keys(i), values(i), configFile)
                Next
            Catch ex As InvalidPrinterException
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, Application.ProductName)
            End Try
        End Sub
    End Class
End Namespace

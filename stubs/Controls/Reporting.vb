' Stand-in for Microsoft.Reporting.WinForms (ReportViewer); the report renderer is not rebuilt.
Namespace Microsoft.Reporting.WinForms
    Public Class ReportViewer
        Inherits Control
    End Class
    Public Class LocalReport : End Class
End Namespace

' Stand-in for ADODB (COM), playing a SQL Server on a local SQLite file.
Namespace ADODB
    Public Class Connection : End Class
    Public Class Recordset : End Class
End Namespace

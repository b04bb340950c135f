Option Explicit On
''' <summary>
''' The report data set: table AccRecords holds one row per ledger entry as AccAccRowReport
''' fills it for the AccRecords report.
''' </summary>
Public Class DataSetGWDayAccount
    Inherits DataSet
    Public Sub New()
        DataSetName = "DataSetGWDayAccount"
        Dim dt As New DataTable("AccRecords")
        dt.Columns.Add("Id", GetType(Integer))
        For Each eName As String In Split("mRed,SNo,AccmType,AccDay,AccTime,UserID,UserTitle,AccBox,AccCue,AccSubject,AccHandler,AccBank,AccpayType,AccVoucher,MemoSNo", ",")
            dt.Columns.Add(eName, GetType(String))
        Next
        dt.Columns.Add("AcceMoney", GetType(Double))
        For Each eName As String In Split("Title,Exp,Exp1,Exp2,Exp3,AddTime,Guid", ",")
            dt.Columns.Add(eName, GetType(String))
        Next
        Tables.Add(dt)
    End Sub
End Class

' Gathers the fields of one accounting record as write-only string properties and prints them
' through an RDLC local report. Callers set the properties they need and then call Print. Print
' packs every backing field into 33 named report parameters and loads the report definition,
' preferring a file under the application's Report folder over the embedded resource. It then
' passes the report and the optional device info to PrintLocalReport. PrintKey and PrintTime are
' filled when the object is created and are the only properties that can be read back.
Imports Microsoft.Reporting.WinForms
Imports System.Drawing.Printing
Imports SysPublicMod

Public Class AccRowContentPrint
    ''' <summary>
    ''' Starts with the value SysPublic.guidToKey(9, 19) gives at construction. Assigning it before
    ''' Print replaces that value in the printed report.
    ''' </summary>
    Property PrintKey As String
        Get
            Return PrintKeyV
        End Get
        Set(value As String)
            PrintKeyV = value
        End Set
    End Property
    ''' <summary>
    ''' Defaults to Now.ToString taken when the object is created, not when Print runs. A reused
    ''' instance therefore keeps its first timestamp unless this is set again.
    ''' </summary>
    Property PrintTime As String
        Get
            Return PrintTimeV
        End Get
        Set(value As String)
            PrintTimeV = value
        End Set
    End Property
    ''' <summary>
    ''' The layout strings are write-only. Any left unset are still Nothing when Print builds the
    ''' parameters.
    ''' </summary>
    WriteOnly Property ReportHead As String
        Set(value As String)
            ReportHeadV = value
        End Set
    End Property
    WriteOnly Property ReportBottom As String
        Set(value As String)
            ReportBottomV = value
        End Set
    End Property
    WriteOnly Property ReportLeft As String
        Set(value As String)
            ReportLeftV = value
        End Set
    End Property
    WriteOnly Property ReportRight As String
        Set(value As String)
            ReportRightV = value
        End Set
    End Property
    WriteOnly Property ReportTitle As String
        Set(value As String)
            ReportTitleV = value
        End Set
    End Property

    ''' <summary>
    ''' ID, SNo, UserID, UserTitle and mRed only store their value for Print to pass under the same
    ''' parameter names.
    ''' </summary>
    WriteOnly Property ID As String
        Set(value As String)
            IDV = value
        End Set
    End Property
    WriteOnly Property SNo As String
        Set(value As String)
            SNoV = value
        End Set
    End Property
    WriteOnly Property UserID As String
        Set(value As String)
            UserIDV = value
        End Set
    End Property
    WriteOnly Property UserTitle As String
        Set(value As String)
            UserTitleV = value
        End Set
    End Property
    WriteOnly Property mRed As String
        Set(value As String)
            mRedV = value
        End Set
    End Property
    ''' <summary>
    ''' The accounting fields from here to Title are stored as plain strings. Dates, times and the
    ''' amount must already be formatted by the caller, since Print sends them unchanged.
    ''' </summary>
    WriteOnly Property AccDay As String     '记账日期
        Set(value As String)
            AccDayV = value
        End Set
    End Property
    WriteOnly Property AccTime As String     '记账时间
        Set(value As String)
            AccTimeV = value
        End Set
    End Property
    WriteOnly Property AccBox As String     '记账账箱
        Set(value As String)
            AccBoxV = value
        End Set
    End Property
    WriteOnly Property AccboxBook As String     '记账账本
        Set(value As String)
            AccboxBookV = value
        End Set
    End Property
    WriteOnly Property AccBoxCnl As String    '收付类别
        Set(value As String)
            AccBoxCnlV = value
        End Set
    End Property
    WriteOnly Property AccCue As String    '往来单位
        Set(value As String)
            AccCueV = value
        End Set
    End Property
    WriteOnly Property AccSubject As String    '财务科目
        Set(value As String)
            AccSubjectV = value
        End Set
    End Property

    WriteOnly Property AccHandler As String    '经手人
        Set(value As String)
            AccHandlerV = value
        End Set
    End Property
    WriteOnly Property AccpayType As String    '付款方式
        Set(value As String)
            AccpayTypeV = value
        End Set
    End Property
    WriteOnly Property AccVoucher As String    '记账凭证
        Set(value As String)
            AccVoucherV = value
        End Set
    End Property
    WriteOnly Property AccBank As String    '银行账号
        Set(value As String)
            AccBankV = value
        End Set
    End Property
    WriteOnly Property AccmType As String    '币种
        Set(value As String)
            AccmTypeV = value
        End Set
    End Property
    WriteOnly Property AcceMoney As String    '记账金额
        Set(value As String)
            AcceMoneyV = value
        End Set
    End Property
    WriteOnly Property Title As String    '摘要
        Set(value As String)
            TitleV = value
        End Set
    End Property
    ''' <summary>
    ''' Exp through Exp3 are passed through unchanged as parameters of the same names.
    ''' </summary>
    WriteOnly Property Exp As String
        Set(value As String)
            ExpV = value
        End Set
    End Property
    WriteOnly Property Exp1 As String
        Set(value As String)
            Exp1V = value
        End Set
    End Property
    WriteOnly Property Exp2 As String
        Set(value As String)
            Exp2V = value
        End Set
    End Property
    WriteOnly Property Exp3 As String
        Set(value As String)
            Exp3V = value
        End Set
    End Property
    ''' <summary>
    ''' memoSNo, AddTime and Guid follow the same pattern. Each becomes the report parameter of its
    ''' own name.
    ''' </summary>
    WriteOnly Property memoSNo As String         '有关单
        Set(value As String)
            memoSNoV = value
        End Set
    End Property
    WriteOnly Property AddTime As String
        Set(value As String)
            AddTimeV = value
        End Set
    End Property
    WriteOnly Property Guid As String
        Set(value As String)
            GuidV = value
        End Set
    End Property
    ''' <summary>
    ''' Field initializers run at construction, which is where the PrintKey and PrintTime defaults
    ''' come from.
    ''' </summary>
    Dim PrintKeyV As String = SysPublic.guidToKey(9, 19), PrintTimeV As String = Now.ToString
    Dim ReportHeadV As String, ReportBottomV As String
    Dim ReportLeftV As String, ReportRightV As String
    Dim ReportTitleV As String
    Dim IDV As String, SNoV As String
    Dim UserIDV As String, UserTitleV As String
    Dim mRedV As String
    Dim AccDayV As String, AccTimeV As String
    Dim AccBoxV As String           '记账账箱
    Dim AccboxBookV As String       '记账账本
    Dim AccBoxCnlV As String        '收付类别
    Dim AccCueV As String           '往来单位
    Dim AccSubjectV As String        '财务科目
    Dim AccHandlerV As String           '经手人
    Dim AccpayTypeV As String      '付款方式
    Dim AccVoucherV As String      '记账凭证
    Dim AccBankV As String      '银行账号
    Dim AccmTypeV As String       '币种
    Dim AcceMoneyV As String     '记账金额
    Dim TitleV As String    '摘要
    Dim ExpV As String, Exp1V As String, Exp2V As String, Exp3V As String
    Dim memoSNoV As String, AddTimeV As String, GuidV As String
    ''' <summary>
    ''' No return type is declared, so this returns Object. With no Return statement it yields
    ''' Nothing. printDeviceInfo may be left as Nothing and is forwarded to PrintLocalReport as is.
    ''' </summary>
    Public Function Print(Optional printDeviceInfo As printDeviceInfoType = Nothing)
        ' Bound 32 gives 33 slots, indexes 0 to 32, and every slot is filled below. Adding a
        ' parameter means raising the bound and matching a parameter declared in the RDLC
        ' definition.
        Dim parameters(32) As ReportParameter
        parameters(0) = New ReportParameter("PrintKey", PrintKeyV)
        parameters(1) = New ReportParameter("PrintTime", PrintTimeV)
        parameters(2) = New ReportParameter("ReportHead", ReportHeadV)
        parameters(3) = New ReportParameter("ReportBottom", ReportBottomV)
        parameters(4) = New ReportParameter("ReportLeft", ReportLeftV)
        parameters(5) = New ReportParameter("ReportRight", ReportRightV)
        parameters(6) = New ReportParameter("ReportTitle", ReportTitleV)
        parameters(7) = New ReportParameter("ID", IDV)
        parameters(8) = New ReportParameter("SNo", SNoV)
        parameters(9) = New ReportParameter("UserID", UserIDV)
        parameters(10) = New ReportParameter("UserTitle", UserTitleV)
        parameters(11) = New ReportParameter("mRed", mRedV)
        parameters(12) = New ReportParameter("AccDay", AccDayV)
        parameters(13) = New ReportParameter("AccTime", AccTimeV)
        parameters(14) = New ReportParameter("AccBox", AccBoxV)        '记账账箱
        parameters(15) = New ReportParameter("AccboxBook", AccboxBookV)        '记账账本
        parameters(16) = New ReportParameter("AccBoxCnl", AccBoxCnlV)        '收付类别
        parameters(17) = New ReportParameter("AccCue", AccCueV)        '往来单位
        parameters(18) = New ReportParameter("AccSubject", AccSubjectV)        '财务科目
        parameters(19) = New ReportParameter("AccHandler", AccHandlerV)        '经手人
        parameters(20) = New ReportParameter("AccpayType", AccpayTypeV)        '付款方式
        parameters(21) = New ReportParameter("AccVoucher", AccVoucherV)        '记账凭证
        parameters(22) = New ReportParameter("AccBank", AccBankV)        '银行账号
        parameters(23) = New ReportParameter("AccmType", AccmTypeV)        '币种
        parameters(24) = New ReportParameter("AcceMoney", AcceMoneyV)        '记账金额
        parameters(25) = New ReportParameter("Title", TitleV)        '摘要
        parameters(26) = New ReportParameter("Exp", ExpV)
        parameters(27) = New ReportParameter("Exp1", Exp1V)
        parameters(28) = New ReportParameter("Exp2", Exp2V)
        parameters(29) = New ReportParameter("Exp3", Exp3V)
        parameters(30) = New ReportParameter("memoSNo", memoSNoV)
        parameters(31) = New ReportParameter("AddTime", AddTimeV)
        parameters(32) = New ReportParameter("Guid", GuidV)
        ' The disk copy of the report is looked for at the startup folder plus
        ' Report\AccRecordsContent.rdlc.
        Dim PrintDoc As New PrintLocalReport, ReportFile As String = Application.StartupPath & "\Report\AccRecordsContent.rdlc"
        ' MainMod.PrintLocalReportLanguage is applied to the printer object before any report is
        ' attached to it.
        MainMod.PrintLocalReportLanguage(PrintDoc)
        With PrintDoc
            Dim newLocalReport As New LocalReport
            Try
                ' The embedded resource is assigned first and serves as the fallback definition.
                newLocalReport.ReportEmbeddedResource = "WelmeFen.AccRecordsContent.rdlc"
                ' When the file exists, ReportPath is assigned afterwards, so the disk copy is
                ' used in place of the resource. A layout can then be swapped by dropping a file
                ' into the Report folder.
                If SysPublic.FileIsExist(ReportFile) Then
                    newLocalReport.ReportPath = ReportFile
                End If
                ' Parameters are set only after the definition has been chosen, because they have
                ' to match the parameters that definition declares.
                newLocalReport.SetParameters(parameters)
                .Print(newLocalReport, printDeviceInfo)
            Finally
                newLocalReport.Dispose()
                .Dispose()
            End Try
        End With
    End Function
End Class

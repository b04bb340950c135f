Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Data.SQLite
Imports System.Runtime.CompilerServices

''' <summary>
''' Routes every data call by SoftDataBase.DBType. "0" goes to the SQLite helpers in LocalConn. "1"
''' goes to SQL Server through ADO, either on the shared Conn or on per-call commands that open
''' their own connection from the DataSource string. Any other DBType value falls through each
''' Select Case without doing database work.
''' </summary>
Module ConnMod

    ''' <summary>
    ''' Shared connection used by getRS and BatchSql. ConnOpen replaces this object rather than
    ''' reopening it, and resets it to a fresh closed instance after a failure, so callers should
    ''' not hold their own reference to it.
    ''' </summary>
    Public Conn As New ADODB.Connection
#Region "ADO-Constants need for ActiveX Data Objects 2.1"
    ''' <summary>
    ''' Numeric values of the ADO enumerations, declared so late-bound ADO calls can use names.
    ''' Several calls below still pass raw numbers: 20 (adBigInt), 1/2/3
    ''' (adParamInput/Output/InputOutput) and 4 (adCmdStoredProc).
    ''' </summary>
    Public Const adAddNew = &H1000400
    Public Const adApproxPosition = 16384
    Public Const adBookmark = 8192
    Public Const adDelete = &H1000800
    Public Const adFind = 524288
    Public Const adHoldRecords = 256
    Public Const adIndex = 8388608
    Public Const adMovePrevious = 512
    Public Const adNotify = 262144
    Public Const adResync = 131072
    Public Const adSeek = 4194304
    Public Const adUpdate = &H1008000
    Public Const adUpdateBatch = 65536
    Public Const adUseClient = 3
    Public Const adUseServer = 2
    Public Const adOpenDynamic = 2
    Public Const adOpenForwardOnly = 0
    Public Const adOpenKeyset = 1
    Public Const adOpenStatic = 3
    Public Const adAffectAllChapters = 4
    Public Const adAffectCurrent = 1
    Public Const adAffectGroup = 2
    Public Const adAsyncConnect = 16
    Public Const adModeRead = 1
    Public Const adModeReadWrite = 3
    Public Const adModeShareDenyNone = 16
    Public Const adModeShareDenyRead = 4
    Public Const adModeShareDenyWrite = 8
    Public Const adModeShareExclusive = 12
    Public Const adModeUnknown = 0
    Public Const adModeWrite = 2
    Public Const adPromptAlways = 1
    Public Const adPromptComplete = 2
    Public Const adPromptCompleteRequired = 3
    Public Const adPromptNever = 4
    Public Const adAsyncExecute = 16
    Public Const adAsyncFetch = 32
    Public Const adAsyncFetchNonBlocking = 64
    Public Const adExecuteNoRecords = 128
    Public Const adBigInt = 20
    Public Const adBinary = 128
    Public Const adBoolean = 11
    Public Const adBSTR = 8
    Public Const adChapter = 136
    Public Const adChar = 129
    Public Const adCurrency = 6
    Public Const adDate = 7
    Public Const adDBDate = 133
    Public Const adDBFileTime = 137
    Public Const adDBTime = 134
    Public Const adDBTimeStamp = 135
    Public Const adDecimal = 14
    Public Const adDouble = 5
    Public Const adEmpty = 0
    Public Const adError = 10
    Public Const adFileTime = 64
    Public Const adGUID = 72
    Public Const adIDispatch = 9
    Public Const adInteger = 3
    Public Const adIUnknown = 13
    Public Const adLongVarBinary = 205
    Public Const adLongVarChar = 201
    Public Const adLongVarWChar = 203
    Public Const adNumeric = 131
    Public Const adPropVariant = 138
    Public Const adSingle = 4
    Public Const adSmallInt = 2
    Public Const adTinyInt = 16
    Public Const adUnsignedBigInt = 21
    Public Const adUnsignedInt = 19
    Public Const adUnsignedSmallInt = 18
    Public Const adUnsignedTinyInt = 17
    Public Const adUserDefined = 132
    Public Const adVarBinary = 204
    Public Const adVarChar = 200
    Public Const adVariant = 12
    Public Const adVarNumeric = 139
    Public Const adVarWChar = 202
    Public Const adWChar = 130
    Public Const adBookmarkCurrent = 0
    Public Const adBookmarkFirst = 1
    Public Const adBookmarkLast = 2
    Public Const adClipString = 2
    Public Const adCmdFile = 256
    Public Const adCmdStoredProc = 4
    Public Const adCmdTable = 2
    Public Const adCmdTableDirect = 512
    Public Const adCmdText = 1
    Public Const adCmdUnknown = 8
    Public Const adCompareEqual = 1
    Public Const adCompareGreaterThan = 2
    Public Const adCompareLessThan = 0
    Public Const adCompareNotComparable = 4
    Public Const adCompareNotEqual = 3
    Public Const adCriteriaAllCols = 1
    Public Const adCriteriaKey = 0
    Public Const adCriteriaTimeStamp = 3
    Public Const adCriteriaUpdCols = 2
    Public Const adPriorityAboveNormal = 4
    Public Const adPriorityBelowNormal = 2
    Public Const adPriorityHighest = 5
    Public Const adPriorityLowest = 1
    Public Const adPriorityNormal = 3
    Public Const adEditAdd = 2
    Public Const adEditDelete = 4
    Public Const adEditInProgress = 1
    Public Const adEditNone = 0
    Public Const adErrBoundToCommand = 3707
    Public Const adErrDataConversion = 3421
    Public Const adErrFeatureNotAvailable = 3251
    Public Const adErrIllegalOperation = 3219
    Public Const adErrInTransaction = 3246
    Public Const adErrInvalidArgument = 3001
    Public Const adErrInvalidConnection = 3709
    Public Const adErrInvalidParamInfo = 3708
    Public Const adErrItemNotFound = 3265
    Public Const adErrNoCurrentRecord = 3021
    Public Const adErrNotReentrant = 3710
    Public Const adErrObjectClosed = 3704
    Public Const adErrObjectInCollection = 3367
    Public Const adErrObjectNotSet = 3420
    Public Const adErrObjectOpen = 3705
    Public Const adErrOperationCancelled = 3712
    Public Const adErrProviderNotFound = 3706
    Public Const adErrStillConnecting = 3713
    Public Const adErrStillExecuting = 3711
    Public Const adErrUnsafeOperation = 3716
    Public Const adFilterAffectedRecords = 2
    Public Const adFilterConflictingRecords = 5
    Public Const adFilterFetchedRecords = 3
    Public Const adFilterNone = 0
    Public Const adFilterPendingRecords = 1
    Public Const adFldCacheDeferred = 4096
    Public Const adFldFixed = 16
    Public Const adFldIsNullable = 32
    Public Const adFldKeyColumn = 32768
    Public Const adFldLong = 128
    Public Const adFldMayBeNull = 64
    Public Const adFldMayDefer = 2
    Public Const adFldNegativeScale = 16384
    Public Const adFldRowID = 256
    Public Const adFldRowVersion = 512
    Public Const adFldUnknownUpdatable = 8
    Public Const adFldUpdatable = 4
    Public Const adGetRowsRest = -1
    ''' <summary>
    ''' Lock types, passed to getRS as its third argument. PostRsRows passes 1, 3 (adOpenKeyset,
    ''' adLockOptimistic) and CheckData passes 1, 1 (adOpenKeyset, adLockReadOnly).
    ''' </summary>
    Public Const adLockBatchOptimistic = 4
    Public Const adLockOptimistic = 3
    Public Const adLockPessimistic = 2
    Public Const adLockReadOnly = 1
    Public Const adMarshalAll = 0
    Public Const adMarshalModifiedOnly = 1
    Public Const adParamInput = 1
    Public Const adParamInputOutput = 3
    Public Const adParamOutput = 2
    Public Const adParamReturnValue = 4
    Public Const adParamUnknown = 0
    Public Const adParamLong = 128
    Public Const adParamNullable = 64
    Public Const adParamSigned = 16
    Public Const adPersistADTG = 0
    Public Const adPersistXML = 1
    Public Const adPosBOF = -2
    Public Const adPosEOF = -3
    Public Const adPosUnknown = -1
    Public Const adPropNotSupported = 0
    Public Const adPropOptional = 2
    Public Const adPropRead = 512
    Public Const adPropRequired = 1
    Public Const adPropWrite = 1024
    Public Const adRecalcAlways = 1
    Public Const adRecalcUpFront = 0
    Public Const adRecCanceled = 256
    Public Const adRecCantRelease = 1024
    Public Const adRecConcurrencyViolation = 2048
    Public Const adRecDBDeleted = 262144
    Public Const adRecDeleted = 4
    Public Const adRecIntegrityViolation = 4096
    Public Const adRecInvalid = 16
    Public Const adRecMaxChangesExceeded = 8192
    Public Const adRecModified = 2
    Public Const adRecMultipleChanges = 64
    Public Const adRecNew = 1
    Public Const adRecObjectOpen = 16384
    Public Const adRecOK = 0
    Public Const adRecOutOfMemory = 32768
    Public Const adRecPendingChanges = 128
    Public Const adRecPermissionDenied = 65536
    Public Const adRecSchemaViolation = 131072
    Public Const adRecUnmodified = 8
    Public Const adResyncAll = 15
    Public Const adResyncAutoIncrement = 1
    Public Const adResyncConflicts = 2
    Public Const adResyncInserts = 8
    Public Const adResyncNone = 0
    Public Const adResyncUpdates = 4
    Public Const adResyncAllValues = 2
    Public Const adResyncUnderlyingValues = 1
    Public Const adRsnAddNew = 1
    Public Const adRsnClose = 9
    Public Const adRsnDelete = 2
    Public Const adRsnFirstChange = 11
    Public Const adRsnMove = 10
    Public Const adRsnMoveFirst = 12
    Public Const adRsnMoveLast = 15
    Public Const adRsnMoveNext = 13
    Public Const adRsnMovePrevious = 14
    Public Const adRsnRequery = 7
    Public Const adRsnResynch = 8
    Public Const adRsnUndoAddNew = 5
    Public Const adRsnUndoDelete = 6
    Public Const adRsnUndoUpdate = 4
    Public Const adRsnUpdate = 3
    Public Const adSchemaAsserts = 0
    Public Const adSchemaCatalogs = 1
    Public Const adSchemaCharacterSets = 2
    Public Const adSchemaCheckConstraints = 5
    Public Const adSchemaCollations = 3
    Public Const adSchemaColumnPrivileges = 13
    Public Const adSchemaColumns = 4
    Public Const adSchemaColumnsDomainUsage = 11
    Public Const adSchemaConstraintColumnUsage = 6
    Public Const adSchemaConstraintTableUsage = 7
    Public Const adSchemaCubes = 32
    Public Const adSchemaDBInfoKeywords = 30
    Public Const adSchemaDBInfoLiterals = 31
    Public Const adSchemaDimensions = 33
    Public Const adSchemaForeignKeys = 27
    Public Const adSchemaHierarchies = 34
    Public Const adSchemaIndexes = 12
    Public Const adSchemaKeyColumnUsage = 8
    Public Const adSchemaLevels = 35
    Public Const adSchemaMeasures = 36
    Public Const adSchemaMembers = 38
    Public Const adSchemaPrimaryKeys = 28
    Public Const adSchemaProcedureColumns = 29
    Public Const adSchemaProcedureParameters = 26
    Public Const adSchemaProcedures = 16
    Public Const adSchemaProperties = 37
    Public Const adSchemaProviderSpecific = -1
    Public Const adSchemaProviderTypes = 22
    Public Const adSchemaReferentialConstraints = 9
    Public Const adSchemaSchemata = 17
    Public Const adSchemaSQLLanguages = 18
    Public Const adSchemaStatistics = 19
    Public Const adSchemaTableConstraints = 10
    Public Const adSchemaTablePrivileges = 14
    Public Const adSchemaTables = 20
    Public Const adSchemaTranslations = 21
    Public Const adSchemaTrustees = 39
    Public Const adSchemaUsagePrivileges = 15
    Public Const adSchemaViewColumnUsage = 24
    Public Const adSchemaViews = 23
    Public Const adSchemaViewTableUsage = 25
    Public Const adSearchBackward = -1
    Public Const adSearchForward = 1
    Public Const adSeekAfter = 8
    Public Const adSeekAfterEQ = 4
    Public Const adSeekBefore = 32
    Public Const adSeekBeforeEQ = 16
    Public Const adSeekFirstEQ = 1
    Public Const adSeekLastEQ = 2
    Public Const adStateClosed = 0
    Public Const adStateConnecting = 2
    Public Const adStateExecuting = 4
    Public Const adStateFetching = 8
    Public Const adStateOpen = 1
    Public Const adStatusCancel = 4
    Public Const adStatusCantDeny = 3
    Public Const adStatusErrorsOccurred = 2
    Public Const adStatusOK = 1
    Public Const adStatusUnwantedEvent = 5
    Public Const adXactAbortRetaining = 262144
    Public Const adXactCommitRetaining = 131072
    Public Const adXactBrowse = 256
    Public Const adXactChaos = 16
    ''' <summary>
    ''' Some names share a value: adXactCursorStability equals adXactReadCommitted, adXactBrowse
    ''' equals adXactReadUncommitted, and adXactIsolated equals adXactSerializable. A value read
    ''' back therefore cannot tell these pairs apart.
    ''' </summary>
    Public Const adXactCursorStability = 4096
    Public Const adXactIsolated = 1048576
    Public Const adXactReadCommitted = 4096
    Public Const adXactReadUncommitted = 256
    Public Const adXactRepeatableRead = 65536
    Public Const adXactSerializable = 1048576
    Public Const adXactUnspecified = -1

#End Region

    ''' <summary>
    ''' Builds an ODBC string for the "SQL Server" driver from the SoftDataBase settings. The port
    ''' follows a comma only when DBPort is not blank: DBIP "dbhost" with DBPort "1500" gives
    ''' "Server=dbhost,1500", and a blank port gives just "Server=dbhost". The string is rebuilt on
    ''' every call, so changed settings apply to the next open.
    ''' </summary>
    Function DataSource() As String
        DataSource = "Driver={SQL Server};Server=" & SoftDataBase.DBIP & IIf(SysPublic.IsBlank(SoftDataBase.DBPort), "", "," & SoftDataBase.DBPort) _
                & ";UID=" & SoftDataBase.DBUser & ";PWD=" & SoftDataBase.DBPwd & ";Database=" & SoftDataBase.DBName & ""

    End Function


    ''' <summary>
    ''' Opens the configured database and returns "directory\name". That is "Local\DB" for SQLite,
    ''' DBIP &amp; "\" &amp; DBName for SQL Server, or "\" for any other type. Returns "err" after
    ''' an error has been reported.
    ''' </summary>
    Function ConnOpen(ByVal IsActive)
        On Error GoTo Hell
        Dim Dir As String = ""
        Dim dbName As String = ""

        ' CInt makes a non-numeric DBType raise an error, which lands in the handler below; the
        ' string Case labels are compared as numbers after that conversion.
        Select Case CInt(SoftDataBase.DBType)
            Case "0"
                ' Overwrites the shared DBIP and DBName with fixed values whenever SQLite is
                ' selected.
                Dir = "Local"
                dbName = "DB"
                SoftDataBase.DBIP = Dir
                SoftDataBase.DBName = dbName
                LocalConn.SqliteRsInfoOpenDataBase()
            Case "1"
                Dir = SoftDataBase.DBIP
                dbName = SoftDataBase.DBName
                ' With IsActive other than 1, nothing is opened and only the path string is
                ' returned.
                If IsActive = 1 Then
                    ' A newly created connection starts closed (State 1 is adStateOpen), so the
                    ' check that follows leads to Open.
                    Conn = CreateObject("ADODB.Connection")
                    If Conn.State <> 1 Then

                        Conn.Open(DataSource)
                    End If
                End If
        End Select
        ' Returns here on success, so the Bye block below is reached only through Resume Bye from
        ' the handler.
        Return Dir & "\" & dbName

Bye:
        ' After a failure the shared Conn is replaced by an unopened connection; the next getRS
        ' call opens it from DataSource.
        Conn = New ADODB.Connection
        Exit Function
Hell:
        ' MsgErrDescription "0" shows a localized generic message and "1" the raw error text; any
        ' other value shows nothing. Style 48 is the exclamation icon.
        Select Case UserSoftSettings.MsgErrDescription
            Case "0"
                MsgBox("ConnOpen:" & GetLanguageData("text", "/Root/sSys/Connection/Err"), 48, GetLanguageData("t", "/Root/sSys/Connection/Err"))
            Case "1"
                MsgBox(Err.Description & vbCrLf, 48)
        End Select
        ConnOpen = "err"
        Resume Bye
    End Function

    ''' <summary>
    ''' Drops the module's reference to Conn only while its State is open (1). On Error Resume Next
    ''' hides the error raised when Conn is already Nothing. Returns Nothing.
    ''' </summary>
    Function ConnClose()
        On Error Resume Next
        If (Conn.State = 1) Then Conn = Nothing
    End Function

    ''' <summary>
    ''' Tries a SQL Server login with caller-supplied values instead of the stored SoftDataBase
    ''' values. Returns True when Open completes, and False after showing the error text when Open
    ''' raises.
    ''' </summary>
    Function ConnOpenTest(ByVal DBIP As String, ByVal DBPort As String, ByVal DBName As String, ByVal DBUser As String, ByVal DBPwd As String, Optional ByVal ShowMsg As Boolean = False) As Boolean
        ' Lets pending window messages run so the form repaints before the blocking Open.
        System.Windows.Forms.Application.DoEvents()

        On Error GoTo Hell
        ' This local variable shadows the module's Conn, so a test never replaces the shared
        ' connection.
        Dim Conn As New ADODB.Connection

        ' Same connection-string layout as DataSource, built from the parameters instead of the
        ' settings.
        Conn.Open("Driver={SQL Server};Server=" & DBIP & IIf(SysPublic.IsBlank(DBPort), "", "," & DBPort) & ";UID=" & DBUser & ";PWD=" & DBPwd & ";Database=" & DBName & "")
        If Conn.State = 1 Then
            ' The success message appears only when ShowMsg is True; an Open that raises is
            ' reported by the handler either way.
            If ShowMsg = True Then
                MsgBox(GetLanguageData("text", "/Root/sFrm/Config.DataBase/Msg.Frm/Ok.2"), 48, GetLanguageData("t", "/Root/sFrm/Config.DataBase/Msg.Frm/Ok.2"))
            End If
        Else
            MsgBox(Err.Description & vbCrLf, 48)
        End If

        Return True

Hell:
        ConnOpenTest = False
        MsgBox(Err.Description & vbCrLf, 48)
        Exit Function

    End Function

    ''' <summary>
    ''' Opens the shared Conn from DataSource if it is not open (State 1), then opens a recordset on
    ''' it with the given cursor and lock types. Despite the parameter names, any ADO cursor and
    ''' lock values are accepted. There is no handler here, so errors travel to the caller's
    ''' handler.
    ''' </summary>
    Function getRS(ByVal sql As String, ByVal OpenKeyset As Integer, ByVal LockOptimistic As Integer) As ADODB.Recordset
        Dim rs As New ADODB.Recordset
        If Conn.State <> 1 Then
            Conn.Open(DataSource)
        End If
        ' Trim removes leading and trailing spaces from the SQL text before it is sent.
        rs.Open(Trim(sql), Conn, OpenKeyset, LockOptimistic)
        getRS = rs
    End Function


    ''' <summary>
    ''' Returns result rows as an array: from LocalConn for SQLite, or from ADO GetRows for SQL
    ''' Server, indexed (field, row). Returns Nothing when the SQL Server query yields no rows or
    ''' DBType is neither "0" nor "1".
    ''' </summary>
    Function GetRsRows(strSQL)
        Select Case SoftDataBase.DBType
            Case "0"
                Return LocalConn.SqliteGetRSToArray(strSQL)
            Case "1"
                Dim cmd
                cmd = CreateObject("Adodb.Command")
                With cmd
                    ' Giving ActiveConnection a string makes ADO open a separate connection for
                    ' this command, independent of the shared Conn.
                    .ActiveConnection = DataSource
                    ' The SQL text is not run directly. It is passed to the stored procedure
                    ' ExecSql (CommandType 4 is adCmdStoredProc) as the @TableNames input, limited
                    ' to 4000 characters.
                    .CommandText = "ExecSql"
                    .CommandType = 4
                    .Prepared = True
                    .ActiveConnection.CursorLocation = SoftDataBase.CursorEnum

                    .Parameters.Append(.CreateParameter("@TableNames", adVarWChar, 1, 4000, strSQL))
                End With
                Dim RS As New ADODB.Recordset
                RS = cmd.execute
                ' EOF and BOF both true means an empty recordset. GetRows would raise on it, so it
                ' is skipped and the result stays Nothing.
                If Not (RS.EOF And RS.BOF) Then GetRsRows = RS.GetRows()
                RS.Close()
                RS = Nothing
                cmd = Nothing
        End Select
    End Function

    ''' <summary>
    ''' Runs a statement and returns 1 on success, or 0 if anything raised, including errors from
    ''' getRS. An unrecognized DBType also returns 1 without running anything.
    ''' </summary>
    Function PostRsRows(ByVal strSQL)
        On Error GoTo Hell
        Select Case SoftDataBase.DBType
            Case "0"
                LocalConn.SqliteExcSql(strSQL)
            Case "1"
                ' Executes through getRS with a keyset cursor and optimistic lock; the returned
                ' recordset is discarded.
                getRS(strSQL, 1, 3)
        End Select
        Return 1
Hell:
        Return 0

    End Function

    ''' <summary>
    ''' Returns 1 when the query yields at least one row and 0 when it yields none. On an error it
    ''' also returns 1, after a critical-icon message, so callers treat a failed check like existing
    ''' data.
    ''' </summary>
    Function CheckData(ByVal strSQL)
        On Error GoTo Hell
        Select Case SoftDataBase.DBType
            Case "0"
                Dim DbRows
                ' The SQLite path counts rows through LocalConn; any positive count means data
                ' exists.
                DbRows = LocalConn.SqliteGetRowCount(strSQL)
                If DbRows > 0 Then
                    Return 1
                Else
                    Return 0
                End If

            Case "1"
                Dim RS As New ADODB.Recordset
                ' A read-only lock (1) is used because the rows are only tested for existence.
                RS = getRS(strSQL, 1, 1)
                If Not (RS.EOF And RS.BOF) Then
                    Return 1
                Else
                    Return 0
                End If

        End Select
        ' Reached only when DBType matches neither case; the result is then Nothing.
        Exit Function

Hell:
        CheckData = 1
        Select Case UserSoftSettings.MsgErrDescription
            Case "0"
                MsgBox("CheckData:" & GetLanguageData("text", "/Root/sPbcOpn/sData/Check.Err"), 16, GetLanguageData("t", "/Root/sPbcOpn/sData/Check.Err"))
            Case "1"
                MsgBox(Err.Description, 16)
        End Select
    End Function

    ''' <summary>
    ''' Returns one page of rows as an array. Page is zero-based on the SQLite path. toViewListView
    ''' = 1 drops paging and returns every matching row on both paths. OrderStr must not be blank,
    ''' because " Order By " is always appended. Errors show a message and return Nothing.
    ''' </summary>
    Function DataPageList(ByVal TabName, ByVal PrimaryKey, ByVal SltFields, ByVal PageSize, ByVal Page, ByVal TermStr, ByVal GroupStr, ByVal OrderStr, ByVal doCount, Optional ByVal toViewListView = 0)
        System.Windows.Forms.Application.DoEvents()
        On Error GoTo Hell

        Select Case SoftDataBase.DBType
            Case "0"
                Dim nRows1 As Integer
                Dim nRows2 As Integer
                Dim SqlText As String

                ' Page 2 with PageSize 20 gives offset 40 and count 20, so "limit 40,20" returns
                ' rows 41 to 60. Int truncates fractional inputs.
                nRows1 = Int(Page) * Int(PageSize)                 '起始记录
                nRows2 = Int(PageSize)                             '每页行数

                ' TermStr and GroupStr are added only when not blank. They are inserted as raw SQL
                ' text, so callers must pass valid clauses without the Where or Group By keyword.
                SqlText = "Select " & SltFields & " From " & TabName & " " & IIf(SysPublic.IsBlank(TermStr), "", " Where " & TermStr) & IIf(SysPublic.IsBlank(GroupStr), "", " Group By  " & GroupStr) & " Order By " & OrderStr & IIf(toViewListView = 1, "", " limit " & nRows1 & "," & nRows2)

                Return LocalConn.SqliteGetRSToArray(SqlText)
            Case "1"
                ' The unpaged SQL Server case reuses GetRsRows, so it also runs through the
                ' ExecSql procedure.
                If toViewListView = 1 Then Return GetRsRows("Select " & SltFields & " From " & TabName & " " & IIf(SysPublic.IsBlank(TermStr), "", " Where " & TermStr) & IIf(SysPublic.IsBlank(GroupStr), "", " Group By  " & GroupStr) & " Order By " & OrderStr)
                Dim cmd
                cmd = CreateObject("Adodb.Command")
                With cmd
                    .ActiveConnection = DataSource
                    ' Paging is done by the Pagination stored procedure. ADO binds these
                    ' parameters by position, so the Append order must match the procedure's
                    ' declared parameters.
                    .CommandText = "Pagination"
                    .CommandType = 4
                    .Prepared = True
                    .ActiveConnection.CursorLocation = SoftDataBase.CursorEnum
                    .Parameters.Append(.CreateParameter("@TableNames", adVarWChar, 1, 4000, TabName))
                    .Parameters.Append(.CreateParameter("@PrimaryKey", adVarWChar, 1, 4000, PrimaryKey))
                    .Parameters.Append(.CreateParameter("@Fields", adVarWChar, 1, 4000, SltFields))
                    ' Type 20 is adBigInt with size 8. @doCount is appended with direction 3
                    ' (input/output).
                    .Parameters.Append(.CreateParameter("@PageSize", 20, 1, 8, PageSize))
                    .Parameters.Append(.CreateParameter("@CurrentPage", 20, 1, 8, Page))
                    .Parameters.Append(.CreateParameter("@Filter", adVarWChar, 1, 4000, TermStr))
                    .Parameters.Append(.CreateParameter("@Group", adVarWChar, 1, 4000, GroupStr))
                    .Parameters.Append(.CreateParameter("@Order", adVarWChar, 1, 4000, OrderStr))
                    .Parameters.Append(.CreateParameter("@doCount", 20, 3, 8, doCount))
                End With
                Dim RS As New ADODB.Recordset
                RS = cmd.execute
                ' As in GetRsRows, an empty result leaves the return value Nothing, and the array
                ' is indexed (field, row).
                If Not (RS.EOF And RS.BOF) Then DataPageList = RS.GetRows()
                RS.Close()
                RS = Nothing
                cmd = Nothing
        End Select

Bye:
        Exit Function
Hell:
        Select Case UserSoftSettings.MsgErrDescription
            Case "0"
                MsgBox(GetLanguageData("text", "/Root/sPbcOpn/sData/ListPage.Load.Err"), 16, GetLanguageData("t", "/Root/sPbcOpn/sData/ListPage.Load.Err"))
            Case "1"
                MsgBox(Err.Description, 16)
        End Select

        Resume Bye

    End Function

    '***日志记录***
    Function LogSaveData(ByVal ScPage, ByVal Title, ByVal LSNo, ByVal Txt)
        ' Logging is skipped entirely when the SaveLog setting is 0.
        If UserSoftSettings.SaveLog = 0 Then Exit Function
        System.Windows.Forms.Application.DoEvents()

        ' Any failure while writing the log is ignored and execution moves to the next statement,
        ' so logging does not interrupt the caller.
        On Error Resume Next

        Select Case SoftDataBase.DBType
            Case "0"
                Dim SqlText As String
                ' Each text value passes through SafeRequest(…,1,0) before being quoted. AddIp is
                ' stored empty, and AddTime is Now() converted to text in the current culture's
                ' format.
                SqlText = "Insert Into UserLog(ScPage,Title,LSNo,Txt,PassID,AddIp,AddTime)Values('" & SysPublic.SafeRequest(ScPage, 1, 0) & "','" & SysPublic.SafeRequest(Title, 1, 0) & "','" & SysPublic.SafeRequest(LSNo, 1, 0) & "','" & SysPublic.SafeRequest(Txt, 1, 0) & "','" & SysPublic.SafeRequest(LoginUser.PassID, 1, 0) & "','','" & Now() & "')"

                LocalConn.SqliteExcSql(SqlText)
            Case "1"
                Dim cmd1
                Dim IsSaveStatus
                cmd1 = CreateObject("Adodb.Command")
                With cmd1
                    .ActiveConnection = DataSource
                    .CommandText = "SaveLog"
                    .CommandType = 4
                    .Prepared = True
                    .ActiveConnection.CursorLocation = SoftDataBase.CursorEnum
                    ' The output @SaveStatus is appended first because parameters are bound by
                    ' position; its value is read back after execute.
                    .Parameters.Append(.CreateParameter("@SaveStatus", 20, 2))
                    ' Inputs are limited to 50 characters, except Txt, which allows 4000.
                    .Parameters.Append(.CreateParameter("@ScPage", adVarWChar, 1, 50, ScPage))
                    .Parameters.Append(.CreateParameter("@Title", adVarWChar, 1, 50, Title))
                    .Parameters.Append(.CreateParameter("@LSNo", adVarWChar, 1, 50, LSNo))
                    .Parameters.Append(.CreateParameter("@Txt", adVarWChar, 1, 4000, Txt))
                    .Parameters.Append(.CreateParameter("@PassID", adVarWChar, 1, 50, LoginUser.PassID))
                    .Parameters.Append(.CreateParameter("@AddIp", adVarWChar, 1, 50, ""))

                    .execute()
                End With
                ' LogSaveData returns 1 only when BitValue of the reported status is 1. Otherwise,
                ' and on the SQLite path, it returns Nothing.
                IsSaveStatus = SysPublic.BitValue(cmd1.Parameters("@SaveStatus"))
                Select Case IsSaveStatus
                    Case 1
                        LogSaveData = 1
                End Select
                cmd1 = Nothing
        End Select
    End Function

    ''' <summary>
    ''' Runs a batch of statements as one unit and returns Nothing. For SQL Server the text becomes
    ''' "SET XACT_ABORT ON;BEGIN TRANSACTION " &amp; eSql &amp; " COMMIT TRANSACTION". For example,
    ''' "UPDATE A SET x=1;DELETE FROM B" runs as one batch that rolls back entirely if any statement
    ''' fails at run time.
    ''' </summary>
    Public Function BatchSql(ByVal eSql As String) As Object
        Select Case SoftDataBase.DBType
            Case "0"
                LocalConn.SqliteBatchExc(eSql)
            Case "1"
                Dim Sql As String
                Sql = ""
                Sql = "SET XACT_ABORT ON;BEGIN TRANSACTION "
                Sql = Sql & eSql
                Sql = Sql & " COMMIT TRANSACTION"
                ' ConnOpen(1) replaces the shared Conn with a newly opened connection. If it
                ' fails, Conn is left closed and BeginTrans raises; that error reaches the caller
                ' because this function has no handler.
                ConnOpen(1)
                ' The ADO transaction encloses the T-SQL one. Under SQL Server's nested
                ' transaction counting, the inner COMMIT only lowers the count, and the work is
                ' committed when CommitTrans runs.
                Conn.BeginTrans()
                Conn.Execute(Sql)
                Conn.CommitTrans()
        End Select
    End Function


'****UserSoftSetting
Public Function SaveUserPassSoftSetting(ByVal eData As String) As Object
    ' Encrypts the settings text with SysNet.AscxEncrypt before it is stored.
    Dim EncryptedSetting As Object = SysNet.AscxEncrypt(eData)
    ' Success is judged by PostRsRows returning nonzero. PassID passes through SafeRequest, while
    ' the encrypted value is inserted as is.
    If PostRsRows("Update UserPass Set SoftSetting='" & EncryptedSetting & "' Where PassId='" & SysPublic.SafeRequest(LoginUser.PassID, 1, 0) & "' ") <> 0 Then
        ' The in-memory copy keeps the plain text and is set before the settings are reloaded and
        ' the change is logged.
        LoginUser.SoftSetting = eData
        Call UserSoftSettingLoad()
        Call LogSaveData("UserPass.SoftSettings.Update", "UserPass.SoftSettings.Update", LoginUser.PassID, LoginUser.PetName)
    Else
        MsgBox("Err.Save.SoftSetting")
    End If
End Function

Public Function PageFldConfigSaveToDB() As Object
End Function

End Module

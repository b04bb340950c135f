' Stand-in for ADODB (COM), playing a SQL Server on a local SQLite file.
' The "server" keeps each database as <folder>\<Database>.db, where <folder> is the environment
' variable WELMEFEN_SQLSERVER_DIR or, when that is not set, <local app data>\WelmeFen\SqlServer
' (under Mono: ~/.local/share/WelmeFen/SqlServer). Only this machine is served. The stored
' procedures ExecSql, Pagination and SaveLog are the server's own part (Command.Execute); the T-SQL
' the program sends (Select Top N, the SET XACT_ABORT ON;BEGIN TRANSACTION ... COMMIT TRANSACTION
' wrapper, quoted dates) is turned into SQLite by SqlServer.Translate.
Imports System.Data.SQLite
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions

Namespace ADODB

    Friend Module SqlServer
        Function Fail(ByVal Msg As String) As Exception
            Return New COMException(Msg, &H80004005)
        End Function

        Function Folder() As String
            Dim Dir As String = Environment.GetEnvironmentVariable("WELMEFEN_SQLSERVER_DIR")
            If String.IsNullOrEmpty(Dir) Then Dir = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "WelmeFen", "SqlServer")
            Return Dir
        End Function

        ' Driver={SQL Server};Server=ip[,port];UID=..;PWD=..;Database=name -> the open database file.
        Function Connect(ByVal ConnStr As String) As SQLiteConnection
            Dim Server As String = "", DbName As String = ""
            For Each Part As String In Split(ConnStr, ";")
                Dim Eq As Integer = InStr(Part, "=")
                If Eq > 0 Then
                    Select Case LCase(Trim(Left(Part, Eq - 1)))
                        Case "server" : Server = Trim(Mid(Part, Eq + 1))
                        Case "database" : DbName = Trim(Mid(Part, Eq + 1))
                    End Select
                End If
            Next
            Dim Host As String = LCase(Split(Split(Server, ",")(0), "\")(0).Trim())
            If Array.IndexOf(New String() {"127.0.0.1", "localhost", "(local)", ".", LCase(Environment.MachineName)}, Host) < 0 Then
                Throw Fail("[DBNETLIB][ConnectionOpen (Connect()).]SQL Server does not exist or access denied.")
            End If
            Dim DbFile As String = IO.Path.Combine(Folder(), DbName & ".db")
            If DbName = "" Or Not IO.File.Exists(DbFile) Then
                Throw Fail("[ODBC SQL Server Driver][SQL Server]Cannot open database """ & DbName & """ requested by the login. The login failed.")
            End If
            Dim Db As New SQLiteConnection("Data Source=" & DbFile & ";DateTimeFormat=CurrentCulture")
            Db.Open()
            Return Db
        End Function

        ' A quoted date (year first: the program's culture, the date pickers) is kept as a datetime column keeps
        ' it, so that it compares in date order: 'yyyy/MM/dd HH:mm:ss' text, 'yyyy/MM/dd' for midnight.
        Function DateText(ByVal Quoted As String) As String
            Dim D As Date
            If Not Regex.IsMatch(Quoted, "^'\d{4}[-/]\d{1,2}[-/]\d{1,2}( +\d{1,2}:\d{2}(:\d{2})?)?'$") OrElse Not Date.TryParse(Quoted.Trim("'"c), D) Then Return Quoted
            Return "'" & D.ToString(If(D.TimeOfDay.Ticks = 0, "yyyy\/MM\/dd", "yyyy\/MM\/dd HH:mm:ss")) & "'"
        End Function

        ' T-SQL -> SQLite. Quoted values are masked first so that only the statement text is rewritten.
        Function Translate(ByVal Sql As String, ByRef Atomic As Boolean) As String
            Dim Values As New List(Of String)
            Dim S As String = Regex.Replace(Sql, "'(?:[^']|'')*'", Function(m As Match)
                                                                      Values.Add(DateText(m.Value))
                                                                      Return ChrW(1) & (Values.Count - 1) & ChrW(2)
                                                                  End Function)
            Dim W As Match = Regex.Match(S, "^\s*SET\s+XACT_ABORT\s+ON\s*;\s*BEGIN\s+TRANSACTION\b(.*)\bCOMMIT\s+TRANSACTION\s*;?\s*$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            Atomic = W.Success
            If Atomic Then S = W.Groups(1).Value
            ' Select [Distinct] Top N ... -> Select [Distinct] ... LIMIT N, at the end of that select's level.
            Dim T As Match = Regex.Match(S, "\bSelect\s+(Distinct\s+)?(Top\s+(\d+)\s)", RegexOptions.IgnoreCase)
            While T.Success
                Dim Pos As Integer = T.Index + T.Length, Depth As Integer = 0
                While Pos < S.Length
                    Dim c As Char = S(Pos)
                    If (c = ")"c Or c = ";"c) And Depth = 0 Then Exit While
                    If c = "("c Then Depth += 1
                    If c = ")"c Then Depth -= 1
                    Pos += 1
                End While
                S = S.Substring(0, Pos) & " LIMIT " & T.Groups(3).Value & " " & S.Substring(Pos)
                S = S.Remove(T.Groups(2).Index, T.Groups(2).Length)
                T = Regex.Match(S, "\bSelect\s+(Distinct\s+)?(Top\s+(\d+)\s)", RegexOptions.IgnoreCase)
            End While
            Return Regex.Replace(S, ChrW(1) & "(\d+)" & ChrW(2), Function(m As Match) Values(CInt(m.Groups(1).Value)))
        End Function
    End Module

    <ProgId("ADODB.Connection")>
    Public Class Connection
        Friend Db As SQLiteConnection
        Friend Tx As SQLiteTransaction
        Public Property CursorLocation As Integer = 2

        Public ReadOnly Property State As Integer
            Get
                Return If(Db IsNot Nothing AndAlso Db.State = ConnectionState.Open, 1, 0)
            End Get
        End Property

        Public Sub Open(ByVal ConnectionString As String)
            Db = SqlServer.Connect(ConnectionString)
        End Sub

        ''' <summary>
        ''' Calling Close twice throws a NullReferenceException here, because Db is Nothing after
        ''' the first call; ADO raises its own error instead.
        ''' </summary>
        Public Sub Close()
            Db.Close()
            Db = Nothing
        End Sub

        ''' <summary>
        ''' This gives back no nesting level, unlike ADO's BeginTrans, which returns the level of
        ''' the new transaction.
        ''' </summary>
        Public Sub BeginTrans()
            Tx = Db.BeginTransaction()
        End Sub

        ''' <summary>
        ''' With no open transaction Tx is Nothing, so this throws a NullReferenceException, where
        ''' ADO raises its own error for a commit without a transaction.
        ''' </summary>
        Public Sub CommitTrans()
            Tx.Commit()
            Tx = Nothing
        End Sub

        Public Function Execute(ByVal CommandText As String) As Recordset
            Dim Atomic As Boolean
            Return Run(SqlServer.Translate(CommandText, Atomic), Atomic, Nothing)
        End Function

        ' Runs every statement of Sql; the rows of the first statement that returns columns are kept.
        ' An atomic batch (XACT_ABORT) rolls back its whole transaction on any error.
        Friend Function Run(ByVal Sql As String, ByVal Atomic As Boolean, ByVal Params As Dictionary(Of String, Object)) As Recordset
            If State <> 1 Then Throw SqlServer.Fail("Operation is not allowed when the object is closed.")
            Dim OwnTx As SQLiteTransaction = Nothing
            If Atomic And Tx Is Nothing Then OwnTx = Db.BeginTransaction()
            Dim Rs As New Recordset
            Try
                Using Cmd As New SQLiteCommand(Sql, Db)
                    If Params IsNot Nothing Then
                        For Each P In Params
                            Cmd.Parameters.AddWithValue(P.Key, P.Value)
                        Next
                    End If
                    Using Reader As SQLiteDataReader = Cmd.ExecuteReader()
                        Do
                            If Reader.FieldCount > 0 And Rs.FieldCount = 0 Then
                                Rs.FieldCount = Reader.FieldCount
                                While Reader.Read()
                                    Dim Row(Reader.FieldCount - 1) As Object
                                    For f As Integer = 0 To Rs.FieldCount - 1
                                        Try
                                            Row(f) = Reader.GetValue(f)
                                        Catch ex As FormatException     ' a date column holding text that is no date: the text as stored
                                            Row(f) = Reader.GetString(f)
                                        End Try
                                    Next
                                    Rs.Rows.Add(Row)
                                End While
                            End If
                        Loop While Reader.NextResult()
                    End Using
                End Using
                If OwnTx IsNot Nothing Then OwnTx.Commit()
            Catch
                If Atomic Then
                    If OwnTx IsNot Nothing Then OwnTx.Rollback()
                    If Tx IsNot Nothing Then Tx.Rollback() : Tx = Nothing
                End If
                Throw
            End Try
            Return Rs
        End Function
    End Class

    <ProgId("ADODB.Recordset")>
    Public Class Recordset
        Friend FieldCount As Integer
        Friend Rows As New List(Of Object())
        Private Pos As Integer

        ''' <summary>
        ''' CursorType and LockType are ignored, and ActiveConnection must be a Connection object,
        ''' while ADO also takes a connection string there and honours both arguments; every row is
        ''' read at once, so the cursor acts as a static, read-only one.
        ''' </summary>
        Public Sub Open(ByVal Source As String, ByVal ActiveConnection As Connection, Optional ByVal CursorType As Integer = -1, Optional ByVal LockType As Integer = -1)
            Dim R As Recordset = ActiveConnection.Execute(Source)
            FieldCount = R.FieldCount : Rows = R.Rows : Pos = 0
        End Sub

        Public ReadOnly Property EOF As Boolean
            Get
                Return Pos >= Rows.Count
            End Get
        End Property

        Public ReadOnly Property BOF As Boolean
            Get
                Return Rows.Count = 0
            End Get
        End Property

        ' ADO order: (field, row), from the current record to the end.
        Public Function GetRows() As Object(,)
            If EOF Then Throw SqlServer.Fail("Either BOF or EOF is True, or the current record has been deleted. Requested operation requires a current record.")
            Dim Arr(FieldCount - 1, Rows.Count - Pos - 1) As Object
            For r As Integer = Pos To Rows.Count - 1
                For f As Integer = 0 To FieldCount - 1
                    Arr(f, r - Pos) = Rows(r)(f)
                Next
            Next
            Pos = Rows.Count
            Return Arr
        End Function

        Public Sub Close()
            Rows = New List(Of Object()) : FieldCount = 0 : Pos = 0
        End Sub
    End Class

    Public Class Parameter
        Public Property Name As String
        Public Property Type As Integer
        Public Property Direction As Integer
        Public Property Size As Integer
        Public Property Value As Object

        ' A Parameter read as a plain value (ADO's default property) gives its Value.
        Public Overrides Function ToString() As String
            Return CStr(Value)
        End Function
    End Class

    Public Class Parameters
        Private Items As New List(Of Parameter)

        Public Sub Append(ByVal P As Parameter)
            Items.Add(P)
        End Sub

        Default Public ReadOnly Property Item(ByVal Index As Object) As Parameter
            Get
                ' A name that no parameter has gives Nothing here, so the caller fails only at its
                ' next member access, whereas ADO raises an error from the lookup itself.
                If TypeOf Index Is String Then Return Items.Find(Function(p) String.Equals(p.Name, Index, StringComparison.OrdinalIgnoreCase))
                Return Items(CInt(Index))
            End Get
        End Property
    End Class

    <ProgId("ADODB.Command")>
    Public Class Command
        Private Conn As Connection
        Public Property CommandText As String
        Public Property CommandType As Integer
        ''' <summary>
        ''' This is kept but never read, so nothing is prepared, unlike ADO, which asks the provider
        ''' to compile the command before its first run.
        ''' </summary>
        Public Property Prepared As Boolean
        Public ReadOnly Property Parameters As New Parameters

        ' A connection string opens a new connection, as ADO does.
        Public Property ActiveConnection As Object
            Get
                Return Conn
            End Get
            Set(ByVal value As Object)
                If TypeOf value Is String Then
                    Conn = New Connection
                    Conn.Open(value)
                Else
                    Conn = value
                End If
            End Set
        End Property

        Public Function CreateParameter(ByVal Name As String, ByVal Type As Integer, ByVal Direction As Integer, Optional ByVal Size As Integer = 0, Optional ByVal Value As Object = Nothing) As Parameter
            Return New Parameter With {.Name = Name, .Type = Type, .Direction = Direction, .Size = Size, .Value = Value}
        End Function

        Private Function P(ByVal Name As String) As Object
            Dim V As Object = Parameters(Name).Value
            Return If(V Is Nothing OrElse V Is DBNull.Value, "", V)
        End Function

        Public Function Execute() As Recordset
            ' Stored procedures (CommandType 4) are not looked up in the database; only the three
            ' names below are known, matched case-insensitively, and any other name ends in the
            ' error raised after the Select.
            If CommandType <> 4 Then Return Conn.Execute(CommandText)
            Dim Atomic As Boolean
            Select Case LCase(CommandText)
                Case "execsql"
                    Return Conn.Run(SqlServer.Translate(CStr(P("@TableNames")), Atomic), Atomic, Nothing)
                Case "pagination"
                    ' Pages are numbered from 0: page n holds rows n*PageSize .. (n+1)*PageSize-1.
                    Dim Body As String = " From " & P("@TableNames") & IIf(P("@Filter") = "", "", " Where " & P("@Filter")) & IIf(P("@Group") = "", "", " Group By " & P("@Group"))
                    If Val(P("@doCount")) <> 0 Then
                        Return Conn.Run(SqlServer.Translate("Select Count(*) From (Select " & P("@Fields") & Body & ") As CountRows", Atomic), False, Nothing)
                    End If
                    Dim Args As New Dictionary(Of String, Object) From {{"@PageRows", CLng(P("@PageSize"))}, {"@SkipRows", CLng(P("@PageSize")) * CLng(P("@CurrentPage"))}}
                    Return Conn.Run(SqlServer.Translate("Select " & P("@Fields") & Body & IIf(P("@Order") = "", "", " Order By " & P("@Order")), Atomic) & " LIMIT @PageRows OFFSET @SkipRows", False, Args)
                Case "savelog"
                    ' AddTime is written as the server's datetime text (see DateText).
                    Dim Args As New Dictionary(Of String, Object)
                    For Each Fld As String In New String() {"ScPage", "Title", "LSNo", "Txt", "PassID", "AddIp"}
                        Args.Add("@" & Fld, P("@" & Fld))
                    Next
                    Args.Add("@AddTime", Now.ToString("yyyy\/MM\/dd HH:mm:ss"))
                    Conn.Run("Insert Into UserLog(ScPage,Title,LSNo,Txt,PassID,AddIp,AddTime) Values(@ScPage,@Title,@LSNo,@Txt,@PassID,@AddIp,@AddTime)", False, Args)
                    ' Of the output parameters only @SaveStatus is filled, always with 1 and only
                    ' once the insert has succeeded; ADO fills each output parameter from what the
                    ' procedure returned.
                    Parameters("@SaveStatus").Value = 1
                    Return New Recordset
            End Select
            Throw SqlServer.Fail("[ODBC SQL Server Driver][SQL Server]Could not find stored procedure '" & CommandText & "'.")
        End Function
    End Class

End Namespace

' Keeps one shared SQLite connection to a database file under the application's startup folder and
' wraps it in helpers for batch updates, single statements and queries. SqliteRsInfoOpenDataBase
' must run first, since every other helper uses SqliteConn directly, and SqliteRsInfoCloseDataBase
' closes it. Query helpers load results into a DataTable, which the row-check and array helpers
' build on.
Imports CyteVelSysPublicNet.SysPublic
Imports CyteVelSysPublicNet.SkinH4Dot5Api
Imports CyteVelSysPublicNet.SysPublicEasyX3
Imports CyteVelSysPublicNet.ServiceInterface
Imports CyteVelSysPublicNet.FtpFileClient
Imports CyteVelSysPublicNet.FtpFileService
Imports gwMultiColHeaderDgvFn.MultiColHeaderDgvFn
Imports System.Data
Imports System.Data.SqlClient

Imports System.Data.SQLite

Module LocalConn

    Public SqliteConn As SQLiteConnection

    Function SqliteRsInfoOpenDataBase()
        On Error Resume Next
        ' Errors are ignored only for the existence check. A missing file shows a message and
        ' leaves SqliteConn unchanged, so later helpers use whatever it held before.
        If SysPublic.FileIsExist(UserDataBaseFile()) = False Then
            MsgBox("Err.DataBase.NotExist", vbOKOnly + vbInformation)
            Exit Function
        End If

        ' From here errors propagate, so a failure to open reaches the caller.
        On Error GoTo 0
        SqliteConn = New SQLiteConnection("Data Source=" & UserDataBaseFile() & ";Pooling=true;FailIfMissing=false")

        If SqliteConn.State <> ConnectionState.Open Then
            SqliteConn.Open()
        End If

    End Function

    ''''''''''''''''''''''''''''
    ''用户数据库文件
    ''''''''''''''''''''''''''''
    Function UserDataBaseFile() As String
        Dim GW_DataBase As String
        GW_DataBase = Application.StartupPath & "\User\DayAccount\All Users\DataBase.db"
        UserDataBaseFile = GW_DataBase
    End Function

    Function SqliteRsInfoCloseDataBase()
        SqliteConn.Close()
    End Function


    ''''''''''''''''''''''''''''''''''''''
    '''1、批量执行 (适用于数据更新但不需要通知消息)
    ''''''''''''''''''''''''''''''''''''''
    Function SqliteBatchExc(ByVal strSQL As String)
        Dim cmd As SQLiteCommand
        cmd = SqliteConn.CreateCommand

        '多语句批量需要加BEGIN; 开始 以及 COMMIT;  结束
        cmd.CommandText = "BEGIN; " & strSQL & " COMMIT;"
        Try
            cmd.ExecuteNonQuery()
        Catch
            ' AutoCommit is false while the BEGIN is still open, so the rollback runs only if the
            ' failure left the transaction pending. The original error is then rethrown.
            If Not SqliteConn.AutoCommit Then
                cmd.CommandText = "ROLLBACK;"
                cmd.ExecuteNonQuery()
            End If
            Throw
        End Try

    End Function


    ''''''''''''''''''''''''''''''
    ''''''''3、普通执行 (适用于记录用户操作日志，并且需要返回通知消息)
    ''''''''''''''''''''''''''''''
    Function SqliteExcSql(ByVal strSQL As String)
        Dim cmd As SQLiteCommand
        cmd = SqliteConn.CreateCommand
        cmd.CommandText = strSQL

        ' Returns the number of rows affected by the statement.
        SqliteExcSql = cmd.ExecuteNonQuery()
    End Function


    '''''''''''''''''''''''''''''
    ''''''''SQLite数据库查询
    '''''''''''''''''''''''''''''

    ''''''''''''''''
    ''''''1、查询返回记录 Rs  (返回记录行信息，用于操作相关信息逻辑)
    ''''''''''''''''
    Function SqliteGetRSToDataTable(ByVal strSQL As String)
        Dim cmdSql As SQLiteCommand
        cmdSql = New SQLiteCommand(SqliteConn)
        cmdSql.CommandText = strSQL
        Dim reader As SQLiteDataReader = cmdSql.ExecuteReader()
        Dim dt As DataTable = New DataTable()
        dt.Load(reader)
        ' The reader is closed after loading so the shared connection can run the next command.
        reader.Close()

        SqliteGetRSToDataTable = dt
    End Function


    '''''''''''''''''
    ''''''2、返回记录数 (用于判断查询结果是否大于0)
    '''''''''''''''''
    Function SqliteGetRowCount(ByVal strSQL As String)
        Dim cmdSql As SQLiteCommand
        cmdSql = New SQLiteCommand(SqliteConn)
        cmdSql.CommandText = strSQL
        Dim reader As SQLiteDataReader = cmdSql.ExecuteReader()
        Dim dt As DataTable = New DataTable()
        dt.Load(reader)
        reader.Close()


        ' Returns a 0/1 flag, not the actual count: three matching rows still give 1.
        If dt.Rows.Count > 0 Then
            SqliteGetRowCount = 1
        Else
            SqliteGetRowCount = 0
        End If

    End Function

    '''''''''''''''''
    ''''''3、拆分记录数据到数组 (返回记录行所有值，用于读取消息显示等，直接调用SQL查询返回的字段值即可，无需再查询一遍)
    '''''''''''''''''
    Function SqliteGetRSToArray(ByVal strSQL As String)
        Dim dt As DataTable = SqliteGetRSToDataTable(strSQL)


        SqliteGetRSToArray = SysPublic.DataTableToRsGetRow(dt)

    End Function

End Module

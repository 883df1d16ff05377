' SQL Server の代役(スタンドイン)です。本物の SQL Server の代わりに TDS で応答し、T-SQL を
' PostgreSQL 用に書き換えて私設の PostgreSQL クラスタで実行します。
' このファイル: 設定ファイル SqlServer.conf(1 行に「キー=値」)を読みます。
Imports System.IO

Public Class Settings
    Public ListenAddress As String = "127.0.0.1"
    ''' <summary>
    ''' The default port is 14330, unlike SQL Server, which listens on 1433 by default.
    ''' </summary>
    Public Port As Integer = 14330
    Public User As String = "bt4"
    Public Password As String = "bt4"
    Public Database As String = "BT4"
    Public PgHost As String = "127.0.0.1"
    Public PgPort As Integer = 5432
    Public PgUser As String = "postgres"
    Public LogSql As Boolean = False

    ''' <summary>設定ファイルを読む。相対パスはファイルのフォルダーから解決する。</summary>
    Public Shared Function Load(path As String) As Settings
        Dim s As New Settings
        Dim baseDir = IO.Path.GetDirectoryName(IO.Path.GetFullPath(path))
        For Each raw In File.ReadAllLines(path)
            Dim line = raw.Trim()
            If line = "" OrElse line.StartsWith("#") Then Continue For
            Dim p = line.IndexOf("="c)
            If p < 0 Then Continue For
            Dim value = line.Substring(p + 1).Trim()
            Select Case line.Substring(0, p).Trim().ToLowerInvariant()
                Case "listenaddress" : s.ListenAddress = value
                Case "port" : s.Port = CInt(value)
                Case "user" : s.User = value
                Case "password" : s.Password = value
                Case "database" : s.Database = value
                Case "pghost" : s.PgHost = value
                Case "pgport" : s.PgPort = CInt(value)
                Case "pguser" : s.PgUser = value
                Case "logsql" : s.LogSql = (value = "1" OrElse value.ToLowerInvariant() = "true")
            End Select
        Next
        If s.PgHost.Contains("/") AndAlso Not IO.Path.IsPathRooted(s.PgHost) Then
            s.PgHost = IO.Path.GetFullPath(IO.Path.Combine(baseDir, s.PgHost))
        End If
        Return s
    End Function

    ''' <summary>PostgreSQL への接続文字列(PgHost がフォルダーなら unix ソケット)。</summary>
    Public Function PgConnectionString(db As String) As String
        Return String.Format("Host={0};Port={1};Username={2};Database={3};Pooling=false;Timeout=15;Command Timeout=0;Enlist=false;Search Path=dbo,public",
                             PgHost, PgPort, PgUser, db)
    End Function
End Class

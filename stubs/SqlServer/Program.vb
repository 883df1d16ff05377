' SQL Server の代役(スタンドイン)です。本物の SQL Server の代わりに TDS で応答し、T-SQL を
' PostgreSQL 用に書き換えて私設の PostgreSQL クラスタで実行します。
' このファイル: 入口。
'   SqlServer.exe serve [設定ファイル] [--pghost フォルダー]          TDS サーバーとして待ち受ける
'   SqlServer.exe init  [設定ファイル] [--pghost フォルダー] [スクリプトのフォルダー]
'                                    データベースを作り直し、database/*.sql を書き換えて流す
Module Program

    Function Main(args As String()) As Integer
        Dim mode = If(args.Length > 0, args(0).ToLowerInvariant(), "serve")
        Dim rest As New List(Of String)
        Dim pgHost As String = Nothing
        Dim i = 1
        While i < args.Length
            If args(i) = "--pghost" AndAlso i + 1 < args.Length Then
                pgHost = args(i + 1)
                i += 2
            Else
                rest.Add(args(i))
                i += 1
            End If
        End While
        Dim exeDir = AppDomain.CurrentDomain.BaseDirectory
        Dim confPath = If(rest.Count > 0, rest(0), IO.Path.Combine(exeDir, "..", "SqlServer.conf"))
        Dim cfg = Settings.Load(confPath)
        If pgHost IsNot Nothing Then cfg.PgHost = pgHost
        Try
            Select Case mode
                Case "serve"
                    Dim srv As New TdsServer(cfg)
                    srv.Run()
                    Return 0
                Case "init"
                    Dim scriptDir = If(rest.Count > 1, rest(1), IO.Path.Combine(IO.Path.GetDirectoryName(IO.Path.GetFullPath(confPath)), "..", "..", "database"))
                    Return If(DbSetup.Init(cfg, scriptDir), 0, 1)
                Case Else
                    Console.Error.WriteLine("usage: SqlServer.exe serve|init [SqlServer.conf] [--pghost DIR] [scriptdir]")
                    Return 2
            End Select
        Catch ex As Exception
            Console.Error.WriteLine(ex.ToString())
            Return 1
        End Try
    End Function

    ''' <summary>ログ 1 行(標準出力へ。service.sh が run/ のファイルに送る)。</summary>
    Public Sub Log(msg As String)
        SyncLock GetType(Program)
            Console.WriteLine(DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss.fff") & " " & msg)
            Console.Out.Flush()
        End SyncLock
    End Sub
End Module

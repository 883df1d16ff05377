''' <summary>
''' ログファイル出力。ログ出力フォルダに日付ごとのファイル（BT4_yyyyMMdd.log、UTF-8）を追記します。
''' 書込みは getLogPtr のデリゲート経由で行い、メニューから各業務へ渡されます。
''' </summary>
Public Class clsLog

    ''' <summary>
    ''' ログ書込みデリゲート（レベル、グループID、コマンドID、メソッド名、グループ名、機能名、メッセージ）
    ''' </summary>
    Public Delegate Sub logDelegate(ByVal level As clsSysMst.logLevel, ByVal grpid As String, ByVal cmdid As String,
                                    ByVal methodname As String, ByVal grpname As String, ByVal fncname As String, ByVal msg As String)

    'ログファイル名の接頭辞・拡張子
    Private Const CST_LOG_PREFIX As String = "BT4_"
    ''' <summary>
    ''' The file name uses yyyyMMdd of each write time, so a new file starts with the first line
    ''' after local midnight.
    ''' </summary>
    Private Const CST_LOG_EXT As String = ".log"

    'プロセス内で書込みを直列化する
    Private Shared ReadOnly _lockObj As New Object

    ''' <summary>
    ''' Both folders are resolved again by getDir on every write, so a change takes effect on the
    ''' next line.
    ''' </summary>
    Private _logDir As String = Nothing
    Private _startupDir As String = Nothing
    ''' <summary>
    ''' Gates writeLog. It is set only by logStart and cleared by logStop.
    ''' </summary>
    Private _started As Boolean = False

    ''' <summary>
    ''' ログ出力フォルダを設定します（相対パスはスタートアップフォルダ基準）。
    ''' </summary>
    Public Sub setLogDir(ByVal dir As String)
        _logDir = dir
    End Sub

    ''' <summary>
    ''' スタートアップフォルダを設定します。
    ''' </summary>
    Public Sub setStartupDir(ByVal dir As String)
        _startupDir = dir
    End Sub

    ''' <summary>
    ''' ログ書込み用デリゲート
    ''' </summary>
    Public ReadOnly Property getLogPtr() As [Delegate]
        Get
            ' Each read creates a new delegate bound to this instance, so this instance's _started
            ' flag and folders decide every write. clsSysMst.logEx calls it through DynamicInvoke
            ' with the seven logDelegate arguments.
            Return New logDelegate(AddressOf Me.writeLog)
        End Get
    End Property

    ''' <summary>
    ''' ログ出力を開始します（フォルダを作成し、開始行を書き込みます）。
    ''' </summary>
    Public Sub logStart()
        Dim dir As String = getDir()
        If Not System.IO.Directory.Exists(dir) Then
            ' CreateDirectory also creates any missing parent folders.
            System.IO.Directory.CreateDirectory(dir)
        End If
        ' This flag must be set before the start line, otherwise writeLog would drop that line.
        _started = True
        writeLog(clsSysMst.logLevel.logALL, "-", "-", "logStart", "-", "-", "ログ出力開始")
    End Sub

    ''' <summary>
    ''' ログ出力を終了します（終了行を書き込み、以降の書込みは行いません）。
    ''' </summary>
    Public Sub logStop()
        ' The end line is written only if logging was started, so calling logStop twice writes it
        ' once.
        If _started Then
            writeLog(clsSysMst.logLevel.logALL, "-", "-", "logStop", "-", "-", "ログ出力終了")
        End If
        _started = False
    End Sub

    ''' <summary>
    ''' 1行書き込みます。logStart 前・logStop 後、ログモードより詳細なレベルは書き込みません。
    ''' </summary>
    Private Sub writeLog(ByVal level As clsSysMst.logLevel, ByVal grpid As String, ByVal cmdid As String,
                         ByVal methodname As String, ByVal grpname As String, ByVal fncname As String, ByVal msg As String)
        If Not _started Then
            Exit Sub
        End If
        ' logALL always passes. Other levels pass only when they are at or below logMode. For
        ' example, with logNML (1), logERR (0) and logNML are written and logDBG (2) is dropped.
        If level <> clsSysMst.logLevel.logALL AndAlso level > clsSysMst.logMode Then
            Exit Sub
        End If

        Dim now As DateTime = DateTime.Now
        ' Builds ten tab-separated fields. Line breaks in msg become spaces, so each entry stays
        ' on one line of the file.
        Dim line As String = String.Join(vbTab, New String() {
                                now.ToString("yyyy/MM/dd HH:mm:ss.fff"),
                                getLevelName(level),
                                clsConst.CST_HOST_NM,
                                nz(clsSysMst.getLoginId),
                                nz(grpid), nz(cmdid), nz(methodname), nz(grpname), nz(fncname),
                                nz(msg).Replace(vbCrLf, " ").Replace(vbLf, " ").Replace(vbCr, " ")})
        ' The path uses the same now value as the timestamp, so a line always lands in the file
        ' for the date it shows.
        Dim path As String = System.IO.Path.Combine(getDir(), CST_LOG_PREFIX & now.ToString("yyyyMMdd") & CST_LOG_EXT)

        ' The lock is shared, so writes from every clsLog instance in the process are serialized.
        ' UTF8Encoding(False) writes no BOM.
        SyncLock _lockObj
            System.IO.File.AppendAllText(path, line & vbCrLf, New System.Text.UTF8Encoding(False))
        End SyncLock
    End Sub

    ''' <summary>
    ''' An empty startup folder falls back to the application base directory, and an empty log
    ''' folder to "log". A relative folder is combined with the base: "logs" and "C:\BT4" give
    ''' "C:\BT4\logs".
    ''' </summary>
    Private Function getDir() As String
        Dim dir As String = _logDir
        Dim baseDir As String = _startupDir
        If String.IsNullOrEmpty(baseDir) Then
            baseDir = AppDomain.CurrentDomain.BaseDirectory
        End If
        If String.IsNullOrEmpty(dir) Then
            dir = "log"
        End If
        If Not System.IO.Path.IsPathRooted(dir) Then
            dir = System.IO.Path.Combine(baseDir, dir)
        End If
        Return dir
    End Function

    Private Shared Function getLevelName(ByVal level As clsSysMst.logLevel) As String
        Select Case level
            Case clsSysMst.logLevel.logALL
                Return "ALL"
            Case clsSysMst.logLevel.logERR
                Return "ERR"
            Case clsSysMst.logLevel.logNML
                Return "NRM"
            Case clsSysMst.logLevel.logDBG
                Return "DBG"
            Case Else
                ' A level with no name is written as its number.
                Return CInt(level).ToString
        End Select
    End Function

    ''' <summary>
    ''' This nz does not trim, so field values are logged exactly as passed.
    ''' </summary>
    Private Shared Function nz(ByVal str As String) As String
        If str Is Nothing Then
            Return String.Empty
        End If
        Return str
    End Function

End Class
